Imports TELTANORSystem.Databases

Partial Public Class frmStockItemInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region " Toolbar images "
    ''' <summary>
    ''' Shown on the delete button while the item is deactivated (the button then activates it).
    ''' It must be a different object from _deactivateImg: the save reads which of the two the
    ''' button shows.
    ''' </summary>
    Private Shared _activateImg As Bitmap = New Bitmap(16, 16)
#End Region

#Region " Validation handlers "

    ''' <summary>
    ''' Looks up the warehouse locator typed in a box and shows its name in the label beside it;
    ''' the label's Tag holds the locator record, or Nothing when it is not defined.
    ''' </summary>
    Private Sub ShowWHLocator(ByVal locatorBox As Control, ByVal nameLabel As Label)
        If locatorBox Is Nothing OrElse nameLabel Is Nothing Then Exit Sub
        Dim blueColor As Color = Color.Blue
        Dim maroonColor As Color = Color.Maroon
        Dim whLoc As String = Trim(locatorBox.Text)
        If String.IsNullOrEmpty(whLoc) Then
            nameLabel.Text = String.Empty
            nameLabel.Tag = Nothing
            Exit Sub
        End If
        Dim whNo As String = Trim(txtWH.Text)
        Dim locRec As MasterfileBroker.WHOUSE_LOCATORRecord = Nothing
        If Not String.IsNullOrEmpty(whNo) Then
            locRec = TryCast(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                             New MasterfileBroker.MasterfileGetParms.WHOUSE_LOCATORGetParms(__GlobalDistrict.DistNo, whNo, whLoc)),
                             MasterfileBroker.WHOUSE_LOCATORRecord)
        End If
        If locRec IsNot Nothing Then
            nameLabel.ForeColor = blueColor
            nameLabel.Text = Trim(CType(locRec.Value, STRSYS.WHOUSE_LOCATOR).Name)
            nameLabel.Tag = locRec
        Else
            nameLabel.ForeColor = maroonColor
            nameLabel.Text = "<LOCATOR NOT DEFINED>"
            nameLabel.Tag = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The primary locator is shown on two tabs; both labels show its name.
    ''' </summary>
    Private Sub HandlePrimaryWHLocValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrimaryWHLoc_1.Validating, txtPrimaryWHLoc_2.Validating
        ShowWHLocator(txtPrimaryWHLoc_1, lblPrimaryWHLoc_1)
        lblPrimaryWHLoc_2.ForeColor = lblPrimaryWHLoc_1.ForeColor
        lblPrimaryWHLoc_2.Text = lblPrimaryWHLoc_1.Text
        lblPrimaryWHLoc_2.Tag = lblPrimaryWHLoc_1.Tag
    End Sub

    ''' <summary>
    ''' An additional locator box (txtAWL_n) shows its locator's name in lblAWL_n.
    ''' </summary>
    Private Sub HandleAddtlWHLocValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim locatorBox As Control = TryCast(sender, Control)
        If locatorBox Is Nothing OrElse Not locatorBox.Name.StartsWith("txt") Then Exit Sub
        Dim nameLabel As Label = TryCast(tlpAWL.Controls("lbl" & locatorBox.Name.Substring(3)), Label)
        ShowWHLocator(locatorBox, nameLabel)
    End Sub

    ''' <summary>
    ''' Looks up the last vendor and shows its name on both tabs; the labels' Tag holds the
    ''' vendor record, or Nothing when the vendor is not on file.
    ''' </summary>
    Private Sub HandleLastVendorValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastVendor.Validated
        Dim blueColor As Color = Color.Blue
        Dim maroonColor As Color = Color.Maroon
        Dim vendorNo As String = Trim(txtLastVendor.Text)
        Dim vendorName As String = String.Empty
        Dim vendorColor As Color = blueColor
        Dim vendorRec As MasterfileBroker.VENDORRecord = Nothing
        If Not String.IsNullOrEmpty(vendorNo) AndAlso Val(vendorNo) <> 0 Then
            vendorRec = TryCast(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                                New MasterfileBroker.MasterfileGetParms.VENDORGetParms(__GlobalDistrict.DistNo, vendorNo)),
                                MasterfileBroker.VENDORRecord)
            If vendorRec IsNot Nothing Then
                vendorName = Trim(CType(vendorRec.Value, GLDSYS.VENDOR).Name)
            Else
                vendorColor = maroonColor
                vendorName = "<VENDOR NOT ON FILE>"
            End If
        End If
        For Each lbl As Label In New Label() {lblVendorName_1, lblVendorName_2}
            lbl.ForeColor = vendorColor
            lbl.Text = vendorName
            lbl.Tag = vendorRec
        Next
    End Sub

#End Region

End Class

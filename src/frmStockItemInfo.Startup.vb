' Sets up and resets the stock item maintenance form. PeformStartupChores turns the delete
' commands into deactivate commands and fills three combo boxes. It also saves default text into
' the Tag of controls tagged "D" and builds rows 2 to 40 of the additional warehouse location
' table by copying row 1. ClearForm resets labels from their Tag values and clears those 40 rows
' by name, so startup must run before any clear. In add mode, ClearForm also starts a new
' STOCKRecord, refreshes the display and then turns on change tracking.
Imports Microsoft.VisualBasic.DateAndTime

Imports TELTANORControls

Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Public Class frmStockItemInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region " Controls "

#End Region

#Region " Private Constants "
#End Region

#Region " Private Member Variables "
#End Region

#Region " Private Methods "

#Region " Form Event Handlers "

#End Region

#Region " Control Event Handlers "

#End Region

#End Region

#Region " Protected Methods "

    Protected Overrides Sub PeformStartupChores()

        Dim ctl As Control
        Dim pnl As Panel
        Dim m As Integer

        ' The base setup runs first, so the deactivate text and images set here replace whatever
        ' the base gave the delete menu item and button.
        MyBase.PeformStartupChores()
        tsmDelete.Text = "Deactivate"
        tsbDelete.Image = _deactivateImg
        tsmDelete.Image = _deactivateImg
        tsbDelete.ToolTipText = "Deactivate this Stock Item [Ctrl+F8]"
        'Complete internal setup
        With cmbDollarPct
            .Clear()
            ' The first entry uses one space as both its text and its value, so index 0 stands for
            ' no choice; ClearForm goes back to this index.
            .AddItem(Space(1), Space(1))
            .AddItem("Dollar(s)", "D")
            .AddItem("Percent", "P")
            .SelectedIndex = 0
        End With
        With cmbSCAcct
            .Clear()
            .AddItem(Space(1), Space(1))
            .AddItem("1", "1")
            .AddItem("2", "2")
            .AddItem("3", "3")
            .SelectedIndex = 0
        End With
        With cmbCalcCUP
            .Clear()
            .AddItem("Auto", "A")
            .AddItem("Manual - CUP Only", "M")
            ' The third option is added only when the user's security settings allow it, so this
            ' list holds either two or three items.
            If UserSecurityManager.USERSEC_SKUPDT.CopyCUPtoAUPWhenManual Then .AddItem("Manual - CUP&AUP", "R")
            .SelectedIndex = 0
        End With
        ' Panel6 through Panel10 must exist on the usage tab, because this loop, unlike the Panel1
        ' loop below, has no Try block around it.
        For m = 6 To 10
            pnl = DirectCast(tpUsageInfo.Controls("Panel" & m.ToString), Panel)
            For Each ctl In pnl.Controls
                ' A "D" tag is replaced by the control's current text plus a trailing space; for
                ' example, text "0" gives tag "0 ". Because the new tag is no longer "D", running
                ' this again does not change it.
                If ctl.Tag IsNot Nothing AndAlso CStr(ctl.Tag) = "D" Then ctl.Tag = ctl.Text & Space(1)
            Next ctl
        Next m
        ' Panel1 gets the same treatment, but any error here is ignored and startup goes on.
        Try
            For Each ctl In Panel1.Controls
                If ctl.Tag IsNot Nothing AndAlso CStr(ctl.Tag) = "D" Then ctl.Tag = ctl.Text & Space(1)
            Next ctl
        Catch ex As Exception
        End Try
        ' Row 1 is built in the designer; this loop adds rows 2 to 40, so there are the 40 rows
        ' that ClearForm's loop expects.
        For m = 2 To 40
            Dim txt As New TELTANORTextBox
            Dim lbl As New Label
            Dim lblNo As New Label

            ' RowCount is raised before the adds, so row index m - 1 exists when its three
            ' controls are placed in columns 0, 1 and 2.
            tlpAWL.RowCount = m

            lblNo.Name = "lblAWLNo_" & m.ToString
            lblNo.AutoSize = False
            lblNo.TextAlign = ContentAlignment.MiddleLeft
            lblNo.Size = lblAWLNo_1.Size
            lblNo.Font = lblAWLNo_1.Font
            lblNo.Text = GetFormattedNumericValue(m, 0, 2, False) & "."

            ' The number suffix lets ClearForm find each control by name; "txtAWL_5" becomes
            ' "lblAWL_5" once its first three characters are replaced with "lbl".
            txt.Name = "txtAWL_" & m.ToString
            txt.Size = txtAWL_1.Size
            txt.Font = txtAWL_1.Font
            txt.ContentSpec = txtAWL_1.ContentSpec
            txt.MaxLength = txtAWL_1.MaxLength
            txt.Editable = txtAWL_1.Editable

            lbl.Name = "lblAWL_" & m.ToString
            lbl.AutoSize = False
            lbl.TextAlign = ContentAlignment.MiddleLeft
            lbl.Size = lblAWL_1.Size
            lbl.Text = lblAWL_1.Text
            lbl.Font = lblAWL_1.Font

            tlpAWL.Controls.Add(lblNo, 0, m - 1)
            tlpAWL.Controls.Add(txt, 1, m - 1)
            tlpAWL.Controls.Add(lbl, 2, m - 1)

            Try
                ' Removing the handler before adding it keeps only one Validating subscription per
                ' text box.
                RemoveHandler txt.Validating, AddressOf HandleAddtlWHLocValidating
            Catch ex As Exception
            End Try
            Try
                AddHandler txt.Validating, AddressOf HandleAddtlWHLocValidating
            Catch ex As Exception
            End Try
        Next m

    End Sub

    Public Overrides Sub ClearForm()

        MyBase.ClearForm()
        Try
            ' Trim makes a warehouse made only of spaces count as blank, so it takes the global
            ' warehouse key.
            If String.IsNullOrEmpty(Trim(txtWH.Text)) Then
                txtWH.Text = __GlobalWarehouse.Key
            End If
            cmbSCAcct.SelectedIndex = 0
            cmbCalcCUP.SelectedIndex = 0
            cmbDollarPct.SelectedIndex = 0
            txtAUP.Clear()
            txtCUP.Clear()
            txtCurrVal.Clear()
            ' Each label takes back the text saved in its Tag.
            lblLastOrderDt.Text = CStr(lblLastOrderDt.Tag)
            lblLastReceiptDt.Text = CStr(lblLastReceiptDt.Tag)
            lblOrders.Text = CStr(lblOrders.Tag)
            lblOnOrder.Text = CStr(lblOnOrder.Tag)
            lblCancels.Text = CStr(lblCancels.Tag)
            lblBackorders.Text = CStr(lblBackorders.Tag)
            lblUOO.Text = CStr(lblUOO.Tag)
            lblUOI.Text = CStr(lblUOI.Tag)
            lblIssues.Text = CStr(lblIssues.Tag)
            lblBackIssues.Text = CStr(lblBackIssues.Tag)
            lblCredits.Text = CStr(lblCredits.Tag)
            lblIssuesEnc.Text = CStr(lblIssuesEnc.Tag)
            lblBackIssuesEnc.Text = CStr(lblBackIssuesEnc.Tag)
            lblTotalEnc.Text = CStr(lblTotalEnc.Tag)
            lblAdjustments.Text = CStr(lblAdjustments.Tag)
            lblNoOfAddtlWHLoc.Text = CStr(lblNoOfAddtlWHLoc.Tag)
            lblSoS.Text = CStr(lblSoS.Tag)
            lblSoH.Text = CStr(lblSoH.Tag)
            lblSoS1.Text = CStr(lblSoS1.Tag)
            lblSoH1.Text = CStr(lblSoH1.Tag)
            If Mode = DATA_FORM_MODE.ADD_MODE Then
                If String.IsNullOrEmpty(txtSCNo.Text) Then
                    txtSCNo.Focus()
                Else
                    txtStockNo.Focus()
                End If
            Else
                txtDescription.Focus()
            End If
            Dim clrBlue As Color = Color.Blue
            Dim clrRed As Color = Color.Maroon
            Try
                ' Indices 0 to 39 map to suffixes 1 to 40. If any row is missing, the exception
                ' ends the loop, and later rows stay as they were.
                For m As Integer = 0 To 39
                    Dim txt As TELTANORTextBox = DirectCast((tlpAWL.Controls("txtAWL_" & (m + 1).ToString)), TELTANORTextBox)
                    txt.Clear()
                    Dim n = "lbl" & txt.Name.Substring(3)
                    Dim lbl As Label = DirectCast((tlpAWL.Controls(n)), Label)
                    lbl.ForeColor = clrRed
                    ' Both the label text and its Tag are cleared, and the label colour is reset
                    ' to maroon.
                    lbl.Text = Nothing
                    lbl.Tag = Nothing
                Next
            Catch ex As Exception

            End Try
            Try
                If Mode = DATA_FORM_MODE.ADD_MODE Then
                    Try
                        ' Change tracking is switched on only after RefreshDisplay has shown the
                        ' new empty record.
                        CurrMasterfileRecord = Nothing
                        CurrMasterfileRecord = New MasterfileBroker.STOCKRecord
                        RefreshDisplay()
                        TrackDataChange = True
                    Catch ex As Exception
                    End Try
                End If
            Catch ex As Exception
            End Try
        Catch exAll As Exception
            '**********************************************************************
            '* Do Nothing! Just eat any processing errors during form clear ...   *
            '* This is done to clear as much as can be cleared without incident. *
            '**********************************************************************
        Finally
        End Try

    End Sub

#End Region

    Private Property LastIncludeInCatalogFlag As Boolean

    ''' <summary>
    ''' Shared by all instances of the form; this file only reads it.
    ''' </summary>
    Private Shared _deactivateImg As Bitmap

End Class

' A confirmation dialog shown before receipts are deleted for one order item. It displays the
' item's order, vendor and stock details and the before and estimated after figures for quantity,
' value, AUP and CUP, and it lets the user choose how the after CUP is set. The caller sets
' DeleteBackOrders, CurrDeleteParms and CurrOrderItemrecord, whose setter fills the order labels.
' The caller then calls DisplayAUPCUPInfo, which loads the warehouse parameter record through the
' CurrAUPCUPInfo setter and builds the CUP dropdown from it. OK copies the chosen CUP method tag,
' the CUP value and the GL checkbox into CurrDeleteParms and closes with DialogResult.OK.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem

Public Class frmDeleteReceiptsConfirmation

#Region " Member variables "
    'THis is the item currently loaded in the UI
    Private _currOrderItemrecord As MasterfileBroker.STORES_ORDR_ITEMRecord
    'CUP / AUP object containing BEFORE TRANSACTION and estimated AFTER TRANSACTION values
    Private _currAUPCUPInfo As MasterfileBroker.DeleteReceiptsComputeAUPCUPInfo
    'Cup dropdown entries translation table
    Private _cupDropdownEntries(,) As String = {{"Use ""before"" CUP value", "1"}, _
                                                {"Auto-calculate ""after"" CUP value", "2"}, _
                                                {"Manually enter ""after"" CUP value", "3"}}

    ''' <summary>
    ''' Decimal places used for quantity figures: 2 when __IsQDBI is set, otherwise 0. Values always
    ''' use 2 places and AUP/CUP always use 4.
    ''' </summary>
    Private decPrec As Integer = IIf(__IsQDBI, 2, 0)
#End Region

#Region " Class Properties "

    ''' <summary>
    ''' Read by DisplayAUPCUPInfo; when False the outstanding back-order quantity is shown as zero.
    ''' </summary>
    Public Property DeleteBackOrders As Boolean

    ''' <summary>
    ''' Must be set by the caller before OK is clicked, since OK_Button_Click writes CUPFlag, NewCUP
    ''' and AffectGL into it.
    ''' </summary>
    Public Property CurrDeleteParms As MasterfileBroker.DeleteReceiptsRequestParms

    Public Property CurrWHParmRecord As MasterfileBroker.STORES_SYSTEMRecord

    Public ReadOnly Property CupDropdownEntries As String(,)
        Get
            Return _cupDropdownEntries
        End Get
    End Property

    Public Property CurrAUPCUPInfo() As MasterfileBroker.DeleteReceiptsComputeAUPCUPInfo
        Get
            Return _currAUPCUPInfo
        End Get
        Set(value As MasterfileBroker.DeleteReceiptsComputeAUPCUPInfo)
            _currAUPCUPInfo = value
            If (value IsNot Nothing) Then
                ' Setup wh parm record
                Me.CurrWHParmRecord = MasterfileBroker.GetWHParmRecordForWH(value.WhNo)
            End If
        End Set
    End Property

    Public Property CurrOrderItemrecord() As MasterfileBroker.STORES_ORDR_ITEMRecord
        Get
            Return _currOrderItemrecord
        End Get
        Set(ByVal value As MasterfileBroker.STORES_ORDR_ITEMRecord)
            _currOrderItemrecord = value
            ' Any exception while filling the labels is swallowed, so the labels not yet reached
            ' keep their previous text.
            Try
                Me.DisplayOrderItemInfo(value)
            Catch ex As Exception

            End Try
        End Set
    End Property

#End Region

#Region " Class helper methods "

    ''' <summary>
    ''' Builds the CUP method list for the warehouse. A surcharge flag of "F" forces the single
    ''' "before" option; otherwise the entries come from the user's security options.
    ''' </summary>
    Private Sub UpdateCUPDropdown(value As MasterfileBroker.STORES_SYSTEMRecord)
        Dim cmbCups As TELTANORComboBox = cmbCalcCUP
        cmbCups.Clear()

        If value IsNot Nothing AndAlso "F".Contains(value.WHSurchargeFlag) Then
            ' Only injects option for using the old CUP no matter what.
            cmbCups.AddItem(Me.CupDropdownEntries(0, 0), Me.CupDropdownEntries(0, 1))
            cmbCups.SelectedIndex = 0
        Else

            For Each opt In UserSecurityManager.USERSEC_SRUPDT.CUPDropdownOptions
                Dim idx As Integer = 0
                ' Options are 1-based tags, so "3" maps to row 2 (manual entry). Text that does
                ' not parse, and "0", both fall to row 0.
                Integer.TryParse(opt, idx)
                If idx > 0 Then idx = idx - 1

                cmbCups.AddItem(Me.CupDropdownEntries(idx, 0), Me.CupDropdownEntries(idx, 1))
            Next

            ' The second listed entry becomes the default when more than one is offered. This is
            ' whatever the security options list second, not necessarily auto-calculate. The
            ' selection change is what fills txtAfterCUP, through cmbCalcCUP_SelectedIndexChanged.
            cmbCups.SelectedIndex = IIf(cmbCups.ListCount > 1, 1, 0)
        End If
        cmbCups = Nothing
    End Sub

    ''' <summary>
    ''' If the new CUP is less than the new AUP, shows a warning message
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CheckIfCUPIsLessThanAUP(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If String.IsNullOrEmpty(Me.lblAfterAUP.Text) Then Return
            If String.IsNullOrEmpty(Trim(Me.txtAfterCUP.Text)) Then Return

            ' No warning is given for the first list entry, which is the "before" option when the
            ' list has one entry or when the options start with 1.
            If Me.cmbCalcCUP.SelectedIndex <= 0 Then Return
            ' re-check
            Dim dAUP As Double = 0
            Dim dCup As Double = 0
            Double.TryParse(Me.lblAfterAUP.Text, dAUP)
            Double.TryParse((Me.txtAfterCUP.Text), dCup)

            ' Example: an after AUP of 12.5000 with an entered CUP of 10.0000 gives the warning.
            ' This is only a warning and does not block OK.
            If dAUP > dCup Then
                MsgBox("This action will cause the new CUP to be less than the new AUP", MsgBoxStyle.Exclamation, "AUP exceeds CUP")
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Displays info about the order item we are about to delete receipts for
    ''' </summary>
    ''' <param name="item"></param>
    ''' <remarks></remarks>
    Private Sub DisplayOrderItemInfo(ByVal item As MasterfileBroker.STORES_ORDR_ITEMRecord)
        ' Reads CurrOrderItemrecord rather than the item parameter; the setter assigns the field
        ' first, so both refer to the same record.
        Dim parentOrder As TELTANORSystem.Databases.STRSYS.STORES_ORDER = CurrOrderItemrecord.TheOrderRecord.Value
        ' Without a vendor record this is Nothing, and the vendor fields show empty.
        Dim vendor As TELTANORSystem.Databases.GLDSYS.VENDOR = CurrOrderItemrecord.TheOrderRecord.TheVendorRecord?.Value
        Dim whABBRName As String = Nothing
        Try
            ' If the warehouse lookup throws, the name stays Nothing and the warehouse label ends
            ' with a bare "-".
            whABBRName = CurrOrderItemrecord.TheOrderRecord.TheWHRecord.WHAbbrName
        Catch ex As Exception

        End Try
        ' Each label's Tag holds its caption prefix, and the value is appended to it.
        Me.lblFY.Text = CStr(lblFY.Tag) & CurrOrderItemrecord.YrNo
        Me.lblWH.Text = CStr(lblWH.Tag) & CurrOrderItemrecord.WhNo & "-" & whABBRName
        Me.lblOrderNo.Text = CStr(lblOrderNo.Tag) & (CurrOrderItemrecord.OrderNo)
        Me.lblOrderDescription.Text = CStr(Me.lblOrderDescription.Tag) & Trim(parentOrder.Desc)
        Me.lblOrderDate.Text = CStr(lblOrderDate.Tag) & modGlobal.GetDateInStandardTELTANORFomat(parentOrder.DateStamp)

        Dim intPONo As Integer = 0
        Integer.TryParse(parentOrder.PoNo, intPONo)
        ' The PO number is shown only when it parses to a positive integer; blank or non-numeric
        ' PO text leaves just the caption.
        If intPONo > 0 Then
            Me.lblPONo.Text = CStr(lblPONo.Tag) & parentOrder.PoNo
        Else
            Me.lblPONo.Text = CStr(lblPONo.Tag)
        End If

        Dim dblVendorNo As Double = 0

        Double.TryParse(vendor.No, dblVendorNo)

        ' A vendor number that is zero or not numeric shows only the captions.
        If dblVendorNo = 0 Then
            Me.lblVendorNo.Text = CStr(lblVendorNo.Tag)
            Me.lblVendorName.Text = CStr(lblVendorName.Tag)
        Else
            Me.lblVendorNo.Text = CStr(lblVendorNo.Tag) & vendor.No
            Me.lblVendorName.Text = CStr(lblVendorName.Tag) & Trim(vendor.Name)
        End If

        Me.lblSkNo.Text = CStr(lblSkNo.Tag) & CurrOrderItemrecord.SkNo
        Me.lblSkDesc.Text = CStr(lblSkDesc.Tag) & Trim(CurrOrderItemrecord.StockLongDescription)
        ' The default GL setting comes from the user's security record ("Y" or "C"). The user can
        ' change the checkbox, and OK stores whatever it then holds.
        Dim shouldAffectGL As Boolean = (UserSecurityManager.USERSEC_SRUPDT.AffectGL = "Y" OrElse UserSecurityManager.USERSEC_SRUPDT.AffectGL = "C")
        chkAffectGL.Checked = shouldAffectGL
    End Sub

    ''' <summary>
    ''' Displays computed info in this dialog box and in the UI elements as well
    ''' </summary>
    ''' <param name="item"></param>
    ''' <remarks></remarks>
    Public Sub DisplayAUPCUPInfo(ByVal item As MasterfileBroker.DeleteReceiptsComputeAUPCUPInfo)

        Try
            Me.CurrAUPCUPInfo = item
            ' The warehouse record is set only when item is not Nothing, so a missing item also
            ' ends up here.
            If (Me.CurrWHParmRecord Is Nothing) Then
                MsgBox("Could not resolve warehouse parameter record. Aborting...", MsgBoxStyle.Critical, "Error")
                Me.Cancel_Button_Click(Me, EventArgs.Empty)
            End If

            ' Cleared before the dropdown is rebuilt so that no earlier CUP value survives into
            ' the new selection.
            Me.txtAfterCUP.Clear()

            ' Quantities are formatted with decPrec places in a width of 9.
            Dim sBuff As String = modGlobal.GetFormattedNumericValue(item.TotalRcptDeletedQty, Me.decPrec, 9, True)

            Me.lblTotalRecdQtyToDelete.Text = CStr(Me.lblTotalRecdQtyToDelete.Tag) & sBuff
            sBuff = modGlobal.GetFormattedNumericValue(item.TotalDmgDeletedQty, Me.decPrec, 9, True)

            Me.lblTotalDmgQtyToDelete.Text = CStr(Me.lblTotalDmgQtyToDelete.Tag) & sBuff
            sBuff = modGlobal.GetFormattedNumericValue(item.TotalBODeletedQty, Me.decPrec, 9, True)

            ' 20191122-for BO data
            Dim decTotalBackOrderedQty As Double = 0
            If Me.DeleteBackOrders Then
                ' Only the outstanding back orders on the order item are counted, and only when
                ' back orders are being deleted as well.
                decTotalBackOrderedQty = Me.CurrOrderItemrecord.TotalBackOrdered
            End If
            Dim boOutstandingAsString As String = modGlobal.GetFormattedNumericValue(decTotalBackOrderedQty, Me.decPrec, 9, True)


            ' Example: 5 received back-ordered units and 3 outstanding give "BO Qty to Delete: 5
            ' Received / 3 Outstanding" (with decPrec places).
            Me.lblTotalBOQtyToDelete.Text = "BO Qty to Delete: " & sBuff & " Received / " & boOutstandingAsString & " Outstanding"
            sBuff = modGlobal.GetFormattedNumericValue(item.OriginalQtyOnHand, Me.decPrec, 9, True)

            Me.lblSkSoS.Text = sBuff
            sBuff = modGlobal.GetFormattedNumericValue(item.NewQtyOnHand, Me.decPrec, 9, True)

            Me.lblAfterSoS.Text = sBuff
            sBuff = modGlobal.GetFormattedNumericValue(item.OriginalTotalValue, 2, 9, True)

            Me.lblSkValue.Text = sBuff
            sBuff = modGlobal.GetFormattedNumericValue(item.NewTotalValue, 2, 9, True)

            Me.lblAfterValue.Text = sBuff
            sBuff = modGlobal.GetFormattedNumericValue(item.OriginalAUP, 4, 9, True)

            Me.lblSkAUP.Text = sBuff
            sBuff = modGlobal.GetFormattedNumericValue(item.NewAUP, 4, 9, True)

            Me.lblAfterAUP.Text = sBuff
            sBuff = modGlobal.GetFormattedNumericValue(item.OriginalCUP, 4, 9, True)

            Me.lblSkCUP.Text = sBuff

            Me.UpdateCUPDropdown(Me.CurrWHParmRecord)
        Catch ex As Exception
            ' Clearing the list leaves nothing selected, so OK then refuses with "Please select a
            ' CUP calculation method."
            Me.cmbCalcCUP.Clear()

        End Try

    End Sub

#End Region

#Region " Control Event Handlers "

    Private Sub cmbCalcCUP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCalcCUP.SelectedIndexChanged
        Try
            With Me.txtAfterCUP
                .Clear()
                ' Manual entry is detected by the tag "3", not by its list position.
                If CStr(modGlobal.GetSelectedListItemTag(Me.cmbCalcCUP)) = "3" Then
                    ' Only the manual option unlocks the box and puts it in the tab order. The
                    ' other options fill it read-only.
                    .Editable = True
                    .TabStop = True
                    Try
                        If .Visible Then .Focus()
                    Catch ex As Exception

                    End Try
                Else
                    .Editable = False
                    .TabStop = False

                    Dim selectedCupCalcMethod As Object = modGlobal.GetSelectedListItemTag(Me.cmbCalcCUP)
                    ' The "before" option copies the label text, so it carries the same 4-decimal
                    ' formatting as the displayed before CUP.
                    If CStr(selectedCupCalcMethod) = "1" Then
                        'old CUP
                        .Text = Me.lblSkCUP.Text
                    Else
                        'new CUP
                        .Text = modGlobal.GetFormattedNumericValue(Me.CurrAUPCUPInfo.NewCUP, 4, Me.txtAfterCUP.MaxLength, True)
                    End If
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        'dialog flow

        If Me.cmbCalcCUP.SelectedIndex < 0 Then
            MsgBox("Please select a CUP calculation method.", MsgBoxStyle.Critical, "CUP missing")
            Return
        End If

        ' Only the manual option can leave the box empty, because the other options always fill
        ' it.
        If CStr(modGlobal.GetSelectedListItemTag(Me.cmbCalcCUP)) = "3" AndAlso String.IsNullOrEmpty(Me.txtAfterCUP.Text) Then
            MsgBox("Please specify the chargeable unit price.", MsgBoxStyle.Critical, "CUP missing")
            Me.txtAfterCUP.Focus()
            Return
        End If

        With Me.CurrDeleteParms
            .CUPFlag = CStr(modGlobal.GetSelectedListItemTag(Me.cmbCalcCUP))
            ' Text that cannot be parsed stores 0 as NewCUP.
            Double.TryParse(Me.txtAfterCUP.Text, .NewCUP)
            .AffectGL = Me.chkAffectGL.Checked
        End With

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtAfterCUP_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtAfterCUP.Validating
        Try
            ' Runs only for manual entry, because the other options fill a read-only box.
            If Not Me.txtAfterCUP.Editable Then Return
            Dim sBuff As String = Me.txtAfterCUP.Text

            If String.IsNullOrEmpty(Trim(sBuff)) Then Return
            ' standardize 
            Dim dBuff As Double = 0
            Double.TryParse(sBuff, dBuff)
            ' Unparseable text is rewritten as a formatted zero. Example: "12.5" becomes 12.5000
            ' (4 decimals, as formatted by GetFormattedNumericValue).
            sBuff = modGlobal.GetFormattedNumericValue(dBuff, 4, Me.txtAfterCUP.MaxLength, True)
            ' e.Cancel is never set, so focus can always leave the box even after the AUP warning.
            Me.txtAfterCUP.Text = sBuff
            ' then verify
            Me.CheckIfCUPIsLessThanAUP(sender, e)
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class

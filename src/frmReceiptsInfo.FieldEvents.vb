Imports System.ComponentModel
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Partial Public Class frmReceiptsInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "Field Event Handlers"

    ''' <summary>
    ''' Every listed field shares this handler. IsDirty is overwritten, not just raised: an edit in
    ''' READ_ONLY_MODE, or while TrackDataChange is False, sets it back to False.
    ''' </summary>
    Private Sub txtNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtAfterCUP.TextChanged, txtBOrdReason.TextChanged, txtHandlingCharge.TextChanged, txtLineNo.TextChanged,
        txtQtyBOrdered.TextChanged, txtQtyDmgd.TextChanged, txtQtyRcvd.TextChanged, txtRatioUOO.TextChanged,
        txtStockNo.TextChanged, txtTax.TextChanged, txtToUOI.TextChanged, txtUnitPrice.TextChanged,
        qdtRctDate.ValueChanged

        IsDirty = Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE AndAlso TrackDataChange
    End Sub

    ''' <summary>
    ''' The receipt date must fall within the order's fiscal year.
    ''' </summary>
    Private Sub qdtRctDate_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qdtRctDate.Validating
        Try
            If CurrOrderRecord Is Nothing Then Exit Sub
            Dim dateTest As Date = qdtRctDate.DateOnScreen
            If isZeroDate(dateTest) Then
                DisplayStatus("Please specify the Receipt date")
            ElseIf Not IsDateInFiscalYear(CurrOrderRecord.YrNo, dateTest) Then
                DisplayStatus("Receipt date must be within the current FY.")
                e.Cancel = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The stock number names the item received. In insta-order mode it is looked up in the
    ''' order's warehouse and year; otherwise it picks the order line that carries it.
    ''' </summary>
    Private Sub txtStockNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtStockNo.Validating
        Try
            If Not txtStockNo.Editable Then Exit Sub
            If CurrOrderRecord Is Nothing OrElse CurrMFRecord Is Nothing Then Exit Sub
            Dim skText As String = Trim(txtStockNo.Text)
            If String.IsNullOrEmpty(skText) Then Exit Sub
            Dim skNo As String = GetFixedLengthString(skText, 6, "0"c, False)
            If CurrStockItem IsNot Nothing AndAlso CurrStockItem.SkNo = skNo Then Exit Sub

            If InstaOrderMode Then
                CurrStockItem = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, CurrOrderRecord.WhNo, CurrOrderRecord.YrNo, skNo))
                If CurrStockItem IsNot Nothing AndAlso CurrOrderItemRecord IsNot Nothing Then
                    CurrOrderItemRecord.SkNo = skNo
                    CurrOrderItemRecord.TheStockRecord = CurrStockItem
                End If
            Else
                Dim found As MasterfileBroker.STORES_ORDR_ITEMRecord = Nothing
                If CurrOrderRecord.ItemRecords IsNot Nothing Then
                    For Each item As MasterfileBroker.STORES_ORDR_ITEMRecord In CurrOrderRecord.ItemRecords
                        If item IsNot Nothing AndAlso item.SkNo = skNo Then
                            found = item
                            Exit For
                        End If
                    Next
                End If
                If found IsNot Nothing Then
                    CurrMFRecord.TheOrderItemRecord = found
                    DisplayData()
                    Exit Sub
                End If
                CurrStockItem = Nothing
            End If

            txtStockNo.Text = skNo
            DisplayCurrStockRecord(CurrStockItem)
            If CurrStockItem IsNot Nothing Then
                UpdateExtPriceNetValueAndQtyRcvdToIssue(True, False, True, Not InstaOrderMode, True, Not InstaOrderMode)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' These four boxes are taken off the generic numeric check before display
    ''' (PerformSpecialChoresForThisFormBeforeDisplaying), so they are formatted here: blank stays
    ''' blank, anything else takes the box's precision and length.
    ''' </summary>
    Private Sub txtQtyRcvd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
        txtQtyRcvd.Validating, txtUnitPrice.Validating, txtRatioUOO.Validating, txtToUOI.Validating
        Try
            Dim txtNumeric As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
            If txtNumeric Is Nothing OrElse Not txtNumeric.Editable Then Exit Sub
            If String.IsNullOrEmpty(Trim(txtNumeric.Text)) Then Exit Sub
            txtNumeric.Text = GetFormattedNumericValue(txtNumeric.Text, txtNumeric.MoneyPrecision, txtNumeric.MaxLength, True)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A new quantity or unit price recomputes every amount of the line: tax, back order (when the
    ''' user's security asks for it), summary and handling.
    ''' </summary>
    Private Sub txtQtyRcvd_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyRcvd.Validated, txtUnitPrice.Validated
        If Not CType(sender, TELTANORTextBox).Editable Then Exit Sub
        UpdateExtPriceNetValueAndQtyRcvdToIssue(True, UserSecurityManager.USERSEC_SRUPDT.AutoCalculateBackOrderAmounts, True, True, True, True)
    End Sub

    ''' <summary>
    ''' An entered handling charge is kept; the tax is recomputed from it.
    ''' </summary>
    Private Sub txtHandlingCharge_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHandlingCharge.Validated
        If Not txtHandlingCharge.Editable Then Exit Sub
        UpdateExtPriceNetValueAndQtyRcvdToIssue(False, UserSecurityManager.USERSEC_SRUPDT.AutoCalculateBackOrderAmounts, True, False, True, False)
    End Sub

    ''' <summary>
    ''' An entered tax is kept; the handling charge is recomputed.
    ''' </summary>
    Private Sub txtTax_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTax.Validated
        If Not txtTax.Editable Then Exit Sub
        UpdateExtPriceNetValueAndQtyRcvdToIssue(False, UserSecurityManager.USERSEC_SRUPDT.AutoCalculateBackOrderAmounts, True, False, False, True)
    End Sub

    ''' <summary>
    ''' A new unit ratio changes the quantity to issue, so every amount is recomputed; the back
    ''' order is left as it is.
    ''' </summary>
    Private Sub txtRatioUOO_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRatioUOO.Validated, txtToUOI.Validated
        If Not CType(sender, TELTANORTextBox).Editable Then Exit Sub
        UpdateExtPriceNetValueAndQtyRcvdToIssue(True, False, True, True, True, True)
    End Sub

    ''' <summary>
    ''' No more can be damaged than is received.
    ''' </summary>
    Private Sub txtQtyDmgd_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyDmgd.Validated
        If Not txtQtyDmgd.Editable Then Exit Sub
        Dim qtyDmgd As Double = 0, qtyRcvd As Double = 0
        Double.TryParse(txtQtyDmgd.Text, qtyDmgd)
        Double.TryParse(txtQtyRcvd.Text, qtyRcvd)
        If qtyDmgd > qtyRcvd Then
            DisplayStatus("The damaged quantity exceeds the quantity received")
        End If
    End Sub

    ''' <summary>
    ''' A negative entry draws down the outstanding back order and is refused when it would drive
    ''' the total below zero; the box then goes back to the item's back-ordered quantity.
    ''' </summary>
    Private Sub txtQtyBOrdered_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyBOrdered.Validated
        If Not txtQtyBOrdered.Editable OrElse CurrOrderItemRecord Is Nothing Then Exit Sub
        Dim qtyBOrd As Double = 0
        Double.TryParse(txtQtyBOrdered.Text, qtyBOrd)
        If qtyBOrd < 0 AndAlso CurrOrderItemRecord.TotalBackOrdered + qtyBOrd < 0 Then
            MsgBox("The value entered for back order quantity will cause remaining back order quantity to be negative." &
                   " Please correct the back order quantity.", MsgBoxStyle.Critical, "BO Qty Check")
            txtQtyBOrdered.Text = GetFormattedNumericValue(CurrOrderItemRecord.QtyBackOrdered, CInt(IIf(__IsQDBI, 2, 0)), 9, True)
        End If
    End Sub

    ''' <summary>
    ''' A manually entered "after" CUP is shown with 4 decimals and checked against the new AUP.
    ''' </summary>
    Private Sub txtAfterCUP_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAfterCUP.Validated
        If Not txtAfterCUP.Editable Then Exit Sub
        If String.IsNullOrEmpty(Trim(txtAfterCUP.Text)) Then Exit Sub
        Dim cup As Double = 0
        Double.TryParse(txtAfterCUP.Text, cup)
        txtAfterCUP.Text = FormatNumericString(cup, "#0.0000")
        CheckIfCUPIsLessThanAUP(sender, e)
    End Sub

    ''' <summary>
    ''' Tag "3" lets the "after" CUP be typed; tag "1" keeps the "before" CUP and tag
    ''' "2" has it computed.
    ''' </summary>
    Private Sub cmbCalcCUP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCalcCUP.SelectedIndexChanged
        Try
            IsDirty = Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE AndAlso TrackDataChange
            With Me.txtAfterCUP
                .Clear()
                If CStr(GetSelectedListItemTag(Me.cmbCalcCUP)) = "3" Then
                    .Editable = True
                    .TabStop = True
                Else
                    .Editable = False
                    .TabStop = False
                    If CStr(GetSelectedListItemTag(Me.cmbCalcCUP)) = "1" Then
                        .Text = Me.lblSkCUP.Text
                    Else
                        UpdateAfterValueAUPAndCUP()
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class

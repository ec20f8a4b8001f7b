' Fills the receipt-entry screen for the current order header, stock item and order line, and
' shows the amounts that MasterfileBroker works out over the socket proxy. DisplayCurrStockRecord
' first resets the stock fields, then loads shelf and receipt quantities, and finishes by calling
' UpdateAfterValueAUPAndCUP. UpdateExtPriceNetValueAndQtyRcvdToIssue fills the extended price, net
' value and quantity to issue, may rewrite tax and handling, and then calls
' UpdateAfterValueAUPAndCUP. That call reads those labels back, so it must come after them. The
' routines share CurrOrderRecord, CurrStockItem, CurrOrderItemRecord and the cmbCalcCUP selection;
' a selection tagged "2" lets the after-receipt CUP be computed and checked against the AUP.
Imports TELTANORSystem.Databases.GLDSYS
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmReceiptsInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "Alteration definitions"

#End Region

#Region "Other Dialogs/Boxes"

#End Region

#Region "Generic Overrides"

#End Region

#Region "Generic Methods"

#End Region

#Region "Support routines"
    ''' <summary>
    ''' Each header label is built as its Tag text (the caption) followed by the value, so the
    ''' caption survives every refresh; the routine also keeps CurrWHParmRecord in step with the
    ''' order's warehouse.
    ''' </summary>
    Private Sub DisplayCurrOrderHeaderRecord(orderHeader As MasterfileBroker.STORES_ORDERRecord)
        Dim ordRec As STORES_ORDER = orderHeader.Value
        Dim vendorRec As VENDOR = Nothing
        Dim noDec As Integer = 0
        Dim buff As String = Nothing
        Dim numVal As Integer = 0
        Dim tempStr As String = Nothing
        Dim vendorNoValue As Double

        'NOTE: We have a problem here as we are trying to format data contained in database string fields as if they were numbers.
        'We need to have a coding standard that says that database string fields that contain numeric data say so in their name
        'via a suffix, for instance orderNo is a string to allow for numbers, letters and extra formating (such as dashes).
        'A prefix or suffix of 'Frmtd' for instance would be displayed string in formated manner.
        noDec = CInt(IIf(__IsQDBI, 2, 0))
        ' When there is no vendor record, vendorRec stays Nothing.
        If (orderHeader.TheVendorRecord IsNot Nothing) Then
            vendorRec = orderHeader.TheVendorRecord.Value
        End If
        buff = Nothing
        ' Any failure reading the warehouse abbreviation is swallowed and buff stays Nothing,
        ' which concatenates as an empty string, so warehouse 12 would show as "12-".
        Try
            buff = orderHeader.TheWHRecord.WHAbbrName
        Catch ex As Exception
            'NOP
        End Try
        lblFY.Text = CStr(lblFY.Tag) & orderHeader.YrNo
        lblWH.Text = CStr(lblWH.Tag) & orderHeader.WhNo & "-" & buff
        lblOrderNo.Text = CStr(lblOrderNo.Tag) & orderHeader.OrderNo
        lblOrderDescription.Text = CStr(lblOrderDescription.Tag) & Trim(ordRec.Desc)
        lblOrderDate.Text = CStr(lblOrderDate.Tag) & GetDateInStandardTELTANORFomat(ordRec.DateStamp)
        numVal = 0
        ' TryParse leaves numVal at 0 on failure, so the PO number is shown only when it parses as
        ' a positive integer; "0" or "A12" leaves just the caption.
        Integer.TryParse(ordRec.PoNo, numVal)
        If numVal > 0 Then
            lblPONo.Text = CStr(lblPONo.Tag) & ordRec.PoNo
        Else
            lblPONo.Text = CStr(lblPONo.Tag)
        End If
        vendorNoValue = 0
        ' The vendor number is read as a Double; a zero or unparseable number hides both the
        ' number and the name.
        Double.TryParse(vendorRec.No, vendorNoValue)
        If vendorNoValue = 0 Then
            lblVendorNo.Text = CStr(lblVendorNo.Tag)
            lblVendorName.Text = CStr(lblVendorName.Tag)
        Else
            lblVendorNo.Text = CStr(lblVendorNo.Tag) & vendorRec.No
            lblVendorName.Text = CStr(lblVendorName.Tag) & Trim(vendorRec.Name)
        End If
        'Values in these fields were being changed by CastDataValues to format the numbers specifically for a JSON object.
        'This is incorrect, since this procedure displays the values in a form field, not a JSON data object.
        'The maximum valid number is 999999999.99 (validated in Masterfile Broker layer).
        'This is larger than can fit into the space provided on the form, so 999999.99 is being used to check/correct the numbers.
        tempStr = FormatNumericString(ordRec.HndCharge, "#,##0.00")
        lblHandlingCharges.Text = tempStr
        tempStr = FormatNumericString(ordRec.Cost, "#,##0.00")
        lblTotalOrderCost.Text = tempStr
        tempStr = FormatNumericString(ordRec.Taxp, "#,##0.00")
        ' The tax rate and the cost figures use the "#,##0.00" pattern, so a rate of 7.5 formatted
        ' that way reads "Tax (7.50%) :".
        lblTaxCaption.Text = "Tax (" & tempStr & "%" & ") :"
        tempStr = FormatNumericString(ordRec.Taxp, "#,##0.00")
        ' Tax and net cost come from the broker record's computed totals rather than from fields
        ' of the raw order row.
        lblTax.Text = FormatNumericString(orderHeader.TotalTax, "#,##0.00")
        tempStr = FormatNumericString(orderHeader.TotalOrderCost, "#,##0.00")
        lblNetCost.Text = tempStr
        ' Warehouse parameters are fetched only when none are cached or the cached set belongs to
        ' another warehouse, so moving between orders of one warehouse needs no extra broker call.
        If (CurrWHParmRecord IsNot Nothing) Then
            If (CurrWHParmRecord.WhNo <> orderHeader.WhNo) Then
                CurrWHParmRecord = MasterfileBroker.GetWHParmRecordForWH(orderHeader.WhNo)
            End If
        Else
            CurrWHParmRecord = MasterfileBroker.GetWHParmRecordForWH(orderHeader.WhNo)
        End If
    End Sub


    ''' <summary>
    ''' Acts only when the CUP dropdown entry tagged "2" is selected. A zero quantity restores the
    ''' stock's current CUP; otherwise the broker's adjusted CUP is requested using the
    ''' after-receipt AUP label, which UpdateAfterValueAUPAndCUP must already have filled. A blank
    ''' shelf-quantity label means no stock is shown, so the computed fields are cleared.
    ''' </summary>
    Private Sub UpdateCUPSurcharge()
        If String.IsNullOrEmpty(lblSkSoS.Text) Then
            ClearComputedValues()
            Exit Sub
        End If
        If CStr(GetSelectedListItemTag(cmbCalcCUP)) = "2" Then
            Dim newQtyRcvd As Double = 0, newAUP As Double = 0
            Double.TryParse(txtQtyRcvd.Text, newQtyRcvd)
            ' A blank or non-numeric quantity also leaves newQtyRcvd at 0 and takes this branch.
            If newQtyRcvd = 0 Then
                txtAfterCUP.Text = lblSkCUP.Text
            Else
                If CurrStockItem Is Nothing Then
                    lblAfterAUP.Text = Nothing
                Else
                    newAUP = 0
                    ' The AUP is taken from the displayed label text; a blank label sends 0.
                    Double.TryParse(lblAfterAUP.Text, newAUP)
                    Dim adjCups As MasterfileBroker.AdjustedCUPSurchargesGetParms =
                        New MasterfileBroker.AdjustedCUPSurchargesGetParms(
                            TELTANORClass.UserDiNo,
                            CurrStockItem.WhNo,
                            CurrStockItem.YrNo,
                            CurrStockItem.SkNo,
                            newAUP
                        )
                    Dim adjCupsSurchargeData As MasterfileBroker.AdjustedCUPSurchargesInfo =
                        MasterfileBroker.GetAdjustedCUPSurchargesInfo(EntryPoint._MySocketProxy, adjCups)
                    ' With no broker result the CUP box is emptied; otherwise it gets four
                    ' decimals and the CUP-below-AUP warning is checked.
                    If adjCupsSurchargeData IsNot Nothing Then
                        txtAfterCUP.Text = FormatNumericString(adjCupsSurchargeData.CUP, "#0.0000")
                        CheckIfCUPIsLessThanAUP(Me, EventArgs.Empty)
                    Else
                        txtAfterCUP.Clear()
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds cmbCalcCUP from rows of _cupDropdownEntries, with column 0 and column 1 of each row
    ''' passed to AddItem.
    ''' </summary>
    Private Sub UpdateCUPDropdown(value As MasterfileBroker.STORES_SYSTEMRecord)

        With cmbCalcCUP
            .Clear()
            ' "F".Contains matches a flag of "F" and also an empty flag, because every string
            ' contains the empty string; either case offers only the first entry.
            If (value IsNot Nothing) AndAlso ("F".Contains(value.WHSurchargeFlag)) Then
                .AddItem(_cupDropdownEntries(0, 0), _cupDropdownEntries(0, 1))
                .SelectedIndex = 0
            Else
                ' Each security option is a 1-based row number turned into a 0-based row, so "3"
                ' selects row 2. A non-numeric or "0" option stays at row 0 because only positive
                ' values are decremented.
                For Each securityLevel As String In UserSecurityManager.USERSEC_SRUPDT.CUPDropdownOptions
                    Dim idNo As Integer = 0
                    Integer.TryParse(securityLevel, idNo)
                    If (idNo > 0) Then idNo -= 1
                    .AddItem(_cupDropdownEntries(idNo, 0), _cupDropdownEntries(idNo, 1))
                Next
                ' Selects the second entry when there is more than one. The first entry (index 0)
                ' turns off the CUP/AUP warning in CheckIfCUPIsLessThanAUP.
                .SelectedIndex = CInt(IIf(.ListCount > 1, 1, 0))
            End If
        End With
    End Sub

    Private Sub RemoveLabelBorders()
        Try
            ' Only direct children of TeltanorPanel1 are visited. The exact type check skips
            ' classes derived from Label.
            For Each ctrl As Control In Me.TeltanorPanel1.Controls
                If ctrl.GetType() Is GetType(Label) Then
                    Dim lbl As Label = CType(ctrl, Label)
                    ' Only FixedSingle borders are removed; other border styles are left as they
                    ' are.
                    If lbl.BorderStyle = BorderStyle.FixedSingle Then
                        lbl.BorderStyle = BorderStyle.None
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Screen refresh routines"
    ''' <summary>
    ''' Shows the current order item's line number, formatted to the text box's MaxLength, and
    ''' blanks it when there is no item or no line number.
    ''' </summary>
    Private Sub UpdateLineNo()
        Dim lineNo As String = Nothing

        If (CurrOrderItemRecord IsNot Nothing) Then
            If String.IsNullOrEmpty(CurrOrderItemRecord.LineNo) Then
                lineNo = Nothing
            Else
                ' CInt converts the stored string, so "0007" becomes 7 before formatting; text
                ' that is not numeric would raise a conversion exception here.
                lineNo = GetFormattedNumericValue(CInt(CurrOrderItemRecord.LineNo), 0, txtLineNo.MaxLength, False)
            End If
        End If
        ' VB string comparison treats Nothing as equal to "", so an already empty box is not
        ' reassigned.
        If (lineNo <> txtLineNo.Text) Then
            txtLineNo.Text = lineNo
        End If
    End Sub


    ''' <summary>
    ''' Flags choose whether the broker recomputes tax, back-order, summary and handling, and
    ''' whether it uses computed tax and handling. The results fill the price, value and quantity
    ''' labels, tax and handling may be rewritten, and the after-receipt figures are then refreshed
    ''' from the labels set here.
    ''' </summary>
    Private Sub UpdateExtPriceNetValueAndQtyRcvdToIssue(updateTax As Boolean,
                                                        updateBOrder As Boolean,
                                                        updateSummary As Boolean,
                                                        updateHandling As Boolean,
                                                        useComputedTax As Boolean,
                                                        useComputedHandling As Boolean)

        ' Needs both an order and a stock item; otherwise nothing on screen changes.
        If (CurrOrderRecord Is Nothing) OrElse (CurrStockItem Is Nothing) Then Exit Sub

        Dim lineNo As String = txtLineNo.Text
        Dim skNo As String = CurrStockItem.SkNo

        Dim qtyBorderedVal As Double = 0
        Dim qtyRcvdVal As Double = 0
        Dim unitPriceVal As Double = 0
        Dim handlingVal As Double = 0
        Dim taxVal As Double = 0
        Dim ratioUooVal As Double = 0
        Dim ratioUoiVal As Double = 0

        Dim ndp As Integer = 0

        ' Each failed TryParse leaves 0, so blank boxes are sent as zero. The back-ordered
        ' quantity sent comes from the balance-on-order label, not from txtQtyBOrdered.
        Double.TryParse(lblBalOnOrder.Text, qtyBorderedVal)
        Double.TryParse(txtQtyRcvd.Text, qtyRcvdVal)
        Double.TryParse(txtUnitPrice.Text, unitPriceVal)
        Double.TryParse(txtHandlingCharge.Text, handlingVal)
        Double.TryParse(txtTax.Text, taxVal)
        Double.TryParse(txtRatioUOO.Text, ratioUooVal)
        Double.TryParse(txtToUOI.Text, ratioUoiVal)

        Dim computeData As MasterfileBroker.ReceiptAmountsGetParms =
            New MasterfileBroker.ReceiptAmountsGetParms(
                __GlobalDistrict.DistNo,
                CurrOrderRecord.WhNo,
                CurrOrderRecord.YrNo,
                CurrOrderRecord.OrderNo,
                lineNo,
                skNo,
                qtyBorderedVal,
                qtyRcvdVal,
                unitPriceVal,
                handlingVal,
                taxVal,
                ratioUooVal,
                ratioUoiVal,
                updateTax,
                updateBOrder,
                updateSummary,
                updateHandling,
                useComputedTax,
                useComputedHandling
            )

        Dim computedData As MasterfileBroker.ReceiptAmountsInfo =
            MasterfileBroker.GetReceiptAmountsInfo(EntryPoint._MySocketProxy, computeData)
        ' With no broker result every field, including the after-receipt figures, keeps its old
        ' value.
        If computedData Is Nothing Then Exit Sub

        ' Quantities show 2 decimals when __IsQDBI is set and 0 otherwise; money amounts always
        ' show 2.
        ndp = CInt(IIf(__IsQDBI, 2, 0))
        'Max lengths were hard coded separately in different places for the same thing, depending on the amount of space given.
        lblExtPrice.Text = GetFormattedNumericValue(computedData.ExtendedPrice, 2, 9, True)
        lblNetValue.Text = GetFormattedNumericValue(computedData.NetValue, 2, 9, True)
        lblQtyRcvToIss.Text = GetFormattedNumericValue(computedData.QtyToIssue, ndp, 9, True)
        If (updateBOrder) Then
            txtQtyBOrdered.Text = GetFormattedNumericValue(computedData.QtyBackOrdered, ndp, 9, True)
        End If
        'Recompute taxes and offer hndCharges recomputation when either
        'changes/recomputes. Use HandlingAndTaxRecalculateChoice static variables to track the
        'recalculation activity of the individual conditions (qty filled, tax amt, handling charge).
        Static lastOrderNo As String = CurrOrderRecord.OrderNo
        Static lastLineNo As String = lineNo
        Static lastTaxAmount As Double = taxVal
        Static lastHandling As Double = handlingVal
        Static enteredTax As Double = taxVal
        Static enteredHandling As Double = handlingVal
        Static firstTime As Boolean
        Static HandlingAndTaxRecalculateChoice As Boolean = False

        ' Moving to another order or line re-seeds the tracking from the current boxes, marks
        ' firstTime and clears the stored choice. As a result, the first change on a line is
        ' applied automatically instead of prompting the user.
        If (CurrOrderRecord.OrderNo <> lastOrderNo) OrElse (lastLineNo <> lineNo) Then
            lastTaxAmount = taxVal 'adjust the qty value for the new line.
            lastHandling = handlingVal 'adjust the qty value for the new line.
            lastOrderNo = CurrOrderRecord.OrderNo
            lastLineNo = lineNo
            enteredTax = taxVal
            enteredHandling = handlingVal
            firstTime = True
            HandlingAndTaxRecalculateChoice = False
        End If

        If updateTax OrElse updateHandling Then
            Dim isTaxAmountDifferent As Boolean = False
            Dim isHndChargeAmountDifferent As Boolean = False
            ' A part counts as changed when the broker's value differs from the last accepted one,
            ' or when the user edited the box since the last call, and only if that part's update
            ' flag is set.
            If (lastTaxAmount <> computedData.TaxAmount) OrElse (enteredTax <> taxVal) Then
                If updateTax Then
                    isTaxAmountDifferent = True
                End If
            End If
            If (lastHandling <> computedData.Handling) OrElse (enteredHandling <> handlingVal) Then
                If updateHandling Then
                    isHndChargeAmountDifferent = True
                End If
            End If
            ' Example on a fresh line: the first change goes to the Else branch, which writes the
            ' new values and sets HandlingAndTaxRecalculateChoice; firstTime clears once the tax
            ' box has text; a later change then shows the dialog.
            If (isTaxAmountDifferent OrElse isHndChargeAmountDifferent) AndAlso (Not firstTime) AndAlso (HandlingAndTaxRecalculateChoice) Then
                'This condition displays the alert form to give the user
                '3 options regarding whether recalculation should take place.
                'Subsequent qty changes (after the choice is established) will not
                'result in the asking of the 3-way question to the user.
                Dim recalThingsResponse As dlgChangeHandlingAndTax.HandlingAndTaxRecalculateResponse =
                    New dlgChangeHandlingAndTax.HandlingAndTaxRecalculateResponse(isHndChargeAmountDifferent, isTaxAmountDifferent)
                With My.Forms.dlgChangeHandlingAndTax
                    .LaunchDialog(Me, EventArgs.Empty, recalThingsResponse)
                    ' The user's choice is read back from the dialog's
                    ' CurrHandlingAndTaxRecalculateInfo once LaunchDialog returns.
                    recalThingsResponse = .CurrHandlingAndTaxRecalculateInfo
                End With
                If (updateHandling) AndAlso (recalThingsResponse.RecalculateHandling) Then
                    'Adjust the displayed handling charge (disp only field)
                    txtHandlingCharge.Text =
                        FormatNumericString(computedData.Handling, "#0.00")
                End If
                If (updateTax) AndAlso (recalThingsResponse.RecalculateTax) Then
                    'Adjust the displayed tax charge (disp only field)
                    txtTax.Text =
                        FormatNumericString(computedData.TaxAmount, "#0.00")
                End If
                ' The broker values become the accepted ones whatever the user chose, so declining
                ' is not asked again until the broker value or the entered box changes.
                lastTaxAmount = computedData.TaxAmount 'adjust the qty value for the new line.
                lastHandling = computedData.Handling 'adjust the qty value for the new line.
            Else
                ' A blank tax box keeps the line in first-time mode.
                If firstTime Then
                    If Not String.IsNullOrEmpty(txtTax.Text) Then
                        firstTime = False
                    End If
                End If
                'These conditions eliminate the alerting for recalc changes
                'The first time through, they alert.
                'When the user leaves the TAX field, this recalculates,
                'but the event sets the global variable to True prior to the leave event.
                If isTaxAmountDifferent OrElse isHndChargeAmountDifferent Then
                    If (updateHandling) Then
                        txtHandlingCharge.Text =
                            FormatNumericString(computedData.Handling, "#0.00")
                        lastHandling = computedData.Handling
                    End If
                    If (updateTax) Then
                        txtTax.Text =
                            FormatNumericString(computedData.TaxAmount, "#0.00")
                        lastTaxAmount = computedData.TaxAmount
                    End If
                    HandlingAndTaxRecalculateChoice = True
                End If
            End If
            'These lines ensure that the comparison between the current value and the new value
            'sent from the database (computedData.Handling/computedData.TaxAmount) update
            'accurately, even if user entry changes do not result in a new value from the database.
            Double.TryParse(txtHandlingCharge.Text, enteredHandling)
            Double.TryParse(txtTax.Text, enteredTax)
        End If

        ' Must run after lblQtyRcvToIss and lblNetValue are set above, since it reads them.
        UpdateAfterValueAUPAndCUP()

    End Sub

    ''' <summary>
    ''' Works out stock on shelf, total value, AUP and, when the dropdown tag is "2", CUP after the
    ''' receipt. A zero quantity copies the current figures; otherwise the broker computes them from
    ''' the current and entered label values.
    ''' </summary>
    Private Sub UpdateAfterValueAUPAndCUP()
        If String.IsNullOrEmpty(lblSkSoS.Text) Then
            ClearComputedValues()
            Exit Sub
        End If
        If CurrStockItem Is Nothing Then
            ClearComputedValues()
            Exit Sub
        End If

        Dim qtyRcvdVal As Double = 0
        Double.TryParse(txtQtyRcvd.Text, qtyRcvdVal)

        Dim computeType As String = CStr(GetSelectedListItemTag(cmbCalcCUP))

        ' A blank or non-numeric quantity also counts as zero, so the after figures equal the
        ' current ones.
        If qtyRcvdVal = 0 Then
            lblAfterSoS.Text = lblSkSoS.Text
            lblAfterValue.Text = lblSkValue.Text
            lblAfterAUP.Text = lblSkAUP.Text
            If computeType = "2" Then
                txtAfterCUP.Text = lblSkCUP.Text
                CheckIfCUPIsLessThanAUP(Me, EventArgs.Empty)
            End If
        Else
            ' Double.TryParse with its default styles accepts group separators, so formatted text
            ' such as 1,234.50 reads as 1234.5; unparseable text becomes 0.
            Dim previousSoSVal As Double = 0
            Double.TryParse(lblSkSoS.Text, previousSoSVal)
            Dim qtyToIssueVal As Double = 0
            Double.TryParse(lblQtyRcvToIss.Text, qtyToIssueVal)
            Dim previousValueVal As Double = 0
            Double.TryParse(lblSkValue.Text, previousValueVal)
            Dim netValueVal As Double = 0
            Double.TryParse(lblNetValue.Text, netValueVal)

            Dim lineNo As String = txtLineNo.Text

            Dim newValueAupCup As MasterfileBroker.ReceiptNewValueAUPCUPGetParms =
                New MasterfileBroker.ReceiptNewValueAUPCUPGetParms(
                    __GlobalDistrict.DistNo,
                    CurrOrderRecord.WhNo,
                    CurrOrderRecord.YrNo,
                    CurrOrderRecord.OrderNo,
                    lineNo,
                    CurrStockItem.SkNo,
                    previousSoSVal,
                    qtyToIssueVal,
                    previousValueVal,
                    netValueVal
                )
            Dim newValueAupCupInfo As MasterfileBroker.ReceiptNewValueAUPCUPInfo =
                MasterfileBroker.GetReceiptNewValueAUPCUPInfo(EntryPoint._MySocketProxy, newValueAupCup)
            ' With no broker result, the after-receipt fields keep their previous text.
            If newValueAupCupInfo IsNot Nothing Then
                Dim ndp As Integer = CInt(IIf(__IsQDBI, 2, 0))
                lblAfterSoS.Text = GetFormattedNumericValue(newValueAupCupInfo.NewQtyOnHand, ndp, 9, True)
                lblAfterValue.Text = FormatNumericString(newValueAupCupInfo.NewTotalValue, "#0.00")
                lblAfterAUP.Text = FormatNumericString(newValueAupCupInfo.NewAUP, "#0.0000")
                If computeType = "2" Then
                    txtAfterCUP.Text = FormatNumericString(newValueAupCupInfo.NewCUP, "#0.0000")
                    CheckIfCUPIsLessThanAUP(Me, EventArgs.Empty)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Has an event-handler signature, so it can serve as a handler as well as be called directly
    ''' with Me. It does nothing when the AUP or CUP is blank, or when the first entry or no entry
    ''' (-1) is selected. Example: AUP 1.2500 against CUP 1.2000 warns; equal values do not.
    ''' Exceptions are swallowed.
    ''' </summary>
    Private Sub CheckIfCUPIsLessThanAUP(sender As Object, e As EventArgs)

        Try
            If String.IsNullOrEmpty(lblAfterAUP.Text) Then Exit Sub
            If String.IsNullOrEmpty(Trim(txtAfterCUP.Text)) Then Exit Sub
            If (cmbCalcCUP.SelectedIndex <= 0) Then Exit Sub
            Dim newAUPValue As Double = 0
            Dim newCUPValue As Double = 0
            Double.TryParse(lblAfterAUP.Text, newAUPValue)
            Double.TryParse(txtAfterCUP.Text, newCUPValue)
            If newAUPValue > newCUPValue Then
                MsgBox("This action will cause the new CUP to be less than the new AUP", MsgBoxStyle.Exclamation, "AUP exceeds CUP")
            End If
        Catch ex As Exception
            'NOP
        End Try

    End Sub

    ''' <summary>
    ''' Resets every stock field first, so any early exit leaves them blank. A missing record locks
    ''' quantity and price; otherwise the fields are enabled and filled, and the after-receipt
    ''' figures are refreshed. CurrOrderRecord must be set before passing a stock record.
    ''' </summary>
    Private Sub DisplayCurrStockRecord(stockRec As MasterfileBroker.STOCKRecord)
        lblUOO.Text = Nothing
        lblUOI.Text = Nothing
        lblStockDesc.Text = "<STOCK ITEM NOT DEFINED>"

        lblDamaged.Text = Nothing
        lblCancelled.Text = Nothing
        lblBalOnOrder.Text = Nothing

        txtRatioUOO.Clear()
        txtToUOI.Clear()
        lblRatioUOO.Text = String.Empty
        lblToUOI.Text = String.Empty

        lblSkSoS.Text = Nothing
        lblSkValue.Text = Nothing
        lblSkAUP.Text = Nothing
        lblSkCUP.Text = Nothing
        ' The highlight on the ratio boxes is reset only when they are editable.
        If (txtToUOI.Editable) Then
            txtRatioUOO.BackColor = _unHighlightColor
            txtToUOI.BackColor = _unHighlightColor
        End If

        If (stockRec Is Nothing) Then
            With txtQtyRcvd
                .Clear()
                .Editable = False
            End With
            With txtUnitPrice
                .Clear()
                .Editable = False
            End With
            ClearComputedValues()
            If (InstaOrderMode) Then
                DisplayStatus("Invalid stock number")
            Else
                DisplayStatus("Invalid line/stock number")
            End If
            Exit Sub
        Else
            ' A deactivated item only gets a status message; quantity entry is still enabled
            ' below.
            If stockRec.Deactivated Then
                DisplayStatus("***THIS STOCK ITEM IS DEACTIVATED. CAN'T POST RECEIPTS.***")
            End If
            txtQtyRcvd.Editable = True
            With txtUnitPrice
                'added condition to make Unit Price editable when INSTAR is active.
                .Editable = (UserSecurityManager.USERSEC_SRUPDT.AllowChangeToUnitPrices) Or (InstaOrderMode)
                .TabStop = .Editable
            End With
            'Retrieve current stock quantity level info.
            Dim stockOnShelfParams As MasterfileBroker.StockQuantityGetParms =
                New MasterfileBroker.StockQuantityGetParms(
                    __GlobalDistrict.DistNo,
                    stockRec.WhNo,
                    stockRec.SkNo,
                    getFullYear(stockRec.YrNo),
                    "0000",
                    True
                )

            ' The quantities are stored on the stock record and later supply the shelf quantity
            ' and current value labels.
            stockRec.StockQuantityInfo = MasterfileBroker.GetStockQuantityInfo(EntryPoint._MySocketProxy, stockOnShelfParams)
        End If

        Dim stockRet As TELTANORSystem.Databases.STRSYS.STOCK = Nothing
        ' If the stock value cannot be read, the method leaves with the fields still reset but
        ' quantity entry enabled.
        Try
            stockRet = stockRec.Value
        Catch ex As Exception
            Exit Sub
        End Try

        lblUOO.Text = stockRet.UnitOrder
        lblUOI.Text = stockRet.UnitIssue
        lblStockDesc.Text = Trim(stockRet.Desc)

        txtRatioUOO.Text = GetFormattedNumericValue(CStr(stockRet.RatioUoo), __DecPrec, txtRatioUOO.MaxLength, True)
        txtToUOI.Text = GetFormattedNumericValue(CStr(stockRet.RatioUoi), __DecPrec, txtToUOI.MaxLength, True)

        lblRatioUOO.Text = CurrUOO
        lblToUOI.Text = CurrUOI

        Dim lineNo As String = Nothing
        ' Without an order item, line "0001" is used for the receipt quantity lookup.
        If CurrOrderItemRecord Is Nothing Then
            lineNo = "0001"
        Else
            lineNo = CurrOrderItemRecord.LineNo
        End If
        Dim receiptQtysData As MasterfileBroker.ReceiptQtysGetParms =
            New MasterfileBroker.ReceiptQtysGetParms(
                __GlobalDistrict.DistNo,
                CurrOrderRecord.WhNo,
                CurrOrderRecord.YrNo,
                CurrOrderRecord.OrderNo,
                lineNo,
                stockRec.SkNo
            )
        Dim receiptQtyInfo As MasterfileBroker.ReceiptQtysInfo = MasterfileBroker.GetReceiptQtysInfo(EntryPoint._MySocketProxy, receiptQtysData)
        If (receiptQtyInfo IsNot Nothing) Then
            ' Each quantity is formatted and then padded with spaces to 9 characters.
            lblDamaged.Text = CoreRoutines.GetFixedLengthString(GetFormattedNumericValue(receiptQtyInfo.QtyDamaged, __DecPrec, 9, True), 9, " "c, False)
            lblCancelled.Text = CoreRoutines.GetFixedLengthString(GetFormattedNumericValue(receiptQtyInfo.QtyCancelled, __DecPrec, 9, True), 9, " "c, False)
            lblBalOnOrder.Text = CoreRoutines.GetFixedLengthString(GetFormattedNumericValue(receiptQtyInfo.QtyOnOrder, __DecPrec, 9, True), 9, " "c, False)
        End If

        ' AUP and CUP use 4 decimals in up to 12 characters; shelf quantity uses __DecPrec.
        lblSkAUP.Text = GetFormattedNumericValue(stockRet.AvgUnitPrice, 4, 12, False)
        lblSkCUP.Text = GetFormattedNumericValue(stockRet.ChgUnitPrice, 4, 12, False)
        lblSkSoS.Text = GetFormattedNumericValue(stockRec.StockQuantityInfo.StockOnShelf, __DecPrec, 9, True)
        lblSkValue.Text = FormatNumericString(stockRec.StockQuantityInfo.CurrentValue, "#0.00")

        ' The after-receipt figures are derived from the labels just filled, so this call must
        ' come last.
        UpdateAfterValueAUPAndCUP()
    End Sub

#End Region

End Class

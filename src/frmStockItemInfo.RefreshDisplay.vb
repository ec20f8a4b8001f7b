' Loads the current stock masterfile record into the stock item form's text boxes, labels, check
' boxes and combos across its pages, and sets form-mode behaviour. RefreshDisplay casts
' CurrMasterfileRecord to a STRSYS.STOCK. Outside add mode it fetches the description and
' extension records through MasterfileBroker over _MySocketProxy, and in every mode it fetches
' surcharge and quantity information the same way. Many labels keep their caption prefix in Tag,
' and the formatted value is appended to it. SetFormMode runs the base version, creates a blank
' stock record and calls DisplayData in add mode, then sets the attachment buttons from the "SK"
' module access. Once RefreshDisplay gets past its two record checks, it ends by turning change
' tracking on and clearing the dirty flag, whether it succeeds or fails.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.VB6Emulation

Partial Public Class frmStockItemInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "Data Display / Maintenance Methods (Required to be Overriden by Inheriting Form)"
#Region "Data Display Methods"
    ''' <summary>
    ''' Both early exits (no record, or a Value that is not a STOCK) leave without touching
    ''' TrackDataChange, the dirty flag or the status bar, so the form keeps whatever it showed
    ''' before.
    ''' </summary>
    Public Sub RefreshDisplay()

        'Purpose:   This routine displays the data in the controls on the form.

        Try

            If CurrMasterfileRecord Is Nothing Then Exit Sub

            Dim CurrStockRecord As STRSYS.STOCK = Nothing
            ' The nested Try turns a failed DirectCast into a silent exit instead of letting the
            ' outer handler show a message box.
            Try
                CurrStockRecord = DirectCast(CurrMasterfileRecord.Value, STRSYS.STOCK)
            Catch ex As Exception
                Exit Sub
            End Try

            DisplayStatus("Displaying information, please wait...")

            'Get the Curr Stock Desc Information.
            If Mode <> DATA_FORM_MODE.ADD_RECORD_MODE Then
                ' Description lines are keyed by district, warehouse and stock number. In add mode
                ' no fetch happens and CurrStockDescRecords keeps any value it already holds; it
                ' is only replaced below when it is Nothing.
                CurrStockDescRecords = MasterfileBroker.GetStockDescRecords(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCK_DESCGetParms(CurrStockRecord.DiNo, CurrStockRecord.WhNo, CurrStockRecord.SkNo))
            End If

            ' Guarantees an object for the later ToDisplayString call, whether the broker returned
            ' Nothing or add mode skipped the fetch.
            If CurrStockDescRecords Is Nothing Then
                CurrStockDescRecords = New MasterfileBroker.STOCK_DESCRecords
            End If

            'Get the Curr Stock Ext Information.
            If Mode <> DATA_FORM_MODE.ADD_RECORD_MODE Then
                ' The extension record adds the year to the key; it supplies up to 30 of the
                ' additional warehouse locations shown on page 3.
                CurrStockExtRecord = MasterfileBroker.GetStockExtRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCK_EXTGetParms(CurrStockRecord.DiNo, CurrStockRecord.WhNo, CurrStockRecord.YrNo, CurrStockRecord.SkNo))
            End If

            ' Because of this fallback, the IsNot Nothing test further down always passes.
            If CurrStockExtRecord Is Nothing Then
                CurrStockExtRecord = New MasterfileBroker.STOCK_EXTRecord
            End If
            ' Key fields go into the boxes first, so the warehouse validation just below can read
            ' txtWH. An empty warehouse or year is then defaulted from the global values; the year
            ' keeps two characters starting at index 2, so an FY of "2024" shows as "24".
            txtFY.Text = CurrStockRecord.YrNo
            txtWH.Text = CurrStockRecord.WhNo
            txtSCNo.Text = CurrStockRecord.ScNo

            ' Runs only while no warehouse parameter record is loaded; the same validation runs
            ' again unconditionally near the end of this routine.
            If CurrWHParmRecord Is Nothing Then HandleWarehouseValidation(txtWH, New System.EventArgs)

            'if the Current Warehouse is empty, then ...
            If String.IsNullOrEmpty(txtWH.Text) Then
                'Default to the Global Warehouse.
                txtWH.Text = __GlobalWarehouse.Key
            End If

            'if the Current fiscal year is empty, then ...
            If String.IsNullOrEmpty(txtFY.Text) Then
                'Default to the Global fiscal year.
                txtFY.Text = __GlobalFY.FY.Substring(2, 2)
            End If

            ' When the stock number is empty, the whole block below is skipped and the page fields
            ' keep their previous contents. The audit bar, the validations and the quantity labels
            ' after the block still run.
            txtStockNo.Text = CurrStockRecord.No

            'Only Display the Stock Information if the Stock No is specified.
            If Not String.IsNullOrEmpty(txtStockNo.Text) Then

                'Set the characteristics of the Deactivate / Activate toolbar/menu buttons to accurately reflect the status of the loaded record.
                If Trim(CurrStockRecord.Status) = "D" Then
                    ' A trimmed status of "D" turns the delete buttons into Activate buttons.
                    ' CurrIsDeactivated is set before each DoCustomEnablingDisablingOfControls
                    ' call.
                    tsbDelete.Image = _activateImg
                    tsmDelete.Image = _activateImg
                    tsmDelete.Text = "Activate"
                    tsbDelete.ToolTipText = "Activate this Stock Item [Ctrl+F8]"
                    CurrIsDeactivated = True
                    DoCustomEnablingDisablingOfControls()
                Else
                    ' Any other status, blank included, is treated as active.
                    tsbDelete.Image = _deactivateImg
                    tsmDelete.Image = _deactivateImg
                    tsmDelete.Text = "Deactivate"
                    tsbDelete.ToolTipText = "Deactivate this Stock Item [Ctrl+F8]"
                    CurrIsDeactivated = False
                    DoCustomEnablingDisablingOfControls()
                End If

                'populate the text boxes with the stock item information
                'PAGE 1 - DESCRIPTION
                txtDescription.Text = Trim(CurrStockRecord.Desc)
                txtShortDesc.Text = Trim(CurrStockRecord.DescShort)
                ' A flag that HPYesNoToBoolean cannot read counts as unchecked;
                ' LastIncludeInCatalogFlag keeps a copy of the loaded value.
                chkInclude.Checked = HPYesNoToBoolean(CurrStockRecord.CatFlag, False)
                LastIncludeInCatalogFlag = chkInclude.Checked

                txtPrimaryWHLoc_1.Text = CurrStockRecord.WlNo

                'PAGE 1 - Formulations
                txtUnitOrderDesc.Text = CurrStockRecord.UnitOrder
                txtUnitIssueDesc.Text = CurrStockRecord.UnitIssue

                ' Every quantity field uses the same count, 2 or 0 depending on __IsOBRILOR. The
                ' stock-on-shelf and on-hand labels below repeat the same rule.
                Dim NoOfDecimalPlaces As Integer = IIf(__IsOBRILOR, 2, 0)
                ' The two unit ratios are formatted to their boxes' own MaxLength; the other
                ' quantities use a fixed width of 9.
                txtRatioUOO.Text = GetFormattedNumericValue(CurrStockRecord.RatioUoo, NoOfDecimalPlaces, txtRatioUOO.MaxLength, True)
                txtToUOI.Text = GetFormattedNumericValue(CurrStockRecord.RatioUoi, NoOfDecimalPlaces, txtToUOI.MaxLength, True)
                txtMaxOnHand.Text = GetFormattedNumericValue(CurrStockRecord.MaxOnhand.ToString, NoOfDecimalPlaces, 9, True)
                txtReorderPoint.Text = GetFormattedNumericValue(CurrStockRecord.ReOrder.ToString, NoOfDecimalPlaces, 9, True)
                txtMaxBackOrdered.Text = GetFormattedNumericValue(CurrStockRecord.MaxOborder.ToString, NoOfDecimalPlaces, 9, True)
                txtIssueEditLow.Text = GetFormattedNumericValue(CurrStockRecord.LowIssue.ToString, NoOfDecimalPlaces, 9, True)
                txtIssueEditHigh.Text = GetFormattedNumericValue(CurrStockRecord.HighIssue.ToString, NoOfDecimalPlaces, 9, True)
                txtMaxBackIssued.Text = GetFormattedNumericValue(CurrStockRecord.MaxIbissue.ToString, NoOfDecimalPlaces, 9, True)
                txtMaxIssues.Text = GetFormattedNumericValue(CurrStockRecord.MaxIssue.ToString, NoOfDecimalPlaces, 9, True)
                txtBegInventory.Text = GetFormattedNumericValue(CurrStockRecord.InitInventory.ToString, NoOfDecimalPlaces, 9, True)
                ' The beginning average unit price keeps 4 decimals and the beginning value keeps
                ' 2.
                txtBegAUP.Text = FormatNumericString(CurrStockRecord.InitAup, "#0.0000")
                txtBegValue.Text = FormatNumericString(CurrStockRecord.InitValue, "#0.00")

                'PAGE 2 - COSTING
                chkAddWHSC.Checked = (CurrStockRecord.AddWhSurcharge = "N") AndAlso CBool(lblWHSetting.Tag) '(From HP) ...
                chkAddSCSC.Checked = (CurrStockRecord.AddScSurcharge = "N") AndAlso CBool(lblSCSetting.Tag) '(From HP) ...
                ' The item surcharge flag goes through the yes/no helper instead, with False when
                ' unreadable.
                chkAddSISC.Checked = HPYesNoToBoolean(CurrStockRecord.AddSkSurcharge, False)

                ' The percentage is shown only when the item surcharge is ticked, and it is
                ' editable in every mode except view.
                If chkAddSISC.Checked Then
                    txtStockSurchargePct.Text = FormatNumericString(CurrStockRecord.SurchgPer, "##0.0000")
                    txtStockSurchargePct.Editable = (Mode <> DATA_FORM_MODE.VIEW_RECORD_MODE)
                Else
                    txtStockSurchargePct.Editable = False
                    txtStockSurchargePct.Clear()
                End If
                ' In view mode the box can still be tabbed to. In add or edit mode with no item
                ' surcharge it is skipped.
                txtStockSurchargePct.TabStop = txtStockSurchargePct.Editable Or (Mode = DATA_FORM_MODE.VIEW_RECORD_MODE)

                ' Both combos are matched against the trimmed stored code through the item Tag.
                cmbCalcCUP.SelectItemByTag(Trim(CurrStockRecord.CalcCup))
                cmbSCAcct.SelectItemByTag(Trim(CurrStockRecord.ScAcct))

                ' Val gives 0 for blank or non-numeric text, so such a fee, like a zero or
                ' negative one, clears the box.
                If Val(CurrStockRecord.RestockFee) > 0 Then
                    txtRestockingFee.Text = GetFormattedNumericValue(CurrStockRecord.RestockFee, 4, 8, False)
                Else
                    txtRestockingFee.Clear()
                End If

                ' Unlike the two combos above, the fee indicator is matched untrimmed.
                cmbDollarPct.SelectItemByTag(CurrStockRecord.RestockFeeInd)

                'PAGE 1 - FORMULATIONS
                txtAUP.Text = GetFormattedNumericValue(CurrStockRecord.AvgUnitPrice, 4, 12, False)

                ' A surcharge source counts when its label Tag is True and its box is unticked.
                ' For example, Tag True with AddWhSurcharge "N" ticks chkAddWHSC, so
                ' bFromWhSurcharge is False.
                Dim bFromWhSurcharge As Boolean = CBool(lblWHSetting.Tag) AndAlso Not chkAddWHSC.Checked
                Dim bFromScSurcharge As Boolean = CBool(lblSCSetting.Tag) AndAlso Not chkAddSCSC.Checked
                Dim bFromSkSurcharge As Boolean = chkAddSISC.Checked

                ' The first argument is True only in add mode; the last four arguments are always
                ' Nothing and zeros.
                Dim vStockSurchargeParms As New MasterfileBroker.StockSurchargeGetParms(Mode = DATA_FORM_MODE.ADD_RECORD_MODE,
                                                                                        __GlobalDistrict.DistNo,
                                                                                        CurrStockRecord.WhNo,
                                                                                        CurrStockRecord.SkNo,
                                                                                        CurrStockRecord.YrNo,
                                                                                        CurrStockRecord.ScNo,
                                                                                        CurrStockRecord.AvgUnitPrice,
                                                                                        bFromWhSurcharge,
                                                                                        bFromScSurcharge,
                                                                                        bFromSkSurcharge,
                                                                                        CurrStockRecord.SurchgPer, Nothing, 0, 0, 0)

                ' The returned surcharge information is stored in CurrStockSurchargeInfo.
                CurrStockSurchargeInfo = MasterfileBroker.GetStockSurchargeInfo(_MySocketProxy, vStockSurchargeParms)

                'PAGE 2 - COSTING  
                txtCUP.Text = GetFormattedNumericValue(CurrStockRecord.ChgUnitPrice, 4, 12, False)

                'Last Order Date and Unit Price
                If Not isZeroDate(CurrStockRecord.LastOrderDate) Then
                    ' A zero date clears the picker and leaves only the trimmed Tag caption;
                    ' otherwise the label shows the caption followed by the formatted date.
                    qdtLastOrderDt.Value = CurrStockRecord.LastOrderDate
                    lblLastOrderDt.Text = lblLastOrderDt.Tag & GetDateInStandardTELTANORFomat(CurrStockRecord.LastOrderDate)
                Else
                    lblLastOrderDt.Text = Trim(CStr(lblLastOrderDt.Tag))
                    qdtLastOrderDt.ClearDate()
                End If

                txtLastOrderUP.Text = GetFormattedNumericValue(CurrStockRecord.LastOrderPrice, 4, 12, False)

                'Last Purchase Order Number and Vendor
                Dim iPoNo As Integer = 0
                ' TryParse leaves iPoNo at 0 on failure, so blank, zero or non-numeric PO numbers
                ' clear the box. For example, "001234" parses to 1234 and is shown with 0 decimals
                ' in a width of 6.
                Int32.TryParse(CurrStockRecord.LastPoNo, iPoNo) 'convert int from string if possible
                If iPoNo > 0 Then txtLastPO.Text = GetFormattedNumericValue(CurrStockRecord.LastPoNo, 0, 6, False) Else txtLastPO.Clear()
                ' The vendor has no zero test and is always formatted.
                txtLastVendor.Text = GetFormattedNumericValue(CurrStockRecord.LastVendor, 0, 6, False)

                'Last Receipt Date and Unit Price
                If Not isZeroDate(CurrStockRecord.LastRecDate) Then
                    ' This follows the same zero-date rule as the last order date.
                    qdtLastReceiptDt.Value = CurrStockRecord.LastRecDate
                    lblLastReceiptDt.Text = lblLastReceiptDt.Tag & GetDateInStandardTELTANORFomat(CurrStockRecord.LastRecDate)
                Else
                    lblLastReceiptDt.Text = Trim(CStr(lblLastReceiptDt.Tag))
                    qdtLastReceiptDt.ClearDate()
                End If

                txtLastReceiptUP.Text = GetFormattedNumericValue(CurrStockRecord.LastRecPrice, 4, 12, False)

                'PAGE 1 - STATISTICS (PRIOR FY NET ISSUES ONLY)
                If Panel5.Controls.Count > 0 Then
                    'all the controls are txtPriorFY_1, txtPriorFY_2, txtPriorFY_3, txtPriorFY_4, txtPriorFY_5
                    For x As Integer = 0 To 4
                        'get the value at the position specified by the loop constant ...
                        If CurrStockRecord.PriorFyNetIssues(x) <> BAD_PRIORFY_VALUE Then
                            ' Indexes 0 to 4 map to boxes txtPriorFY_1 to txtPriorFY_5. A value
                            ' equal to BAD_PRIORFY_VALUE blanks its box instead of showing a
                            ' number.
                            Panel5.Controls("txtPriorFY_" & (x + 1).ToString).Text = GetFormattedNumericValue(CurrStockRecord.PriorFyNetIssues(x), NoOfDecimalPlaces, 9, True)
                        Else
                            Panel5.Controls("txtPriorFY_" & (x + 1).ToString).Text = Nothing
                        End If

                    Next x
                End If

                'PAGE 1 - STATISTICS (CURRFY)
                lblInitInventory.Text = lblInitInventory.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.InitInventory, NoOfDecimalPlaces, 9, True), 9, " "c)
                ' Each current-year statistic is its Tag caption plus the value formatted to 9
                ' places wide, then forced to a fixed length of 9 with spaces as the fill.
                lblOrders.Text = lblOrders.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.Orders, NoOfDecimalPlaces, 9, True), 9, " "c)
                lblOnOrder.Text = lblOnOrder.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.OnOrder, NoOfDecimalPlaces, 9, True), 9, " "c)
                lblCancels.Text = lblCancels.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.Cancelled, NoOfDecimalPlaces, 9, True), 9, " "c)
                lblBackorders.Text = lblBackorders.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.OnBorder, NoOfDecimalPlaces, 9, True), 9, " "c)
                lblUOO.Text = lblUOO.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.ReceiptsUoo, NoOfDecimalPlaces, 9, True), 9, " "c)
                lblUOI.Text = lblUOI.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.ReceiptsUoi, NoOfDecimalPlaces, 9, True), 9, " "c)
                lblIssues.Text = lblIssues.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.Issued, NoOfDecimalPlaces, 9, True), 9, " "c)
                lblBackIssues.Text = lblBackIssues.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.IssuedBissue, NoOfDecimalPlaces, 9, True), 9, " "c)
                lblCredits.Text = lblCredits.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.Credits, NoOfDecimalPlaces, 9, True), 9, " "c)
                lblIssuesEnc.Text = lblIssuesEnc.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.EncIssues, NoOfDecimalPlaces, 9, True), 9, " "c)
                lblBackIssuesEnc.Text = lblBackIssuesEnc.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.EncBissues, NoOfDecimalPlaces, 9, True), 9, " "c)
                ' The total encumbered is computed here as the sum of encumbered issues and
                ' encumbered back issues; for example, 3 and 2 show 5.
                Dim dTotalEnc As Double = CurrStockRecord.EncIssues + CurrStockRecord.EncBissues
                lblTotalEnc.Text = lblTotalEnc.Tag & GetFixedLengthString(GetFormattedNumericValue(dTotalEnc.ToString, NoOfDecimalPlaces, 9, True), 9, " "c)
                lblAdjustments.Text = lblAdjustments.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.Adjustments, NoOfDecimalPlaces, 9, True), 9, " "c)

                'Page 3

                'Expanded Description
                txtExpandedDesc.Text = CurrStockDescRecords.ToDisplayString
                ' iAWLocCnt is both the count and the next free box. Non-blank locations are
                ' packed into txtAWL_1 upward with blanks skipped: up to 10 come from the stock
                ' record and up to 30 from the extension, filling the 40 boxes.
                Dim iAWLocCnt As Integer = 0
                For x As Integer = 0 To 9
                    Dim sAWLoc As String = CurrStockRecord.AddWlNo(x)
                    If Not String.IsNullOrEmpty(Trim(sAWLoc)) Then
                        tlpAWL.Controls("txtAWL_" & (iAWLocCnt + 1).ToString).Text = sAWLoc
                        iAWLocCnt += 1
                    End If

                Next x

                ' This test always passes, because the extension record was replaced with a new
                ' one when it was Nothing.
                If CurrStockExtRecord IsNot Nothing Then
                    Dim vStockExtRecord = CType(CurrStockExtRecord.Value, STRSYS.STOCK_EXT)
                    For x As Integer = 0 To 29
                        Dim sAWLoc As String = vStockExtRecord.AddWlNo(x)
                        If Not String.IsNullOrEmpty(Trim(sAWLoc)) Then
                            tlpAWL.Controls("txtAWL_" & (iAWLocCnt + 1).ToString).Text = sAWLoc
                            iAWLocCnt += 1
                        End If

                    Next x

                End If

                ' Boxes past the count are cleared so a previous record's entries do not remain;
                ' for example, 12 locations fill boxes 1 to 12 and clear 13 to 40.
                If iAWLocCnt < 40 Then
                    For x As Integer = iAWLocCnt To 39
                        DirectCast(tlpAWL.Controls("txtAWL_" & (x + 1).ToString), TELTANORTextBox).Clear()
                    Next x

                End If
                ' The caption in Tag is followed by the number of non-blank locations found.
                lblNoOfAddtlWHLoc.Text = CStr(lblNoOfAddtlWHLoc.Tag) & iAWLocCnt.ToString

            End If

            'Display the Date Added / Last Changed and Added By / Changed By data.
            'initialize the dates and times to their default null values
            Dim dAddedDt, dLastChgDt As Date
            ' Every string starts as Nothing, and each one used in the label text is assigned in
            ' both branches below.
            Dim sAddedDt, sLastChgDt, sClockTm, sAddedBy, sLastChgBy As String
            sAddedDt = Nothing
            sLastChgDt = Nothing
            sClockTm = Nothing
            sAddedBy = Nothing
            sLastChgBy = Nothing

            'if the currently loaded record is not a new one (ie. we are editing an existing record from the database) ...
            If Mode <> DATA_FORM_MODE.ADD_RECORD_MODE Then
                'then get the Record Added/Changed date and time and the Record Added By/Changed By information.
                sAddedBy = Trim(CurrStockRecord.OprIdAdd)
                sLastChgBy = Trim(CurrStockRecord.OprIdChg)

                ' For an existing record, a blank operator id is shown as STR_NULL_ID.
                If String.IsNullOrEmpty(sAddedBy) Then sAddedBy = STR_NULL_ID
                If String.IsNullOrEmpty(sLastChgBy) Then sLastChgBy = STR_NULL_ID

                'get the date added / chged
                dAddedDt = CurrStockRecord.DateAdded
                ' Zero dates become STR_NULL_DATE in the strings below; the unformatted dLastChgDt
                ' is kept for the view-mode test further down.
                dLastChgDt = CurrStockRecord.DateChged

                'from the dates, get a string representation of the date added / chged
                sAddedDt = CStr(IIf(isZeroDate(dAddedDt), STR_NULL_DATE, GetDateInStandardTELTANORFomat(dAddedDt)))
                sLastChgDt = CStr(IIf(isZeroDate(dLastChgDt), STR_NULL_DATE, GetDateInStandardTELTANORFomat(dLastChgDt)))

                'and look at the timestamp data to fill up the time (in a string)
                If CurrStockRecord.TimeStamp = 0 Then
                    sClockTm = STR_NULL_TIME
                Else
                    ' A zero TimeStamp shows STR_NULL_TIME; any other value is converted by
                    ' HPTimetoStrMulti in "HH:mm:ss" form.
                    sClockTm = HPTimetoStrMulti(CurrStockRecord.TimeStamp, "HH:mm:ss")
                End If
            Else
                'Else (if a new record is being added to the system)
                'then get the Record Added By/Changed By information.
                sAddedBy = Trim(CurrStockRecord.OprIdAdd)
                sLastChgBy = Trim(CurrStockRecord.OprIdChg)

                ' For a new record, blank operator ids fall back to the signed-in user name.
                If String.IsNullOrEmpty(sAddedBy) Then sAddedBy = Trim(TELTANORClass.UserName)
                If String.IsNullOrEmpty(sLastChgBy) Then sLastChgBy = Trim(TELTANORClass.UserName)

                'get the date added / chged
                dAddedDt = CurrStockRecord.DateAdded
                dLastChgDt = CurrStockRecord.DateChged

                'from the dates, get a string representation of the date added / chged
                sAddedDt = CStr(IIf(isZeroDate(dAddedDt), "??/??/????", GetDateInStandardTELTANORFomat(dAddedDt)))
                ' In add mode the change date is always the "??/??/????" placeholder, and the
                ' added date uses it too when it is zero.
                sLastChgDt = "??/??/????"

                'look at the timestamp data to fill up the time (in a string)
                If CurrStockRecord.TimeStamp = 0 Then
                    sClockTm = STR_NULL_TIME
                Else
                    sClockTm = HPTimetoStrMulti(CurrStockRecord.TimeStamp, "HH:mm:ss")
                End If


            End If

            'Display the Added / Chged (Date and Time) and By information on the two labels of the form.
            If Mode = DATA_FORM_MODE.ADD_RECORD_MODE Then
                ' There is only one clock value, and the mode decides which line carries it: the
                ' Added line in add mode, the Changed line in edit mode.
                lblAddedBy.Text = "Added by: " & sAddedBy & " on: " & sAddedDt & " at: " & sClockTm
                lblLastChangedBy.Text = "Changed by: " & sLastChgBy & " on: " & sLastChgDt
            ElseIf Mode = DATA_FORM_MODE.EDIT_RECORD_MODE Then
                lblAddedBy.Text = "Added by: " & sAddedBy & " on: " & sAddedDt
                lblLastChangedBy.Text = "Changed by: " & sLastChgBy & " on: " & sLastChgDt & " at: " & sClockTm
            Else
                ' In any other mode, a zero change date puts the time on the Added line. For
                ' example, a record that was never changed shows STR_NULL_DATE with no time on the
                ' Changed line.
                If isZeroDate(dLastChgDt) Then
                    lblAddedBy.Text = "Added by: " & sAddedBy & " on: " & sAddedDt & " at: " & sClockTm
                    lblLastChangedBy.Text = "Changed by: " & sLastChgBy & " on: " & sLastChgDt
                Else
                    lblAddedBy.Text = "Added by: " & sAddedBy & " on: " & sAddedDt
                    lblLastChangedBy.Text = "Changed by: " & sLastChgBy & " on: " & sLastChgDt & " at: " & sClockTm
                End If
            End If

            ' Both validations are called like event handlers, with the text box as sender, after
            ' the boxes hold their final values.
            HandleWarehouseValidation(txtWH, New System.EventArgs)
            HandleFYValidation(txtFY, New System.EventArgs)

            ' The open-FY label text, minus its Tag caption, is split on commas. For example,
            ' "23,24" gives two parts, so getFullYear("24") is used; any other shape leaves
            ' "0000".
            Dim sFY = lblOpenFY.Text.Substring(CStr(lblOpenFY.Tag).Length)
            Dim vaFY() As String = Nothing
            vaFY = Split(sFY, ",")
            Dim sStFY As String = CurrStockRecord.YrNo
            Dim sSccFY As String = "0000"
            If vaFY.Length = 2 AndAlso IsNumeric(Trim(vaFY(1))) Then
                sSccFY = getFullYear(Trim(vaFY(1)))
            End If


            ' The stock year comes from the record's YrNo rather than from the possibly defaulted
            ' txtFY.
            Dim vGetStockQuantityInfoParms As New MasterfileBroker.StockQuantityGetParms(__GlobalDistrict.DistNo,
                                                                CurrStockRecord.WhNo,
                                                                CurrStockRecord.SkNo, sStFY, sSccFY, False)

            ' A Nothing result leaves shelf, on-hand and value at zero.
            CurrStockQuantityInfo = MasterfileBroker.GetStockQuantityInfo(_MySocketProxy, vGetStockQuantityInfoParms)
            Dim dSoS As Double = 0.00
            Dim dSoH As Double = 0.00
            Dim dCurrVal As Double = 0.00
            If CurrStockQuantityInfo IsNot Nothing Then
                dSoS = CurrStockQuantityInfo.StockOnShelf
                dSoH = CurrStockQuantityInfo.StockOnHand
                dCurrVal = CurrStockQuantityInfo.CurrentValue
            End If
            ' This repeats the rule behind NoOfDecimalPlaces, which is declared inside the
            ' stock-number block and is out of scope here.
            Dim iDecPlace As Integer = IIf(__IsOBRILOR, 2, 0)
            lblSoS.Text = lblSoS.Tag & GetFormattedNumericValue(dSoS, iDecPlace, 9, True)
            lblSoH.Text = lblSoH.Tag & GetFormattedNumericValue(dSoH, iDecPlace, 9, True)
            ' Shelf and on-hand quantities are shown on two label pairs with identical text.
            lblSoS1.Text = lblSoS1.Tag & GetFormattedNumericValue(dSoS, iDecPlace, 9, True)
            lblSoH1.Text = lblSoH1.Tag & GetFormattedNumericValue(dSoH, iDecPlace, 9, True)
            ' A current value of zero or less clears the box instead of showing 0.00.
            If dCurrVal > 0 Then
                txtCurrVal.Text = FormatNumericString(dCurrVal, "#0.00")
            Else
                txtCurrVal.Clear()
            End If

            ' Runs after txtLastVendor was filled inside the stock-number block, or left unchanged
            ' when that block was skipped.
            HandleLastVendorValidation(txtLastVendor, New System.EventArgs)

            ' This is done last so the values written above leave the form unchanged. An exception
            ' anywhere earlier skips to the handler below, which does these steps and shows the error.
            TrackDataChange = True
            ClearDirtyFlag()
            DisplayStatus(Nothing)

        Catch ex As Exception
            TrackDataChange = True
            ClearDirtyFlag()
            DisplayStatus(Nothing)
            ' Only ex.Message is shown; fields written before the failure stay on screen.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
#End Region
#Region "Data Maintenance Methods"
#End Region
#End Region

#Region "Form Level Event Handlers"
    ''' <summary>
    ''' The base SetFormMode runs outside both Try blocks, so its exceptions reach the caller, while
    ''' failures in either block below are swallowed without a message.
    ''' </summary>
    Public Overrides Sub SetFormMode(ByVal theMode As DATA_FORM_MODE)

        MyBase.SetFormMode(theMode)

        ' In add mode, enabling runs before the blank STOCKRecord replaces the current one and
        ' DisplayData shows it; an exception here skips the rest of this block silently.
        Try
            'if the form is in Add Record Mode, then ...
            DoCustomEnablingDisablingOfControls()
            If theMode = DATA_FORM_MODE.ADD_RECORD_MODE Then
                'instantiate a new stock record (to be used to hold the user entered data. This will be checked for data completeness in the Function CheckDataCompleteness)
                CurrMasterfileRecord = New MasterfileBroker.STOCKRecord

                'Display the current record - This is needed in order to display the current date as the Date Added in the Added by / Changed by bar.
                DisplayData()
            End If

        Catch ex As Exception
        End Try

        Try
            ' The second block runs even when the first one failed. The buttons become visible in
            ' every mode, but they are enabled only with module access and outside add mode.
            _CurrAttachmentAccess = AttachmentsManager.GetAttachmentAccessForModule("SK")
            tsbAttachments.Visible = True
            tsmAttachments.Visible = True
            tsbAttachments.Enabled = _CurrAttachmentAccess.HasAccess AndAlso theMode <> DATA_FORM_MODE.ADD_RECORD_MODE
            tsmAttachments.Enabled = _CurrAttachmentAccess.HasAccess AndAlso theMode <> DATA_FORM_MODE.ADD_RECORD_MODE

        Catch ex As Exception
        End Try

    End Sub
#End Region

End Class

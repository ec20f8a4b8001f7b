' Loads the current stock masterfile record into the stock item form and fetches related data
' through MasterfileBroker over EntryPoint._MySocketProxy. The method unpacks the STOCK record
' and, outside add mode, fetches its expanded description records and extension record. It copies
' record fields into text boxes, labels, check boxes and combos, then builds the added/changed
' audit lines. Next it re-runs warehouse and fiscal-year validation and requests on-hand
' quantities and current value. Results are kept in form-level fields such as
' CurrStockDescRecords, CurrStockExtRecord, CurrStockSurchargeInfo and CurrStockQuantityInfo.
' Change tracking is re-armed and the dirty flag cleared only after every control has been set.
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.StringRoutines
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures

Partial Public Class frmStockItemInfo
    Inherits TalveVo.frmMasterfileMaintenanceFormBase

    ''' <summary>
    ''' Runs the base display first, then fills this form's own controls, so values set by the base
    ''' are overwritten wherever this routine also sets them. Any exception after the record is
    ''' unpacked ends in the Catch at the bottom.
    ''' </summary>
    Public Overrides Sub DisplayData()
        Try
            Call MyBase.DisplayData()
            ' Both early exits leave before TrackDataChange, ClearDirtyFlag and the status reset
            ' at the end, so the form stays as the base display left it.
            If CurrMasterfileRecord Is Nothing Then Exit Sub

            Dim CurrStockRecord As TELTANORSystem.Databases.STRSYS.STOCK
            Try
                ' Reading Value may throw for a record of the wrong kind; that case leaves the
                ' routine quietly instead of showing the error box.
                CurrStockRecord = CurrMasterfileRecord.Value
            Catch ex As Exception
                Exit Sub
            End Try

            DisplayStatus("Displaying information, please wait...")
            If Mode <> DATA_FORM_MODE.ADD_MODE Then
                ' In add mode nothing is fetched, so a description list left from earlier stays in
                ' place; the line below only guarantees an object exists for ToDisplayString later
                ' on.
                CurrStockDescRecords = MasterfileBroker.GetStockDescRecords(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCK_DESCGetParms(CurrStockRecord.DiNo, CurrStockRecord.WhNo, CurrStockRecord.SkNo))
            End If
            If CurrStockDescRecords Is Nothing Then CurrStockDescRecords = New MasterfileBroker.STOCK_DESCRecords

            If Mode <> DATA_FORM_MODE.ADD_MODE Then
                CurrStockExtRecord = MasterfileBroker.GetStockExtRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCK_EXTGetParms(CurrStockRecord.DiNo, CurrStockRecord.WhNo, CurrStockRecord.YrNo, CurrStockRecord.SkNo))
            End If
            ' The empty record created here gives the location loop further down a STOCK_EXT value
            ' to read.
            If CurrStockExtRecord Is Nothing Then CurrStockExtRecord = New MasterfileBroker.STOCK_EXTRecord

            txtFY.Text = CurrStockRecord.YrNo
            txtWH.Text = CurrStockRecord.WhNo
            txtSCNo.Text = CurrStockRecord.ScNo
            ' Runs after txtWH holds the record's warehouse, so the validation sees that value
            ' rather than the previous one.
            If CurrWHParmRecord Is Nothing Then Call HandleWarehouseValidation(txtWH, New System.EventArgs)
            '-- if no warehouse information is found from the stock record
            '-- then assign the initial WH and FY set on the form initialization
            If String.IsNullOrEmpty(txtWH.Text) Then
                txtWH.Text = __GlobalWarehouse.Key
            End If
            If String.IsNullOrEmpty(txtFY.Text) Then
                ' Takes two characters starting at index 2, so a four-character fiscal year yields
                ' its last two characters; a shorter value throws and is reported by the outer
                ' Catch.
                txtFY.Text = __GlobalFY.FY.Substring(2, 2)
            End If

            txtStockNo.Text = CurrStockRecord.No
            ' All detail fields are refreshed only when the record has a stock number; otherwise
            ' the controls keep whatever they showed before.
            If Not String.IsNullOrEmpty(txtStockNo.Text) Then
                ' Status "D" turns the delete button into an Activate button. CurrIsDeactivated is
                ' set before DoCustomEnablingDisablingOfControls so that call sees the new state.
                If Trim(CurrStockRecord.Status) = "D" Then
                    tsbDelete.Image = _activateImg
                    tsmDelete.Image = _activateImg
                    tsmDelete.Text = "Activate"
                    tsbDelete.ToolTipText = "Activate this Stock Item [Ctrl+F8]"

                    CurrIsDeactivated = True
                    Call DoCustomEnablingDisablingOfControls()
                Else
                    tsbDelete.Image = _deactivateImg
                    tsmDelete.Image = _deactivateImg
                    tsmDelete.Text = "Deactivate"
                    tsbDelete.ToolTipText = "Deactivate this Stock Item [Ctrl+F8]"

                    CurrIsDeactivated = False
                    Call DoCustomEnablingDisablingOfControls()
                End If

                txtDescription.Text = Trim(CurrStockRecord.Desc)
                txtShortDesc.Text = Trim(CurrStockRecord.DescShort)

                chkInclude.Checked = HPYesNoToBoolean(CurrStockRecord.CatFlag, False)
                ' Keeps the catalog flag exactly as displayed, before the user can change the
                ' check box.
                LastIncludeInCatalogFlag = chkInclude.Checked

                txtPrimaryWHLoc_1.Text = CurrStockRecord.WlNo

                txtUnitOrderDesc.Text = CurrStockRecord.UnitOrder
                txtUnitIssueDesc.Text = CurrStockRecord.UnitIssue
                ' Quantities get 2 decimals when __IsQDBI is set and 0 otherwise; quantity fields
                ' use a width of 9.
                Dim no_of_decimals As Integer = IIf(__IsQDBI, 2, 0)
                txtRatioUOO.Text = GetFormattedNumericValue(CurrStockRecord.RatioUoo, no_of_decimals, txtRatioUOO.MaxLength, True)
                txtToUOI.Text = GetFormattedNumericValue(CurrStockRecord.RatioUoi, no_of_decimals, txtToUOI.MaxLength, True)
                txtMaxOnHand.Text = GetFormattedNumericValue(CurrStockRecord.MaxOnhand.ToString, no_of_decimals, 9, True)
                txtReorderPoint.Text = GetFormattedNumericValue(CurrStockRecord.ReOrder.ToString, no_of_decimals, 9, True)
                txtMaxBackOrdered.Text = GetFormattedNumericValue(CurrStockRecord.MaxOborder.ToString, no_of_decimals, 9, True)
                txtIssueEditLow.Text = GetFormattedNumericValue(CurrStockRecord.LowIssue.ToString, no_of_decimals, 9, True)
                txtIssueEditHigh.Text = GetFormattedNumericValue(CurrStockRecord.HighIssue.ToString, no_of_decimals, 9, True)
                txtMaxBackIssued.Text = GetFormattedNumericValue(CurrStockRecord.MaxIbissue.ToString, no_of_decimals, 9, True)
                txtMaxIssues.Text = GetFormattedNumericValue(CurrStockRecord.MaxIssue.ToString, no_of_decimals, 9, True)

                txtBegInventory.Text = GetFormattedNumericValue(CurrStockRecord.InitInventory.ToString, no_of_decimals, 9, True)
                txtBegAUP.Text = FormatNumericString(CurrStockRecord.InitAup, "#0.0000")
                txtBegValue.Text = FormatNumericString(CurrStockRecord.InitValue, "#0.00")

                ' These boxes are checked only when the record holds "N" and the label Tag
                ' converts to True. A Tag that CBool cannot convert throws here.
                chkAddWHSC.Checked = CurrStockRecord.AddWhSurcharge = "N" AndAlso CBool(lblWHSetting.Tag)
                chkAddSCSC.Checked = CurrStockRecord.AddScSurcharge = "N" AndAlso CBool(lblSCSetting.Tag)
                chkAddSISC.Checked = HPYesNoToBoolean(CurrStockRecord.AddSkSurcharge, False)
                ' The percentage is shown only for an item-level surcharge. It is editable except
                ' in view/delete mode, e.g. checked in edit mode gives Editable True.
                If chkAddSISC.Checked Then
                    txtStockSurchargePct.Text = FormatNumericString(CurrStockRecord.SurchgPer, "##0.0000")
                    txtStockSurchargePct.Editable = Mode <> DATA_FORM_MODE.VIEW_DELETE_MODE
                Else
                    txtStockSurchargePct.Editable = False
                    txtStockSurchargePct.Clear()
                End If
                ' In view/delete mode the box stays a tab stop even though it is read-only; in
                ' other modes it is a tab stop only when editable.
                txtStockSurchargePct.TabStop = txtStockSurchargePct.Editable Or Mode = DATA_FORM_MODE.VIEW_DELETE_MODE

                ' Picks the combo entry whose Tag matches the trimmed code stored on the record.
                SelectItemByTag(cmbCalcCUP, Trim(CurrStockRecord.CalcCup))
                SelectItemByTag(cmbSCAcct, Trim(CurrStockRecord.ScAcct))

                ' Val returns 0 for blank or non-numeric text, so those fees clear the box just
                ' like a zero fee.
                If Val(CurrStockRecord.RestockFee) > 0 Then
                    txtRestockingFee.Text = GetFormattedNumericValue(CurrStockRecord.RestockFee, 4, 8, False)
                Else
                    txtRestockingFee.Clear()
                End If
                SelectItemByTag(cmbDollarPct, CurrStockRecord.RestockFeeInd)
                txtAUP.Text = GetFormattedNumericValue(CurrStockRecord.AvgUnitPrice, 4, 12, False)

                ' Combined with the check boxes above, the warehouse setting is used when its Tag
                ' is True and the record does not hold "N". For example, Tag True and "Y" gives
                ' True, while Tag True and "N" gives False.
                Dim use_wh_setting As Boolean = CBool(lblWHSetting.Tag) AndAlso Not chkAddWHSC.Checked
                Dim use_sc_setting As Boolean = CBool(lblSCSetting.Tag) AndAlso Not chkAddSCSC.Checked
                Dim use_si_setting As Boolean = chkAddSISC.Checked
                Dim surcharge_si_setting_parms As New MasterfileBroker.StockSurchargeGetParms(Mode = DATA_FORM_MODE.ADD_MODE, __GlobalDistrict.DistNo, CurrStockRecord.WhNo, CurrStockRecord.SkNo, CurrStockRecord.YrNo, CurrStockRecord.ScNo, CurrStockRecord.AvgUnitPrice, use_wh_setting, use_sc_setting, use_si_setting, CurrStockRecord.SurchgPer, Nothing, 0, 0, 0)
                ' The broker result is stored in CurrStockSurchargeInfo; the charge unit price
                ' shown next is read from the stock record itself.
                CurrStockSurchargeInfo = MasterfileBroker.GetStockSurchargeInfo(EntryPoint._MySocketProxy, surcharge_si_setting_parms)
                If CurrStockSurchargeInfo IsNot Nothing Then
                End If
                txtCUP.Text = GetFormattedNumericValue(CurrStockRecord.ChgUnitPrice, 4, 12, False)

                ' A zero date shows only the label's Tag text and clears the date picker;
                ' otherwise the formatted date is appended to the Tag text.
                If isZeroDate(CurrStockRecord.LastOrderDate) Then
                    lblLastOrderDt.Text = Trim(lblLastOrderDt.Tag)
                    qdtLastOrderDt.ClearDate()
                Else
                    qdtLastOrderDt.Value = CurrStockRecord.LastOrderDate
                    lblLastOrderDt.Text = lblLastOrderDt.Tag & GetDateInStandardTELTANORFomat(CurrStockRecord.LastOrderDate)
                End If
                txtLastOrderUP.Text = GetFormattedNumericValue(CurrStockRecord.LastOrderPrice, 4, 12, False)
                Dim last_po_no As Integer = 0
                ' TryParse leaves last_po_no at 0 when the text is not an integer, so non-numeric
                ' and zero PO numbers both clear the box.
                Integer.TryParse(CurrStockRecord.LastPoNo, last_po_no)
                If last_po_no > 0 Then
                    txtLastPO.Text = GetFormattedNumericValue(CurrStockRecord.LastPoNo, 0, 6, False)
                Else
                    txtLastPO.Clear()
                End If
                txtLastVendor.Text = GetFormattedNumericValue(CurrStockRecord.LastVendor, 0, 6, False)
                If isZeroDate(CurrStockRecord.LastRecDate) Then
                    lblLastReceiptDt.Text = Trim(lblLastReceiptDt.Tag)
                    qdtLastReceiptDt.ClearDate()
                Else
                    qdtLastReceiptDt.Value = CurrStockRecord.LastRecDate
                    lblLastReceiptDt.Text = lblLastReceiptDt.Tag & GetDateInStandardTELTANORFomat(CurrStockRecord.LastRecDate)
                End If
                txtLastReceiptUP.Text = GetFormattedNumericValue(CurrStockRecord.LastRecPrice, 4, 12, False)
                ' Entries 0–4 go to txtPriorFY_1 through txtPriorFY_5. BAD_PRIORFY_VALUE blanks
                ' its box, and a missing box name returns Nothing, which throws on .Text.
                If Panel5.Controls.Count > 0 Then
                    For prior_fy_cntr As Integer = 0 To 4
                        If CurrStockRecord.PriorFyNetIssues(prior_fy_cntr) <> BAD_PRIORFY_VALUE Then
                            Panel5.Controls("txtPriorFY_" & (prior_fy_cntr + 1).ToString).Text = GetFormattedNumericValue(CurrStockRecord.PriorFyNetIssues(prior_fy_cntr), no_of_decimals, 9, True)
                        Else
                            Panel5.Controls("txtPriorFY_" & (prior_fy_cntr + 1).ToString).Text = Nothing
                        End If
                    Next
                End If

                ' Each summary label is its Tag prefix plus the formatted quantity fixed to 9
                ' characters with spaces.
                lblInitInventory.Text = lblInitInventory.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.InitInventory, no_of_decimals, 9, True), 9, " "c, False)
                lblOrders.Text = lblOrders.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.Orders, no_of_decimals, 9, True), 9, " "c, False)
                lblOnOrder.Text = lblOnOrder.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.OnOrder, no_of_decimals, 9, True), 9, " "c, False)
                lblCancels.Text = lblCancels.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.Cancelled, no_of_decimals, 9, True), 9, " "c, False)
                lblBackorders.Text = lblBackorders.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.OnBorder, no_of_decimals, 9, True), 9, " "c, False)
                lblUOO.Text = lblUOO.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.ReceiptsUoo, no_of_decimals, 9, True), 9, " "c, False)
                lblUOI.Text = lblUOI.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.ReceiptsUoi, no_of_decimals, 9, True), 9, " "c, False)
                lblIssues.Text = lblIssues.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.Issued, no_of_decimals, 9, True), 9, " "c, False)
                lblBackIssues.Text = lblBackIssues.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.IssuedBissue, no_of_decimals, 9, True), 9, " "c, False)
                lblCredits.Text = lblCredits.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.Credits, no_of_decimals, 9, True), 9, " "c, False)
                lblIssuesEnc.Text = lblIssuesEnc.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.EncIssues, no_of_decimals, 9, True), 9, " "c, False)
                lblBackIssuesEnc.Text = lblBackIssuesEnc.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.EncBissues, no_of_decimals, 9, True), 9, " "c, False)
                ' The total is the sum of the two encumbered counts, e.g. 3 issues and 2 back
                ' issues give 5, formatted like the others.
                Dim total_enc_issues As Double = CurrStockRecord.EncIssues + CurrStockRecord.EncBissues
                lblTotalEnc.Text = lblTotalEnc.Tag & GetFixedLengthString(GetFormattedNumericValue(total_enc_issues.ToString, no_of_decimals, 9, True), 9, " "c, False)
                lblAdjustments.Text = lblAdjustments.Tag & GetFixedLengthString(GetFormattedNumericValue(CurrStockRecord.Adjustments, no_of_decimals, 9, True), 9, " "c, False)

                txtExpandedDesc.Text = CurrStockDescRecords.ToDisplayString

                ' loc_cntr packs the non-blank locations into consecutive boxes: first the 10
                ' slots of the stock record, then the 30 of the extension. For example, base slots
                ' 0 and 3 plus extension slot 1 fill txtAWL_1 to txtAWL_3.
                Dim loc_cntr As Integer = 0
                For loc_no_cntr As Integer = 0 To 9
                    Dim wh_loc As String = CurrStockRecord.AddWlNo(loc_no_cntr)
                    If Not String.IsNullOrEmpty(Trim(wh_loc)) Then
                        tlpAWL.Controls("txtAWL_" & (loc_cntr + 1).ToString).Text = wh_loc
                        loc_cntr += 1
                    End If
                Next
                If CurrStockExtRecord IsNot Nothing Then
                    ' At most 10 + 30 = 40 locations can be found, matching the boxes txtAWL_1 to
                    ' txtAWL_40.
                    Dim currStockExtRec As TELTANORSystem.Databases.STRSYS.STOCK_EXT = CurrStockExtRecord.Value
                    For loc_no_cntr As Integer = 0 To 29
                        Dim ext_wh_loc As String = currStockExtRec.AddWlNo(loc_no_cntr)
                        If Not String.IsNullOrEmpty(Trim(ext_wh_loc)) Then
                            tlpAWL.Controls("txtAWL_" & (loc_cntr + 1).ToString).Text = ext_wh_loc
                            loc_cntr += 1
                        End If
                    Next
                End If
                ' Clears the unused boxes after the packed ones so values from a previously
                ' displayed item do not remain; each box must be a TELTANORTextBox for the cast.
                If loc_cntr < 40 Then
                    For j As Integer = loc_cntr To 39
                        CType(tlpAWL.Controls("txtAWL_" & (j + 1).ToString), TELTANORTextBox).Clear()
                    Next
                End If
                ' The count shown is the number of non-blank locations found, not the number of
                ' slots.
                lblNoOfAddtlWHLoc.Text = CStr(lblNoOfAddtlWHLoc.Tag) & loc_cntr.ToString
            End If

            Dim added_date, changed_date As Date
            Dim added_date_str, changed_date_str, added_time_str, added_by, changed_by As String
            added_date = Nothing
            changed_date = Nothing
            added_date_str = Nothing
            changed_date_str = Nothing
            added_time_str = Nothing
            added_by = Nothing
            changed_by = Nothing
            ' Outside add mode, blank operator IDs show STR_NULL_ID and zero dates show
            ' STR_NULL_DATE.
            If Mode <> DATA_FORM_MODE.ADD_MODE Then
                added_by = Trim(CurrStockRecord.OprIdAdd)
                changed_by = Trim(CurrStockRecord.OprIdChg)
                If String.IsNullOrEmpty(added_by) Then added_by = STR_NULL_ID
                If String.IsNullOrEmpty(changed_by) Then changed_by = STR_NULL_ID
                added_date = CurrStockRecord.DateAdded
                changed_date = CurrStockRecord.DateChged
                added_date_str = IIf(isZeroDate(added_date), STR_NULL_DATE, GetDateInStandardTELTANORFomat(added_date))
                changed_date_str = IIf(isZeroDate(changed_date), STR_NULL_DATE, GetDateInStandardTELTANORFomat(changed_date))
                ' A single TimeStamp supplies the time for whichever audit line gets one; 0 shows
                ' STR_NULL_TIME.
                If CurrStockRecord.TimeStamp = 0 Then
                    added_time_str = STR_NULL_TIME
                Else
                    added_time_str = HPTimetoStrMulti(CurrStockRecord.TimeStamp, "HH:mm:ss")
                End If
            Else
                ' In add mode, blank operator IDs fall back to the signed-in user's name. The
                ' changed date is always the "??/??/????" placeholder, as is a zero added date.
                added_by = Trim(CurrStockRecord.OprIdAdd)
                changed_by = Trim(CurrStockRecord.OprIdChg)
                If String.IsNullOrEmpty(added_by) Then added_by = Trim(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName)
                If String.IsNullOrEmpty(changed_by) Then changed_by = Trim(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName)
                added_date = CurrStockRecord.DateAdded
                changed_date = CurrStockRecord.DateChged
                added_date_str = IIf(isZeroDate(added_date), "??/??/????", GetDateInStandardTELTANORFomat(added_date))
                changed_date_str = "??/??/????"
                If CurrStockRecord.TimeStamp = 0 Then
                    added_time_str = STR_NULL_TIME
                Else
                    added_time_str = HPTimetoStrMulti(CurrStockRecord.TimeStamp, "HH:mm:ss")
                End If
            End If
            ' Add mode puts the time on the added line and edit mode on the changed line. Other
            ' modes choose by whether the changed date is zero.
            If Mode = DATA_FORM_MODE.ADD_MODE Then
                lblAddedBy.Text = "Added by: " & added_by & " on: " & added_date_str & " at: " & added_time_str
                lblLastChangedBy.Text = "Changed by: " & changed_by & " on: " & changed_date_str
            ElseIf Mode = DATA_FORM_MODE.EDIT_MODE Then
                lblAddedBy.Text = "Added by: " & added_by & " on: " & added_date_str
                lblLastChangedBy.Text = "Changed by: " & changed_by & " on: " & changed_date_str & " at: " & added_time_str
            Else
                If isZeroDate(changed_date) Then
                    '-- as if it is a new/fresh record to be viewed, so display the details in the sequence: added data then changed data
                    lblAddedBy.Text = "Added by: " & added_by & " on: " & added_date_str & " at: " & added_time_str
                    lblLastChangedBy.Text = "Changed by: " & changed_by & " on: " & changed_date_str
                Else
                    lblAddedBy.Text = "Added by: " & added_by & " on: " & added_date_str
                    lblLastChangedBy.Text = "Changed by: " & changed_by & " on: " & changed_date_str & " at: " & added_time_str
                End If
            End If

            '-- update the currently opened fy based on the stock item's fiscal year
            HandleWarehouseValidation(txtWH, New System.EventArgs)
            ' Warehouse validation runs before fiscal-year validation, and the open-FY label is
            ' read only after both have run.
            HandleFYValidation(txtFY, New System.EventArgs)
            ' The label text after a prefix as long as its Tag is split on commas. Only a two-part
            ' result with a numeric second part sets stock_fy_yr, e.g. "23,24" passes
            ' GetFullYear("24"); anything else keeps "0000".
            Dim open_fy_text As String = lblOpenFY.Text.Substring(CStr(lblOpenFY.Tag).Length)
            Dim ary_open_fy() As String = Nothing
            ary_open_fy = Split(open_fy_text, ",")
            Dim stock_fy As String = CurrStockRecord.YrNo
            Dim stock_fy_yr As String = "0000"
            If ary_open_fy.Length = 2 Then
                If IsNumeric(Trim(ary_open_fy(1))) Then
                    stock_fy_yr = GetFullYear(Trim(ary_open_fy(1)))
                End If
            End If

            ' If the broker returns Nothing, the quantity labels show zero and the current value
            ' box is cleared.
            Dim quantity_info_parms As New MasterfileBroker.StockQuantityGetParms(__GlobalDistrict.DistNo, CurrStockRecord.WhNo, CurrStockRecord.SkNo, stock_fy, stock_fy_yr, False)
            CurrStockQuantityInfo = MasterfileBroker.GetStockQuantityInfo(EntryPoint._MySocketProxy, quantity_info_parms)
            Dim storage_location_onhand_qty As Double = 0, onhand_qty As Double = 0, curr_value As Double = 0
            If CurrStockQuantityInfo IsNot Nothing Then
                storage_location_onhand_qty = CurrStockQuantityInfo.StockOnShelf
                onhand_qty = CurrStockQuantityInfo.StockOnHand
                curr_value = CurrStockQuantityInfo.CurrentValue
            End If
            Dim no_of_decimals1 As Integer = IIf(__IsQDBI, 2, 0)
            lblSoS.Text = lblSoS.Tag & GetFormattedNumericValue(storage_location_onhand_qty, no_of_decimals1, 9, True)
            lblSoH.Text = lblSoH.Tag & GetFormattedNumericValue(onhand_qty, no_of_decimals1, 9, True)
            ' The same on-shelf and on-hand figures are written to a second pair of labels with
            ' their own Tag prefixes.
            lblSoS1.Text = lblSoS1.Tag & GetFormattedNumericValue(storage_location_onhand_qty, no_of_decimals1, 9, True)
            lblSoH1.Text = lblSoH1.Tag & GetFormattedNumericValue(onhand_qty, no_of_decimals1, 9, True)
            ' Only a positive current value is displayed; zero or a negative value clears the box.
            If curr_value > 0 Then
                txtCurrVal.Text = FormatNumericString(curr_value, "#0.00")
            Else
                txtCurrVal.Clear()
            End If

            ' Runs after txtLastVendor was filled above, so validation works on this item's vendor
            ' number.
            Call HandleLastVendorValidation(txtLastVendor, New System.EventArgs)

            ' Done last so the values loaded above become the unchanged baseline once tracking is
            ' on again.
            TrackDataChange = True
            ClearDirtyFlag()
            DisplayStatus(vbNullString)
        Catch ex As Exception
            ' The error path re-arms tracking, clears the dirty flag and the status message before
            ' reporting, so a failed load does not leave the form marked modified or busy.
            TrackDataChange = True
            ClearDirtyFlag()
            DisplayStatus(vbNullString)
            System.Windows.Forms.MessageBox.Show(ex.Message, "Stock Item Information", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
End Class

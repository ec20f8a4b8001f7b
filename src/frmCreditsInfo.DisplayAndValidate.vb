' Part of the credit-entry form. It lets the user credit quantity back against one line item of an
' issue. DisplayData fills the issue header and item fields from CurrMFRecord and runs warehouse
' validation. It then resets the credit group and calls UpdateTotalCreditsAndAmtAvailableToCredit,
' which chains into UpdateTotalRestockingFees so the summary labels come from MasterfileBroker
' server calls. UpdateCurrWHParameter caches the warehouse parameter record for the typed
' warehouse and FY. ValidateData, in add mode, checks the shared state (issue, item, warehouse,
' parameters, FY, FY control) in a fixed order before save.
#Region "Imports"

Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal

#End Region

Partial Public Class frmCreditsInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "Numeric Format"

    ''' <summary>
    ''' Normalizes the editable numeric text boxes. Blank or whitespace-only text is cleared;
    ''' anything else is reformatted through GetFormattedNumericValue using that box's own
    ''' MoneyPrecision and MaxLength. Non-editable boxes are left untouched. An exception anywhere
    ''' stops the remaining boxes from being formatted, with no message.
    ''' </summary>
    Private Sub FormatNumericFields(ByVal issueItemfieldsOnly As Boolean)

        Try
            With txtStockNo
                If .Editable Then
                    If String.IsNullOrEmpty(Trim(.Text)) Then
                        .Clear()
                    Else
                        .Text = GetFormattedNumericValue(.Text, .MoneyPrecision, .MaxLength, False)
                    End If
                End If
            End With
            With txtCredit
                If .Editable Then
                    If String.IsNullOrEmpty(Trim(.Text)) Then
                        .Clear()
                    Else
                        ' Credit is the only box formatted with True as the last argument; every
                        ' other box here passes False.
                        .Text = GetFormattedNumericValue(.Text, .MoneyPrecision, .MaxLength, True)
                    End If
                End If
            End With

            ' With issueItemfieldsOnly True, only stock number and credit are formatted; FY,
            ' warehouse and issue number keep their text.
            If issueItemfieldsOnly Then Exit Sub

            With txtFY
                If .Editable Then
                    If String.IsNullOrEmpty(Trim(.Text)) Then
                        .Clear()
                    Else
                        .Text = GetFormattedNumericValue(.Text, .MoneyPrecision, .MaxLength, False)
                    End If
                End If
            End With
            With txtWH
                If .Editable Then
                    If String.IsNullOrEmpty(Trim(.Text)) Then
                        .Clear()
                    Else
                        .Text = GetFormattedNumericValue(.Text, .MoneyPrecision, .MaxLength, False)
                    End If
                End If
            End With
            With txtIssueNo
                If .Editable Then
                    If String.IsNullOrEmpty(Trim(.Text)) Then
                        .Clear()
                    Else
                        .Text = GetFormattedNumericValue(.Text, .MoneyPrecision, .MaxLength, False)
                    End If
                End If
            End With

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Update Credits/Amt Available To Credit Label"

    ''' <summary>
    ''' Starts from the item's IssueCredits. If the credit text parses to a number above zero, the
    ''' server is asked for an adjusted quantity with code "A" and its EndingQty replaces the total.
    ''' If the text is empty or unparseable, TryParse leaves 0, so no server call is made and the
    ''' raw IssueCredits is shown. A Nothing reply also keeps the raw value.
    ''' </summary>
    Private Sub UpdateTotalCreditsAndAmtAvailableToCredit(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If CurrIssueItemRecord Is Nothing Then Exit Sub
            Dim totalIssueCredits As Double = CurrIssueItemRecord.IssueCredits
            Dim creditedAmount As Double = 0
            Double.TryParse(txtCredit.Text, creditedAmount)
            Dim adjustedQty As MasterfileBroker.AdjustedQuantityInfo

            If creditedAmount > 0 Then
                Dim adjQtyGetParms As New MasterfileBroker.AdjustedQuantityGetParms(totalIssueCredits,
                                                                                        creditedAmount,
                                                                                        "A")
                adjustedQty = MasterfileBroker.GetAdjustedQuantityInfo(EntryPoint._MySocketProxy, adjQtyGetParms)
                If adjustedQty IsNot Nothing Then
                    totalIssueCredits = adjustedQty.EndingQty
                End If
            End If

            Dim precision As Integer
            ' Quantities show 2 decimals when the server data type is "QDBI" and 0 otherwise.
            precision = CInt(IIf(EntryPoint._MySocketProxy.ServerDataType = "QDBI", 2, 0))
            ' Each summary label's Tag holds its caption, so the text is caption plus number;
            ' ClearCreditInformation resets the text to just the Tag.
            lblTotalCredits.Text = lblTotalCredits.Tag & GetFormattedNumericValue(totalIssueCredits, precision, 12, True)

            ' Available-to-credit comes straight from the item record and is not adjusted by the
            ' typed credit.
            Dim qtyAvailToCredit As Double = CurrIssueItemRecord.QtyAvailableForCredit
            lblAvailableToCredit.Text = lblAvailableToCredit.Tag & GetFormattedNumericValue(qtyAvailToCredit, precision, 12, True)

            ' Chaining here means one event refreshes total credits, available quantity and the
            ' restocking fee together.
            UpdateTotalRestockingFees(sender, e)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The fee is fetched only while chkChargeRestocking is checked; otherwise the label shows 0.
    ''' The item's key fields plus the typed credit are sent. A Nothing reply also leaves 0. The fee
    ''' always uses 2 decimals, unlike the quantity labels.
    ''' </summary>
    Private Sub UpdateTotalRestockingFees(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If CurrIssueItemRecord Is Nothing Then Exit Sub
            Dim creditedAmount As Double = 0
            Dim totalCreditFee As Double = 0
            Double.TryParse(txtCredit.Text, creditedAmount)
            If chkChargeRestocking.Checked Then
                With CurrIssueItemRecord
                    Dim getParms As New MasterfileBroker.CreditRestockingFeeGetParms(.DiNo, .WhNo, .YrNo, .IssueNo, .LineNo, .SkNo, .SiteNo, creditedAmount)
                    Dim currTotalCreditFees As MasterfileBroker.CreditRestockingFeeInfo = MasterfileBroker.GetCreditRestockingFeeInfo(EntryPoint._MySocketProxy, getParms)
                    If currTotalCreditFees IsNot Nothing Then
                        totalCreditFee = currTotalCreditFees.TotalRestockingFee
                    End If
                End With
            End If

            lblTotalFee.Text = lblTotalFee.Tag & GetFormattedNumericValue(totalCreditFee, 2, 12, True)

        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Warehouse Parameter Information"

    ''' <summary>
    ''' Keeps CurrWHParmRecord in step with the warehouse and FY. The record becomes Nothing when
    ''' either one is missing or inaccessible, which later makes ValidateData refuse to save. If the
    ''' cached record already matches, no server call is made.
    ''' </summary>
    Private Sub UpdateCurrWHParameter(sender As Object, _
                       e As System.EventArgs)
        Try
            If CurrWH Is Nothing Then
                CurrWHParmRecord = Nothing
                Exit Sub
            End If

            If Not CurrWH.IsAccessible Then
                CurrWHParmRecord = Nothing
                Exit Sub
            End If

            If CurrFY Is Nothing Then
                CurrWHParmRecord = Nothing
                Exit Sub
            End If

            If Not CurrFY.IsAccessible Then
                CurrWHParmRecord = Nothing
                Exit Sub
            End If

            Dim dist As String = __GlobalDistrict.DistNo
            Dim fy As String = txtFY.Text
            Dim whNo As String = txtWH.Text

            ' The cache test compares WhNo and YrNo with the raw text box contents, so any textual
            ' difference triggers a fresh fetch.
            If CurrWHParmRecord IsNot Nothing Then
                With CurrWHParmRecord
                    If .WhNo = whNo AndAlso _
                        .YrNo = fy Then Exit Sub
                End With
            End If

            _currWHParmRecord = Nothing
            ' The lookup key is the global district plus the typed warehouse and FY.
            Dim parmGetParms As New MasterfileBroker.MasterfileGetParms.STORES_SYSTEMGetParms(dist, whNo, fy)
            CurrWHParmRecord = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                                                                parmGetParms)

        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Misc Functions"

    ''' <summary>
    ''' Resets the credit group box by walking only GroupBox3's direct children. Controls are
    ''' matched by exact type, so subclasses of these control types are not touched. TabStop follows
    ''' Editable on each control, so locked controls drop out of the tab order. The three summary
    ''' labels go back to their Tag captions.
    ''' </summary>
    Private Sub ClearCreditInformation(ByVal sender As Object,
                                       ByVal e As System.EventArgs,
                                       ByVal enableDisable As Boolean)
        Try

            For Each ctrl As Control In GroupBox3.Controls
                If ctrl.GetType Is GetType(TELTANORTextBox) Then
                    With DirectCast(ctrl, TELTANORTextBox)
                        .Clear()
                        .Editable = enableDisable
                        .TabStop = .Editable
                    End With
                ElseIf ctrl.GetType Is GetType(TELTANORDateTimePicker) Then
                    With DirectCast(ctrl, TELTANORDateTimePicker)
                        ' The value goes to today, is optionally cleared, then ends on the server
                        ' software date for the user's year. The date stays locked unless the
                        ' group is enabled and security allows input dates.
                        .Value = DateTime.Today
                        If Not enableDisable Then .ClearDate()
                        .Value = GlobalServerCalls.GetSoftwareDate(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear).SoftwareDate
                        .Editable = enableDisable AndAlso _
                                    UserSecurityManager.USERSEC_CRUPDT.AllowInputDate
                        .TabStop = .Editable
                    End With
                ElseIf ctrl.GetType Is GetType(TELTANORCheckBox) Then
                    Dim chk As TELTANORCheckBox = DirectCast(ctrl, TELTANORCheckBox)
                    With chk
                        .Editable = enableDisable
                        .TabStop = .Editable
                        ' On enable, only the surcharge and restocking boxes take security
                        ' defaults; other check boxes keep their state. On disable, every check
                        ' box is unchecked.
                        If enableDisable Then
                            If chk Is chkCreditSC Then
                                .Checked = UserSecurityManager.USERSEC_CRUPDT.Surcharge
                            ElseIf chk Is chkChargeRestocking Then
                                .Checked = UserSecurityManager.USERSEC_CRUPDT.RestockingFee
                            End If
                        Else
                            .Checked = False
                        End If
                    End With
                End If
            Next

            lblTotalCredits.Text = lblTotalCredits.Tag
            lblTotalFee.Text = lblTotalFee.Tag
            lblAvailableToCredit.Text = lblAvailableToCredit.Tag

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds attachment context from the global district and the current record's FY and issue
    ''' number. With no current record, an empty launch info is returned. On Error Resume Next skips
    ''' any failing assignment and still returns the object.
    ''' </summary>
    Protected Overrides Function GetAttachmentLaunchInfo() As AttachmentsManager.AttachmentLaunchInfo
        On Error Resume Next
        Dim launchInfo As New AttachmentsManager.AttachmentLaunchInfo
        If CurrMFRecord IsNot Nothing Then
            With CurrMFRecord
                launchInfo.Dist = __GlobalDistrict.DistNo
                launchInfo.FY = .FY
                launchInfo.Code = .IssueNo
            End With
        End If
        Return launchInfo
    End Function

    ''' <summary>
    ''' The base startup runs first, then this form's toolbar and menu items are shown or hidden.
    ''' The grid's save location, date picker style and cleared dates, description dictionaries and
    ''' saved column order are set up afterwards.
    ''' </summary>
    Protected Overrides Sub PeformStartupChores()

        MyBase.PeformStartupChores()

        Try

            tss1.Visible = True
            tsmInspectStock.Visible = True
            tsmTrackStock.Visible = True
            tss2.Visible = True
            tsbInspectStock.Visible = True
            tsbTrackStock.Visible = True
            tsbInspectStock.Enabled = True
            tsbTrackStock.Enabled = True
            tsmIssueItems.Visible = False
            tsbRestoreDefaultColumnOrder.Visible = True
            tsmRestoreDefaultColumnOrder.Visible = True
            tsbGridOutput.Visible = True
            tsmGridOutput.Visible = True

            _maskedTB = qdtCreditDate.MaskedTB
            ' Column 16 is addressed by position; it takes the district account title and never
            ' wraps. Reordering grid columns changes which column gets this title.
            grdSearchResults.Columns(16).HeaderText = Trim(__GlobalDistrict.Value.AcctTitle)
            grdSearchResults.Columns(16).HeaderCell.Style.WrapMode = DataGridViewTriState.[False]
            grdSearchResults.Columns(16).DefaultCellStyle.WrapMode = DataGridViewTriState.[False]
            SetUpAccountClass(acctDummy, __GlobalDistrict.Value)
            grdSearchResults.FileSaveLocation = TELTANORPathDataQCCUser & "\temp\"
            ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.MonthYear)
            ClearDatesOnForm(Me)
            InitDescriptionDictionaries()
            LoadGridDisplayOrder()

        Catch ex As Exception
        End Try

    End Sub

    Protected Overrides Sub GridOutput(sender As Object, e As System.EventArgs)
        Try
            grdSearchResults.OutputGrid()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets DisplayIndex back to each column's own index from column 7 onward. For example, a
    ''' column at index 10 dragged to position 8 returns to 10. Columns 0 to 6 are left where they
    ''' are.
    ''' </summary>
    Protected Overrides Sub RestoreDefaultColumnOrder(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            With grdSearchResults

                For i As Integer = 7 To .ColumnCount - 1
                    .Columns(i).DisplayIndex = i
                Next

            End With
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "IMasterfileForm"

    ''' <summary>
    ''' After the base clear, blank warehouse and FY are refilled from the globals. The FY default
    ''' is the two characters at positions 2 and 3 of the global FY string; a string shorter than
    ''' four characters throws and ends the method inside the Try.
    ''' </summary>
    Public Overrides Sub ClearForm()
        MyBase.ClearForm()

        Try

            If String.IsNullOrEmpty(txtWH.Text) Then txtWH.Text = __GlobalWarehouse.Key
            If String.IsNullOrEmpty(txtFY.Text) Then txtFY.Text = __GlobalFY.FY.Substring(2, 2)

            ' The issue number is cleared only in add mode, so other modes keep the loaded issue.
            If Mode = DATA_FORM_MODE.ADD_MODE Then txtIssueNo.Clear()

            qdtCreditDate.ClearDate()
            ' The date passes through tomorrow before settling on today, so the final assignment
            ' is a real change of value.
            qdtCreditDate.Value = GetTomorrow()
            qdtCreditDate.Value = DateTime.Today

            txtStockNo.Clear()
            txtCredit.Clear()
            CurrRunningTotal = 0
            ' Focus goes to the issue number when no record is loaded, otherwise to the credit
            ' quantity.
            If CurrMFRecord Is Nothing Then
                txtIssueNo.Focus()
            Else
                txtCredit.Focus()
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The surcharge and restocking defaults are applied before the record check, so they take
    ''' effect even when nothing is loaded. If the record's Value is not a CREDIT, the cast fails
    ''' and the method exits before the form is disabled.
    ''' </summary>
    Public Overrides Sub DisplayData()
        MyBase.DisplayData()
        acctDummy.AllowLookUp = False
        chkCreditSC.Checked = UserSecurityManager.USERSEC_CRUPDT.Surcharge
        chkChargeRestocking.Checked = UserSecurityManager.USERSEC_CRUPDT.RestockingFee
        If CurrMasterfileRecord Is Nothing Then Exit Sub
        If Not CurrMFRecord Is Nothing Then
            If Not CurrMFRecord.TheIssueItemRecord Is Nothing Then
                CurrIssueItemRecord = CurrMFRecord.TheIssueItemRecord
            End If
        End If
        Dim credit As STRSYS.CREDIT
        Try
            credit = DirectCast(CurrMasterfileRecord.Value, STRSYS.CREDIT)
        Catch ex As Exception
            Exit Sub
        End Try
        DisplayStatus("Initializing...please wait")
        Me.Enabled = False
        If Not CurrMFRecord.TheIssueRecord Is Nothing Then
            txtWH.Text = CurrMFRecord.TheIssueRecord.WhNo
            txtFY.Text = CurrMFRecord.TheIssueRecord.YrNo
            txtIssueNo.Text = CurrMFRecord.TheIssueRecord.IssueNo
            lblGLMode.Text = lblGLMode.Tag & GetGLModeDescription(Trim(CurrMFRecord.TheIssueRecord.GLMode))
            Dim acctCtrl As String = Nothing
            Try
                ' Only the first character of AcctControl is used. An empty or Nothing value
                ' throws here and leaves acctCtrl as Nothing for the description lookup.
                acctCtrl = CurrMFRecord.TheIssueRecord.AcctControl.Substring(0, 1)
            Catch ex As Exception

            End Try
            lblAcctCtrl.Text = lblAcctCtrl.Tag & GetAcctCtrlDescription(acctCtrl)
        End If

        If String.IsNullOrEmpty(txtWH.Text) Then txtWH.Text = __GlobalWarehouse.Key
        If String.IsNullOrEmpty(txtFY.Text) Then txtFY.Text = __GlobalFY.FY.Substring(2, 2)

        With qdtCreditDate
            .Value = GetTomorrow()
            .Value = DateTime.Today
            ' The credit's own DateStamp replaces today unless it is a zero date.
            If Not isZeroDate(credit.DateStamp) Then .Value = credit.DateStamp
        End With

        ' The line number is captured before HandleWarehouseValidation. If CurrIssueItemRecord is
        ' Nothing afterwards, the item can be found again by line number from CurrIssueRecord.
        Dim issueItemLineNo As String = Nothing
        If Not CurrIssueItemRecord Is Nothing Then
            issueItemLineNo = CurrIssueItemRecord.LineNo
            txtLineNo.Text = CurrIssueItemRecord.LineNo
            txtStockNo.Text = CurrIssueItemRecord.SkNo
            GroupBox3.Text = GroupBox3.Tag & " for Line No: " & CurrIssueItemRecord.LineNo & " Sk No: " & CurrIssueItemRecord.SkNo
        End If
        HandleWarehouseValidation(Me, EventArgs.Empty)
        If Not String.IsNullOrEmpty(issueItemLineNo) AndAlso
            CurrIssueItemRecord Is Nothing Then
            CurrIssueItemRecord = CurrIssueRecord.GetIssueItemRecordByLineNo(issueItemLineNo)
        End If

        If Not CurrIssueItemRecord Is Nothing Then
            txtLineNo.Text = CurrIssueItemRecord.LineNo
            txtStockNo.Text = CurrIssueItemRecord.SkNo
            SelectIssueItemOnGrid(CurrIssueItemRecord)
            GroupBox3.Text = GroupBox3.Tag & " for Line No: " & CurrIssueItemRecord.LineNo & " Sk No: " & CurrIssueItemRecord.SkNo
            ' Enables and empties the credit group before computing totals. The credit text is
            ' therefore blank and the total shows the item's unadjusted IssueCredits.
            ClearCreditInformation(Me, EventArgs.Empty, True)
            UpdateTotalCreditsAndAmtAvailableToCredit(Me, EventArgs.Empty)
        End If

        ' Focus lands on the first missing piece: issue, then line, then credit quantity.
        If CurrIssueRecord Is Nothing Then
            txtIssueNo.Focus()
        ElseIf CurrIssueItemRecord Is Nothing Then
            txtLineNo.Focus()
        Else
            txtCredit.Focus()
        End If

        Me.Enabled = True
        TrackDataChange = True
        DisplayStatus(Nothing)

        ' Static keeps this flag per form instance across calls. The back-issue notice can appear
        ' only on the first DisplayData, and only in add mode with AutoPostBackIssues. Otherwise
        ' an empty status is shown.
        Static first As Boolean = True
        Dim statusMsg As String = String.Empty
        If first Then
            If Mode = DATA_FORM_MODE.ADD_MODE AndAlso _
                UserSecurityManager.USERSEC_CRUPDT.AutoPostBackIssues Then
                statusMsg = "Back Issue resolution active. Any pending back issues for a stock item will be resolved if quantities permit."
            End If
            DisplayStatus(statusMsg)
            first = False
        End If
    End Sub

    Public Overrides Sub SetFormMode(ByVal theMode As DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)
        Try
            tsbInspect.Enabled = False
            ' Warehouse and FY can be typed only in add mode. The credit date is editable in any
            ' mode except inquire, and only when security allows input dates.
            txtFY.Editable = (theMode = DATA_FORM_MODE.ADD_MODE)
            txtWH.Editable = (theMode = DATA_FORM_MODE.ADD_MODE)
            qdtCreditDate.Editable = (theMode <> DATA_FORM_MODE.INQUIRE_MODE AndAlso UserSecurityManager.USERSEC_CRUPDT.AllowInputDate)
        Catch ex As Exception
        End Try

        ' A separate Try block lets the attachment setup run even if the control setup above
        ' throws. Attachments are always visible but enabled only with module "CR" access and
        ' outside add mode.
        Try
            _CurrAttachmentAccess = AttachmentsManager.GetAttachmentAccessForModule("CR")
            tsbAttachments.Visible = True
            tsmAttachments.Visible = True
            tsbAttachments.Enabled = _CurrAttachmentAccess.HasAccess AndAlso (theMode <> DATA_FORM_MODE.ADD_MODE)
            tsmAttachments.Enabled = _CurrAttachmentAccess.HasAccess AndAlso (theMode <> DATA_FORM_MODE.ADD_MODE)
        Catch ex As Exception
        End Try

    End Sub

    Protected Overrides Sub BringFocusToControlAccordingToMode()
        Try
            If Mode = DATA_FORM_MODE.ADD_MODE Then
                If String.IsNullOrEmpty(txtWH.Text) Then txtWH.Text = __GlobalWarehouse.Key
                If String.IsNullOrEmpty(txtFY.Text) Then txtFY.Text = __GlobalFY.FY.Substring(2, 2)
                ' In add mode with the issue number locked, focus goes to the credit date and the
                ' method ends there.
                If Not txtIssueNo.Editable Then qdtCreditDate.Focus() : Exit Sub
                txtIssueNo.Focus()
            Else
                qdtCreditDate.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks run only in add mode; other modes always return True. At the first failure a status
    ''' message is shown, the relevant control is focused, and False is returned, so the order of
    ''' checks decides which problem the user sees.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        If Mode = DATA_FORM_MODE.ADD_MODE Then
            If grdSearchResults.RowCount < 1 Then
                DisplayStatus("No issue items!")
                txtStockNo.Focus()
                Return False
            End If

            If CurrIssueRecord Is Nothing Then
                DisplayStatus("No issue record selected")
                txtIssueNo.Focus()
                Return False
            End If

            If CurrIssueItemRecord Is Nothing Then
                DisplayStatus("No issue item record selected")
                txtLineNo.Focus()
                Return False
            End If

            If CurrWH Is Nothing Then
                DisplayStatus("Warehouse not defined")
                txtWH.Focus()
                Return False
            End If

            If Not CurrWH.IsAccessible Then
                DisplayStatus("You do not have access to this warehouse")
                txtWH.Focus()
                Return False
            End If

            If CurrWHParmRecord Is Nothing Then
                DisplayStatus("Could not resolve warehouse parameters information. Can't continue.")
                txtWH.Focus()
                Return False
            End If

            If CurrFY Is Nothing Then
                DisplayStatus("Please specify the FY")
                txtFY.Focus()
                Return False
            End If

            If Not CurrFY.IsAccessible Then
                DisplayStatus("You do not have access to this FY")
                txtFY.Focus()
                Return False
            End If

            If CurrFYControlRecord Is Nothing Then
                DisplayStatus("Could not resolve FY control information. Can't continue.")
                txtFY.Focus()
                Return False
            End If

            If Not CurrFYControlRecord.IsOpen Then
                DisplayStatus("Warehouse is closed for this FY. Can't continue.")
                txtFY.Focus()
                Return False
            End If

            ' ValidateCreditQty runs before the text is parsed, so the parse sees whatever that
            ' method leaves in the box.
            ValidateCreditQty(txtCredit, EventArgs.Empty)

            Dim creditedQty As Double = 0
            Double.TryParse(txtCredit.Text, creditedQty)

            ' The credit must be above zero and no more than NetQtyIssued. With 10 issued, "12" is
            ' rejected, "10" passes, and "abc" parses to 0 and is rejected as missing.
            If creditedQty <= 0 Then
                DisplayStatus("Please specify the credit quantity")
                txtCredit.Focus()
                Return False
            End If

            If creditedQty > CurrIssueItemRecord.NetQtyIssued Then
                DisplayStatus("Credited quantity can't exceed the total quantity issued")
                txtCredit.Focus()
                Return False
            End If

            ' The credit date is checked last, only after every record and quantity check has
            ' passed.
            If Not ValidateCreditDate(Me, EventArgs.Empty, True, True) Then
                Return False
            End If

        End If

        Return True
    End Function

#End Region

End Class

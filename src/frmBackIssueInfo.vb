' Shows one back-issue line, lets the user enter a quantity and date, and posts that amount to the
' server either as a back-issue resolution or as a cancellation of outstanding back issues.
' DisplayData fills read-only labels from the current BACK_ISSUERecord and the issue header, issue
' item, site and stock records attached to it. ValidateData later parses some of those labels
' (remaining back issues, stock on hand, back-issue cost) as numbers, so DisplayData must run
' before a save. SaveData validates, builds an IssueBackPostingRequestParms and calls
' CancelOutstandingBI or PostIssueBack according to IsCancelMode. DoNavigation moves through the
' search grid, loads each row's related records once and caches them on that row's record, then
' redisplays.
Imports MasterfileBroker
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls

Public Class frmBackIssueInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region " Constants "
    ''' <summary>
    ''' Passed with PROGRAM_NAME and an error code into the BudgetCheckRequestBuffer that
    ''' ValidateData builds for the balance and budget checks.
    ''' </summary>
    Public Const BUDGET_TYPE_FLAG As String = "W" '05/27/2008
    Public Const PROGRAM_NAME As String = "ISUPDT" '05/27/2008
    Private Const STR_AUTO As String = "*AUTO*"
#End Region

#Region " Class level private variables "
    'Parm records
    Private _currOneAccountPerIssue As Boolean = False
    Private _currOdometersProgoptions As ODOMETERS_PROG_OPTIONSRecords = Nothing
    Private _currWHParmRecord As STORES_SYSTEMRecord = Nothing
    Private _currWHSiteParmRecord As WHOUSE_SITERecord = Nothing
    Private _currStockSiteParmRecord As STOCK_SITERecord = Nothing
    ''' <summary>
    ''' Filled by ValidateData through CurrFYControlRecord on each validation where the fiscal-year
    ''' override is off, then used to test the transaction date range.
    ''' </summary>
    Private _currFYControlRecord As FY_CONTROLRecord = Nothing

    'Needed to build issue record
    Private _currSite As SITERecord = Nothing
    Private _currWH As WAREHOUSERecord = Nothing 'Class level not needed really
    ''' <summary>
    ''' Set from UserDiNo when the form is created and exposed read-only through CurrDist.
    ''' </summary>
    Private _currDist As String = UserDiNo 'Only one district per user
    ''' <summary>
    ''' Built from UserYear when the form is created; CurrFY can replace it later.
    ''' </summary>
    Private _currFY As FiscalYear = New FiscalYear(UserYear)
    Private _currStockItem As STOCKRecord = Nothing 'Class level not needed really
    Private _currVendorRecord As VENDORRecord = Nothing 'Class level not needed really

    Private _currIssueRecord As ISSUERecord = Nothing 'Class level not needed really
    ''' <summary>
    ''' Read from USERSEC_ISUPDT once, when the instance is created, and exposed read-only through
    ''' AutoNumberingOn.
    ''' </summary>
    Private _autoNumberingOn As Boolean = USERSEC_ISUPDT.AutoNumbering
    Private _currAcctControl As String = Nothing ' 05/19/2012
    Private _currGLMode As String = Nothing ' 05/19/2012
    Private _currLevel1Flag As String = Nothing
    Private _currLevel2Flag As String = Nothing
    Private _currLevel3Flag As String = Nothing
    ''' <summary>
    ''' Held only for callers through CurrRunningTotal; nothing in this form changes it.
    ''' </summary>
    Private _currRunningTotal As Double = 0.0

    ''' <summary>
    ''' These three maps are filled by InitDescriptionDictionaries during startup and read by the
    ''' Get...Description helpers when DisplayData turns stored codes into captions.
    ''' </summary>
    Dim _glModeDictionary As New Dictionary(Of String, String)
    Dim _statusDictionary As New Dictionary(Of String, String)
    Dim _acctCtrlDictionary As New Dictionary(Of String, String)
    ''' <summary>
    ''' Declared WithEvents so qdtIssueDt_Validated is attached once PeformStartupChores assigns the
    ''' date picker's inner MaskedTB to it.
    ''' </summary>
    Private WithEvents _maskedTB As MaskedTextBox = Nothing
    ''' <summary>
    ''' Set up with the district's account layout at startup and used only to format the issue
    ''' item's account class for display.
    ''' </summary>
    Private _acctDummy As New TELTANORSystem.GUI.Controls.TELTANORAccountClass

    ''' <summary>
    ''' Backing field for IsCancelMode, which chooses between cancellation and issue-back in the
    ''' labels, in validation and in SaveData.
    ''' </summary>
    Private _isCancelMode As Boolean

#End Region

#Region " Constructor "
    ''' <summary>
    ''' The base constructor stores the caller, record and mode before the controls are created.
    ''' Then the quantity box is configured, the attachment type is set, and the startup chores run
    ''' last because they touch controls that InitializeComponent creates.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.New(callingForm, mfr, mode)
        InitializeComponent()

        '11/17/2008
        If __GlobalDistrict Is Nothing Then
            ' A missing global district object stops the form here, because startup formats the
            ' account class from it.
            MsgBox("Could not obtain GLDSYS.DISTRICT object.", MsgBoxStyle.Critical)
            CloseForm()
        End If

        '12/12/2011
        Try
            ' When __IsQDBI is set, the box accepts a decimal quantity with 2 places; otherwise it
            ' uses the money spec with precision 0. Any error while setting these is ignored.
            If __IsQDBI Then
                With txtIssueBack
                    .ContentSpec = TELTANORTextSpec.DecimalQuantity9
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With
            Else
                With txtIssueBack
                    .ContentSpec = TELTANORTextSpec.DecimalMoney9
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
            End If
        Catch ex As Exception

        End Try


        ' Set before the startup chores so that the base form's attachment handling works with
        ' back-order resolution attachments.
        _CurrAttachmentDocType = TELTANORSystem.WCFServices.Wrappers.MarshallerObjects.AttachmentDocType.BackOrderResolveAttachments

        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Opens the form in ViewMode when no mode is given.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase)
        Me.New(callingForm, mfr, TELTANOREnumerations.DATA_FORM_MODE.ViewMode)
    End Sub

    ''' <summary>
    ''' Opens in ViewMode with no calling form.
    ''' </summary>
    Public Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, TELTANOREnumerations.DATA_FORM_MODE.ViewMode)
    End Sub
#End Region

#Region " Private methods "

    ''' <summary>
    ''' Both the numeric codes ("1", "2") and the letter codes ("E", "X") map to the same captions,
    ''' so either stored form displays alike. Called once during startup; a second call would throw
    ''' on the duplicate keys in Dictionary.Add.
    ''' </summary>
    Private Sub InitDescriptionDictionaries()
        With _glModeDictionary
            .Add("1", "E (Encumber on entry/Expense when picked)")
            .Add("2", "X (Expense immediately on entry)")
            .Add("E", "E (Encumber on entry/Expense when picked)")
            .Add("X", "X (Expense immediately on entry)")
        End With

        With _statusDictionary
            .Add("E", "Encumbered")
            .Add("X", "Expensed")
            .Add("1", "Encumbered")
            .Add("2", "Expensed")
        End With

        With _acctCtrlDictionary
            .Add("1", "1 (Collapse by acct)")
            .Add("2", "2 (1 acct per issue)")
            .Add("3", "3 (1 acct per item)")
        End With
    End Sub

    ''' <summary>
    ''' Returns Nothing for a null or unknown code, so in DisplayData the label then shows only its
    ''' Tag prefix.
    ''' </summary>
    Private Function GetGLModeDescription(ByVal glmode As String) As String
        If glmode Is Nothing Then Return Nothing
        If _glModeDictionary.ContainsKey(glmode) Then Return _glModeDictionary.Item(glmode)

        Return Nothing
    End Function

    ''' <summary>
    ''' Shows "Y" as "P" and passes every other non-empty flag through unchanged; null or empty
    ''' gives Nothing.
    ''' </summary>
    Private Function GetApprovalFlagDisplayString(ByVal flag As String) As String
        If String.IsNullOrEmpty(flag) Then Return Nothing

        Return IIf(flag = "Y", "P", flag)
    End Function

    ''' <summary>
    ''' Maps an account-control code "1", "2" or "3" to its caption; null or any other code gives
    ''' Nothing.
    ''' </summary>
    Private Function GetAcctCtrlDescription(ByVal code As String) As String
        If code Is Nothing Then Return Nothing
        If _acctCtrlDictionary.ContainsKey(code) Then Return _acctCtrlDictionary.Item(code)

        Return Nothing
    End Function

    ''' <summary>
    ''' Maps "E"/"1" to Encumbered and "X"/"2" to Expensed; null or other codes give Nothing.
    ''' </summary>
    Private Function GetStatusDescription(ByVal status As String) As String
        If status Is Nothing Then Return Nothing
        If _statusDictionary.ContainsKey(status) Then Return _statusDictionary.Item(status)

        Return Nothing
    End Function

    ''' <summary>
    ''' Only controls whose exact type is Label match, because the test compares types rather than
    ''' using TypeOf, so derived label controls keep their borders. Only labels with a FixedSingle
    ''' border in GroupBox2 and GroupBox3 are changed.
    ''' </summary>
    Private Sub RemoveLabelBorders()
        Try
            For Each ctrl As Control In GroupBox2.Controls
                If ctrl.GetType Is GetType(Label) Then
                    With DirectCast(ctrl, Label)
                        If .BorderStyle = BorderStyle.FixedSingle Then .BorderStyle = BorderStyle.None
                    End With
                End If
            Next

            For Each ctrl As Control In GroupBox3.Controls
                If ctrl.GetType Is GetType(Label) Then
                    With DirectCast(ctrl, Label)
                        If .BorderStyle = BorderStyle.FixedSingle Then .BorderStyle = BorderStyle.None
                    End With
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the quantity text to the district decimal precision and the box's MaxLength, but
    ''' only while the box is editable. Blank or whitespace-only text is cleared rather than
    ''' formatted, so no zero value appears.
    ''' </summary>
    Private Sub FormatNumericFields(ByVal issueItemfieldsOnly As Boolean) '05/21/2008
        Try

            With txtIssueBack
                If .Editable Then
                    If String.IsNullOrEmpty(Trim(.Text)) Then
                        .Clear()
                    Else

                        .Text = GetFormattedNumericValue(.Text, __DecPrec, .MaxLength, True)
                    End If
                End If
            End With

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Back-issue cost is quantity times the unit price shown in lblBIPrice. For example, 3 and
    ''' 2.5000 give "7.50". Text that fails to parse counts as 0, so an empty quantity shows 0.00.
    ''' ValidateData reads lblBICost back as the budget-check amount.
    ''' </summary>
    Private Sub UpdateBICost(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim dblValue As Double = 0
            Dim dblPrice As Double = 0

            Double.TryParse(txtIssueBack.Text, dblValue)
            Double.TryParse(lblBIPrice.Text, dblPrice)

            Dim dblTotal As Double = dblValue * dblPrice

            lblBICost.Text = Format(dblTotal, "#0.00")
        Catch ex As Exception

        End Try
    End Sub

#End Region


#Region " Public Methods "

    ''' <summary>
    ''' Setting this property also relabels the quantity caption and the window title, so callers
    ''' can switch modes after construction.
    ''' </summary>
    Public Property IsCancelMode() As Boolean
        Get
            Return _isCancelMode
        End Get
        Set(ByVal value As Boolean)
            _isCancelMode = value
            ' IIf returns Object; the chosen string is assigned as the caption.
            lblQty.Text = IIf(value, "Cancel :", "Issue back :")
            Text = IIf(value, "Cancel outstanding back issues", "Back issue resolution")
        End Set
    End Property

    Public ReadOnly Property AutoNumberingOn() As Boolean
        Get
            Return _autoNumberingOn
        End Get
    End Property

    Public Property CurrAcctControl() As String
        Get
            Return _currAcctControl
        End Get
        Set(ByVal value As String)
            _currAcctControl = value
        End Set
    End Property

    Public Property CurrFYControlRecord() As FY_CONTROLRecord
        Get
            Return _currFYControlRecord
        End Get
        Set(ByVal value As FY_CONTROLRecord)
            _currFYControlRecord = value
        End Set
    End Property

    Public Property CurrGLMode() As String
        Get
            Return _currGLMode
        End Get
        Set(ByVal value As String)
            _currGLMode = value
        End Set
    End Property

    Public Property CurrLevel1Flag() As String
        Get
            Return _currLevel1Flag
        End Get
        Set(ByVal value As String)
            _currLevel1Flag = value
        End Set
    End Property

    Public Property CurrLevel2Flag() As String
        Get
            Return _currLevel2Flag
        End Get
        Set(ByVal value As String)
            _currLevel2Flag = value
        End Set
    End Property

    Public Property CurrLevel3Flag() As String
        Get
            Return _currLevel3Flag
        End Get
        Set(ByVal value As String)
            _currLevel3Flag = value
        End Set
    End Property

    Public Property CurrOdometersProgoptions() As ODOMETERS_PROG_OPTIONSRecords
        Get
            Return _currOdometersProgoptions
        End Get
        Set(ByVal value As ODOMETERS_PROG_OPTIONSRecords)
            _currOdometersProgoptions = value
        End Set
    End Property

    Public Property CurrRunningTotal() As Double
        Get
            Return _currRunningTotal
        End Get
        Set(ByVal value As Double)
            _currRunningTotal = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing when the base form's record is not a BACK_ISSUERecord. The following record
    ''' accessors check for that before reading the cached child records.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As BACK_ISSUERecord
        Get
            Return TryCast(CurrMasterfileRecord, BACK_ISSUERecord)
        End Get
    End Property

    ''' <summary>
    ''' Returns the issue header cached on the back-issue record, or Nothing when there is no
    ''' back-issue record.
    ''' </summary>
    Public ReadOnly Property CurrIssueRecord() As ISSUERecord
        Get
            If (CurrMFRecord Is Nothing) Then Return Nothing
            Return CurrMFRecord.TheIssueHeaderRecord
        End Get
    End Property

    ''' <summary>
    ''' Returns the issue item cached on the back-issue record, or Nothing when there is no
    ''' back-issue record.
    ''' </summary>
    Public ReadOnly Property CurrIssueItemRecord() As ISSUE_ITEMRecord
        Get
            If (CurrMFRecord Is Nothing) Then Return Nothing
            Return CurrMFRecord.TheIssueItemRecord
        End Get
    End Property

    ''' <summary>
    ''' Returns the stock record cached on the back-issue record, not the _currStockItem field.
    ''' </summary>
    Public ReadOnly Property CurrStockItem() As STOCKRecord
        Get
            If (CurrMFRecord Is Nothing) Then Return Nothing
            Return CurrMFRecord.TheStockRecord
        End Get
    End Property

    Public Property CurrWH() As WAREHOUSERecord
        Get
            Return _currWH
        End Get
        Set(ByVal value As WAREHOUSERecord)
            _currWH = value
        End Set
    End Property

    Public ReadOnly Property CurrDist() As String
        Get
            Return _currDist
        End Get
    End Property

    Public Property CurrFY() As FiscalYear
        Get
            Return _currFY
        End Get
        Set(ByVal value As FiscalYear)
            _currFY = value
        End Set
    End Property

    ''' <summary>
    ''' Fills the implicit return value with district, fiscal year and issue number so the
    ''' attachment window opens on this back issue. With no record it keeps its default, and On
    ''' Error Resume Next skips any failing assignment.
    ''' </summary>
    Protected Overrides Function GetAttachmentLaunchInfo() As AttachmentsManager.AttachmentLaunchInfo
        On Error Resume Next
        If CurrMFRecord IsNot Nothing Then
            GetAttachmentLaunchInfo.Dist = UserDiNo
            GetAttachmentLaunchInfo.FY = CurrMFRecord.YrNo
            GetAttachmentLaunchInfo.Code = CurrMFRecord.IssueNo
        End If
    End Function

    ''' <summary>
    ''' Moves the search grid to the first, previous, next or last row and shows that row's
    ''' back-issue record. It works only when the search control is visible and has rows.
    ''' </summary>
    Protected Overrides Sub DoNavigation(ByVal ctrlName As String)
        Try
            If Not _mainForm.CtrlBackIssueSearch.Visible Then Exit Sub

            With _mainForm.CtrlBackIssueSearch.grdSearchResults
                '12/9/2008 Added check if grid has rows. 
                If .RowCount <= 0 Then Exit Sub

                Dim index As Integer = 0
                ' With no current row the move is measured from row 0.
                If Not .CurrentRow Is Nothing Then index = .CurrentRow.Index

                With .BindingContext(.DataSource)
                    .SuspendBinding()
                    .ResumeBinding()
                End With

                Try
                    ' The button is matched by substring; any name without "First", "Previous" or
                    ' "Next" is treated as Last. For example, at index 4 of 10 rows, Next goes to
                    ' 5 and Last goes to 9, and at index 9 both Next and Last do nothing.
                    If ctrlName.Contains("First") Then
                        If index = 0 Then Exit Sub

                        'Go to first record....
                        index = 0
                    ElseIf ctrlName.Contains("Previous") Then
                        'Are we already at the beginning of the list?
                        If index = 0 Then Exit Sub

                        index -= 1
                    ElseIf ctrlName.Contains("Next") Then
                        If index = .RowCount - 1 Then Exit Sub

                        index += 1
                    Else
                        If index = .RowCount - 1 Then Exit Sub

                        'Go to last record....
                        index = .RowCount - 1
                    End If

                    'We have settled on our target record (as specified by index value)
                    'Now, navigate to the new record
                    Dim candidate As BACK_ISSUERecord = Nothing

                    Try
                        ' Each grid row carries its back-issue record in Tag; a row without one
                        ' stops navigation.
                        candidate = TryCast(.Rows(index).Tag, BACK_ISSUERecord)

                        If candidate Is Nothing Then
                            Exit Sub
                        End If

                        If candidate Is Nothing Then
                            Exit Sub
                        End If

                        'Deep resolution...need to get corresponding Site record and stock record...
                        Dim currSite As SITERecord = Nothing
                        Dim resolvedWH As WAREHOUSERecord = Nothing
                        Dim resolvedStockItem As STOCKRecord = Nothing
                        Dim currWHParmRecord As STORES_SYSTEMRecord = Nothing

                        Try
                            ' Each related record is fetched only when the candidate does not
                            ' already carry it and is then stored on the candidate. Lookup errors
                            ' are ignored here, and the null checks below decide whether the move
                            ' goes ahead.
                            If candidate.TheWHRecord Is Nothing Then
                                resolvedWH = DirectCast(GetMasterfileRecord(_MySocketProxy, New MasterfileGetParms.WAREHOUSEGetParms(candidate.DiNo, candidate.WHNo)), WAREHOUSERecord)
                                candidate.TheWHRecord = resolvedWH
                            End If
                        Catch ex As Exception
                        End Try

                        Try
                            If candidate.TheWHParmRecord Is Nothing Then
                                currWHParmRecord = DirectCast(GetMasterfileRecord(_MySocketProxy, New MasterfileGetParms.STORES_SYSTEMGetParms(candidate.DiNo, candidate.WHNo, candidate.YrNo)), STORES_SYSTEMRecord)
                                candidate.TheWHParmRecord = currWHParmRecord
                            End If
                        Catch ex As Exception
                        End Try

                        Try
                            If candidate.TheSiteRecord Is Nothing Then
                                currSite = DirectCast(GetMasterfileRecord(_MySocketProxy, New MasterfileGetParms.SITEGetParms(candidate.DiNo, candidate.SiteNo)), SITERecord)
                                candidate.TheSiteRecord = currSite
                            End If
                        Catch ex As Exception
                        End Try

                        Try
                            If candidate.TheStockRecord Is Nothing Then
                                resolvedStockItem = GetStockRecord(_MySocketProxy, New MasterfileGetParms.STOCKGetParms(candidate.DiNo, candidate.WHNo, candidate.YrNo, candidate.SkNo))

                                If resolvedStockItem IsNot Nothing Then '01/18/2011
                                    ' Stock quantities are loaded together with the stock record
                                    ' because DisplayData shows StockOnHand from them and
                                    ' ValidateData checks the issue-back quantity against that
                                    ' figure.
                                    Dim stockQtyParms As New StockQuantityGetParms(__GlobalDistrict.DistNo, resolvedStockItem.WhNo, resolvedStockItem.SkNo, getFullYear(resolvedStockItem.YrNo), "0000", True)
                                    resolvedStockItem.StockQuantityInfo = GetStockQuantityInfo(_MySocketProxy, stockQtyParms)
                                End If

                                candidate.TheStockRecord = resolvedStockItem
                            End If
                        Catch ex As Exception
                        End Try

                        ' The move goes ahead only when all four related records resolve and the
                        ' user may access both the warehouse and the site. Otherwise a status
                        ' message explains why and the current record stays on screen.
                        With candidate
                            If .TheWHRecord Is Nothing Then
                                DisplayStatus("The warehouse could not be resolved")
                                Exit Sub
                            End If

                            If .TheWHParmRecord Is Nothing Then
                                DisplayStatus("The warehouse parameters record could not be resolved")
                                Exit Sub
                            End If

                            If .TheSiteRecord Is Nothing Then
                                DisplayStatus("The site could not be resolved")
                                Exit Sub
                            End If

                            If .TheStockRecord Is Nothing Then
                                DisplayStatus("The stock information could not be resolved")
                                Exit Sub
                            End If

                            If Not GlobalServerCalls.IsWarehouseAccessible(.TheWHRecord.WhNo) Then
                                DisplayStatus("You do not have access to this issue's warehouse")
                                Exit Sub
                            End If

                            If Not GlobalServerCalls.IsSiteAccessible(.TheSiteRecord.No) Then
                                DisplayStatus("You do not have access to this issue's site")
                                Exit Sub
                            End If
                        End With

                        'Ask user if he wants to abandon changes...
                        If IsDirty Then
                            ' Answering No keeps the current record and its unsaved edits.
                            If MsgBox("You have unsaved changes. Are you sure you want to navigate away from this order item?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Abandon changes?") = MsgBoxResult.No Then Exit Sub
                        End If

                        'Looks like we are ready
                        .GoToRow(index)
                        .Rows(index).Tag = candidate
                        CurrMasterfileRecord = candidate
                        DisplayData()
                    Catch ex As Exception
                        ' DisplayData disables the form while it fills the controls, so the form
                        ' is enabled again when an error interrupts that.
                        Enabled = True
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                Catch ex As Exception

                End Try
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows and enables the stock inspect and track buttons, hides the inherited auto-copy-account
    ''' menu item, attaches the date box events, sets up account formatting from the district, and
    ''' fills the description maps. A failure at any step skips the remaining steps.
    ''' </summary>
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()

        Try
            '11/2009
            tss1.Visible = True
            tss2.Visible = True
            tsbInspectStock.Visible = True
            tsbTrackStock.Visible = True
            tsbInspectStock.Enabled = True
            tsbTrackStock.Enabled = True
            EnableDisableNavigationButtons(True)

            tsmAutoCopyDefaultAccount.Visible = False
            tsmAutoCopyDefaultAccount.Enabled = False

            ' Assigning the WithEvents field attaches qdtIssueDt_Validated to the date picker's
            ' text box.
            _maskedTB = qdtDate.MaskedTB

            RemoveLabelBorders()
            ChangeDatePickerStyle(Me, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.OneLineDateOnly)
            ClearDatesOnForm(Me)

            '11/05/2012
            lblAcctClassHeader.Text = Trim(__GlobalDistrict.Value.AcctTitle)
            ' Must run before DisplayData, which formats the account class through _acctDummy.
            SetUpAccountClass(_acctDummy, __GlobalDistrict.Value)

            ' IsCancelMode is still False at this point, so the caption starts as the issue-back
            ' text until a caller sets the property.
            lblQty.Text = IIf(IsCancelMode, "Cancel :", "Issue back :")

            InitDescriptionDictionaries()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Replaces the base auto-copy behaviour: only the menu item's checked state is stored in the
    ''' shared setting, and that item is hidden at startup.
    ''' </summary>
    Protected Overrides Sub AutoCopyDefaultAccount(ByVal sender As Object, ByVal e As System.EventArgs)
        'We disabled the inherited auto copy functionality
        __SettingsAutoCopyDefaultAccount = tsmAutoCopyDefaultAccount.Checked
    End Sub

    ''' <summary>
    ''' Empties the quantity box and resets the date, then focuses the quantity box if it is
    ''' editable and the date box otherwise.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            txtIssueBack.Clear()
            qdtDate.ClearDate()

            qdtDate.Value = GetTomorrow()

            ' The date finally shown is the server's software date for the user's fiscal year.
            qdtDate.Value = GlobalServerCalls.GetSoftwareDate(UserYear).SoftwareDate

            If txtIssueBack.Editable = False Then
                qdtDate.MaskedTB.Focus()
            Else
                txtIssueBack.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills every label from the back-issue record and its cached child records, then resets the
    ''' dirty state so that filling the controls does not count as a user edit.
    ''' </summary>
    Public Overrides Sub DisplayData()
        MyBase.DisplayData()

        ' With no record, only the base display runs.
        If CurrMasterfileRecord Is Nothing Then Exit Sub

        DisplayStatus("Initializing...please wait")
        DisplayStatusInMainForm(Me, System.EventArgs.Empty, "Initializing...please wait")

        ' The form stays disabled while the labels fill; ClearForm empties the quantity and resets
        ' the date for the newly shown record.
        Enabled = False
        ClearForm() '04/25/2008 Purpose to re-initialize controls and variables particularly (to clear date fields)

        'Control data follows
        lblFY.Text = lblFY.Tag + CurrMFRecord.YrNo
        lblWH.Text = lblWH.Tag + CurrMFRecord.WHNo
        ' On the DoNavigation path this runs only after the warehouse record has resolved.
        lblWHName.Text = CurrMFRecord.TheWHRecord.Name
        lblIssueNo.Text = lblIssueNo.Tag + CurrMFRecord.IssueNo

        Dim issueRecord As ISSUERecord = CurrMFRecord.TheIssueHeaderRecord

        If issueRecord IsNot Nothing Then
            lblIssueDate.Text = lblIssueDate.Tag + GetDateInStandardTELTANORFomat(issueRecord.DateStamp) 'Converts date from date in database (10/1/2005) to 20051001
            lblIssueDescription.Text = issueRecord.Desc

            '05/20/2012
            lblAcctCtrl.Text = lblAcctCtrl.Tag + GetAcctCtrlDescription(issueRecord.AcctControl)
            ' An unknown account-control or GL-mode code leaves only the Tag prefix on the label.
            lblGLMode.Text = lblGLMode.Tag + GetGLModeDescription(issueRecord.GLMode)

            '07/16/2012
            lblApprovalStatus_1.Text = lblApprovalStatus_1.Tag + Trim(issueRecord.ApprovalStatus(0))
            lblApprovalDate_1.Text = lblApprovalDate_1.Tag + GetDateInStandardTELTANORFomat(issueRecord.ApprovalDate(0)) '10/24/2014
            If issueRecord.ApprovalStatus(0) = "A" Then lblApprovalTime_1.Text = lblApprovalTime_1.Tag + MakeTime(issueRecord.ApprovalTime(0)) Else lblApprovalTime_1.Text = lblApprovalTime_1.Tag

            lblApprovalStatus_2.Text = lblApprovalStatus_2.Tag + Trim(issueRecord.ApprovalStatus(1))
            lblApprovalDate_2.Text = lblApprovalDate_2.Tag + GetDateInStandardTELTANORFomat(issueRecord.ApprovalDate(1)) '10/24/2014
            If issueRecord.ApprovalStatus(1) = "A" Then lblApprovalTime_2.Text = lblApprovalTime_2.Tag + MakeTime(issueRecord.ApprovalTime(1)) Else lblApprovalTime_2.Text = lblApprovalTime_2.Tag

            lblApprovalStatus_3.Text = lblApprovalStatus_3.Tag + Trim(issueRecord.ApprovalStatus(2))
            lblApprovalDate_3.Text = lblApprovalDate_3.Tag + GetDateInStandardTELTANORFomat(issueRecord.ApprovalDate(2)) '10/24/2014
            If issueRecord.ApprovalStatus(2) = "A" Then lblApprovalTime_3.Text = lblApprovalTime_3.Tag + MakeTime(issueRecord.ApprovalTime(2)) Else lblApprovalTime_3.Text = lblApprovalTime_3.Tag
        End If

        Dim site As SITERecord = CurrMFRecord.TheSiteRecord
        If site IsNot Nothing Then
            lblSiteNo.Text = lblSiteNo.Tag + site.No
            lblSiteName.Text = lblSiteName.Tag + site.Name
        End If

        Dim issueItem As ISSUE_ITEMRecord = CurrMFRecord.TheIssueItemRecord
        If issueItem IsNot Nothing Then
            lblBIDescription.Text = Trim(issueItem.BIDescription)
            lblLineNo.Text = issueItem.LineNo
            lblSkNo.Text = issueItem.SkNo
            ' Quantities use the district precision, price uses 4 decimals and cost 2, each within
            ' a field width of 9.
            lblIssueQty.Text = GetFormattedNumericValue(issueItem.OrderAmt, __DecPrec, 9, True)
            lblIssuePrice.Text = GetFormattedNumericValue(issueItem.UnitPrice, 4, 9, True)
            lblCost.Text = GetFormattedNumericValue(issueItem.TotalCost, 2, 9, True)
            lblUOI.Text = issueItem.UnitOfIssue

            '06/18/2012
            lblStatus.Text = GetStatusDescription(issueItem.Status)
            lblAcctClass.Text = _acctDummy.FormatAcct(issueItem.AcctClass)
            lblBackIssued.Text = lblBackIssued.Tag + GetFormattedNumericValue(issueItem.QtyBackIssued, __DecPrec, 9, True)
            lblBIRcv.Text = lblBIRcv.Tag + GetFormattedNumericValue(issueItem.QtyBIRecvd, __DecPrec, 9, True)
            lblCancels.Text = lblCancels.Tag + GetFormattedNumericValue(issueItem.CancelledIssues, __DecPrec, 9, True)
            lblCredits.Text = lblCredits.Tag + GetFormattedNumericValue(issueItem.IssueCredits, __DecPrec, 9, True)
            lblNetIssued.Text = lblNetIssued.Tag + GetFormattedNumericValue(issueItem.NetQtyIssued, __DecPrec, 9, True)
            ' ValidateData parses this label as the upper bound for the quantity in both
            ' issue-back and cancel modes.
            lblRemainingBI.Text = lblRemainingBI.Tag + GetFormattedNumericValue(issueItem.QtyAvailableForCancel, __DecPrec, 9, True)
        End If

        Dim stockItem As STOCKRecord = CurrMFRecord.TheStockRecord

        If stockItem IsNot Nothing Then
            lblStockDesc.Text = stockItem.Description

            ' Stock on hand shows only when quantity info was loaded with the stock record;
            ' otherwise the label keeps its old text.
            If stockItem.StockQuantityInfo IsNot Nothing Then lblSoH.Text = GetFormattedNumericValue(stockItem.StockQuantityInfo.StockOnHand, __DecPrec, 9, True)
        End If

        ' The back-issue price repeats the issue item's unit price so UpdateBICost can multiply it
        ' by the quantity entered.
        If issueItem IsNot Nothing Then lblBIPrice.Text = GetFormattedNumericValue(issueItem.UnitPrice, 4, 9, True)

        ' The quantity was just cleared, so the cost shown starts at 0.00.
        UpdateBICost(Me, System.EventArgs.Empty)

        Enabled = True

        'The data binding to the new form's controls will set the IsDirty property value to True
        'This is not what we want even though the infragistics controls are updating the bound record's 
        '   property
        IsDirty = False

        'We're only interested in setting IsDirty when the user makes a change through the UI.
        TrackDataChange = True

        'Possible RACE condition arises here, we call displaystatus with empty string before subsystem has had a chance
        ' to set it to "Ready" in the _mainform Status panel. To get around that problem, we'll display a blank status
        ' after the subsystem is done setting something else...
        DisplayStatus(Nothing)
        DisplayStatusInMainForm(Me, System.EventArgs.Empty, Nothing)

        ' Focus goes to the quantity box if it is editable and to the date otherwise.
        If txtIssueBack.Editable Then
            txtIssueBack.Focus()
        Else
            qdtDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' After the base mode logic, this form always disables inspect, save-and-stay, add and delete,
    ''' and writes "AddMode" to the status panel whatever mode is passed.
    ''' </summary>
    Public Overrides Sub SetFormMode(ByVal theMode As TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)
        '11/2015 Move main form navigation buttons to the child forms.
        Try
            tsbInspect.Enabled = False
            tsbSaveAndStay.Enabled = False
            SSManager.DataAccessModePanel.Text = "AddMode"
            tsbAdd.Enabled = False
            tsbDelete.Enabled = False

            If txtIssueBack.Editable Then
                txtIssueBack.Focus()
            Else
                qdtDate.Focus()
            End If

            EnableDisableNavigationButtons(True)
        Catch ex As Exception

        End Try

        '06/15/2017
        Try
            ' Attachment buttons are shown in every mode but enabled only when the "BI" module
            ' grants access and the form is not in DeleteMode.
            _CurrAttachmentAccess = AttachmentsManager.GetAttachmentAccessForModule("BI")

            tsbAttachments.Visible = True
            tsmAttachments.Visible = True

            tsbAttachments.Enabled = _CurrAttachmentAccess.HasAccess AndAlso Not theMode = DATA_FORM_MODE.DeleteMode
            tsmAttachments.Enabled = _CurrAttachmentAccess.HasAccess AndAlso Not theMode = DATA_FORM_MODE.DeleteMode
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same focus rule as DisplayData: quantity box if editable, otherwise the date.
    ''' </summary>
    Protected Overrides Sub BringFocusToControlAccordingToMode() '05/20/2008
        Try
            If txtIssueBack.Editable = False Then
                qdtDate.Focus()
            Else
                txtIssueBack.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows a status, moves focus and returns
    ''' False: positive quantity, not above remaining back issues, stock on hand, fiscal-year date,
    ''' transaction date range, then budget. ViewMode always passes.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        If Me.Mode = TELTANOREnumerations.DATA_FORM_MODE.ViewMode Then Return True

        'Make sure back issue value is a positive value
        Dim issueBackQty As Double = 0
        ' Text that fails to parse stays 0 and is rejected as not positive.
        Double.TryParse(txtIssueBack.Text, issueBackQty)
        If issueBackQty <= 0 Then
            If IsCancelMode Then
                'Cancel qty should be a positive value
                DisplayStatus("The cancel quantity should be a positive value")
            Else
                'Issue back qty should be a positive value
                DisplayStatus("The issue-back quantity should be a positive value")
            End If

            txtIssueBack.Focus()
            Return False
        End If

        'Make sure back issue value doesn't exceed what was originally issued
        Dim remainingBIQty As Double = 0.0
        ' The bound comes from the remaining back-issue label that DisplayData filled. For
        ' example, with 5 remaining, entering 6 is rejected.
        Double.TryParse(lblRemainingBI.Text, remainingBIQty)
        If issueBackQty > remainingBIQty Then
            If IsCancelMode Then
                DisplayStatus("Can't cancel more than remaining back issues")
            Else
                DisplayStatus("Can't issue back more than remaining back issues")
            End If
            txtIssueBack.Focus()
            Return False
        End If

        'Perform 'negative quantity on hand checking'
        If Not IsCancelMode AndAlso USERSEC_BIUPDT.NegativeOnHandErrorProcessing_Online <> UserSecurityManager.ErrorProcessing.NoError Then
            Dim soh As Double = 0
            Double.TryParse(lblSoH.Text, soh)

            If issueBackQty > soh Then
                If USERSEC_BIUPDT.NegativeOnHandErrorProcessing_Online = UserSecurityManager.ErrorProcessing.HardError Then
                    DisplayStatus("Must fill back issue out of stock on hand")
                    txtIssueBack.Focus()
                    Return False
                ElseIf MsgBox("This action will cause the on hand quantity for this stock item to be negative. Continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Negative SoH Warning") <> MsgBoxResult.Yes Then
                    txtIssueBack.Focus()
                    Return False
                End If
            End If
        End If

        Dim bDateIsOK As Boolean = True
        Dim theDate As Date = qdtDate.DateOnScreen

        'Check for valid date
        bDateIsOK = IsDateInFiscalYear(UserYear, theDate)
        If Not bDateIsOK Then
            DisplayStatus("Date must be within fiscal year " & getFullYear(UserYear))
            qdtDate.MaskedTB.Focus()
            Return False
        End If

        ' Users with the fiscal-year override skip the FY control check. Otherwise the record is
        ' fetched on every validation, and a missing record blocks the save.
        If Not USERSEC_BIUPDT.OverrideFY Then
            'Check that date is within the allowed transaction date range for today's date
            Dim currFYCParms As New MasterfileGetParms.FY_CONTROLGetParms(CurrMFRecord.DiNo, CurrMFRecord.WHNo, CurrMFRecord.YrNo)
            CurrFYControlRecord = DirectCast(GetMasterfileRecord(_MySocketProxy, currFYCParms), FY_CONTROLRecord)
            If (CurrFYControlRecord Is Nothing) Then
                DisplayStatus("The FY control record for this FY was not found. Can't validate date.")
                Return False
            End If

            ' The date tested against the issues range is today's date, not the date on screen.
            If Not CurrFYControlRecord.ValidateDateForTransaction(Today, FY_CONTROLRecord.TransactionType.ISSUES) Then '09/01/2009
                Dim dateRangeForTrans As String = CurrFYControlRecord.GetDateRangeStringForTransaction(FY_CONTROLRecord.TransactionType.ISSUES)
                DisplayStatus("Back-Issues can't be posted beyond the transaction date range defined in the FY control record. (" & dateRangeForTrans & ")")
                qdtDate.MaskedTB.Focus()
                Return False
            End If

        End If

        'Perform budget checking against the selected account code and budget level
        'Moved this section from error prone GetData() method on 04/25/2008
        'This method is also called by top level SaveData() method.
        If Not IsCancelMode AndAlso USERSEC_BIUPDT.AccountFundChecking_Online <> UserSecurityManager.ErrorProcessing.NoError Then
            FormatNumericFields(True) 'Format values before saving
            UpdateBICost(Me, EventArgs.Empty)

            Dim blsAmount As Double = 0
            Double.TryParse(lblBICost.Text, blsAmount)

            Dim errCode As String = String.Empty
            ' HardError maps to "H" and SoftError to "S"; the code travels in the request and
            ' decides below whether a negative balance blocks the save.
            If USERSEC_BIUPDT.AccountFundChecking_Online = UserSecurityManager.ErrorProcessing.HardError Then
                errCode = "H"
            ElseIf USERSEC_BIUPDT.AccountFundChecking_Online = UserSecurityManager.ErrorProcessing.SoftError Then
                errCode = "S"
            End If

            Dim acctClass As String = CurrMFRecord.TheIssueItemRecord.AcctClass
            Dim bcParms As New GlobalServerCalls.BudgetCheckRequestBuffer(CurrMFRecord.YrNo, UserDiNo, acctClass, blsAmount, BUDGET_TYPE_FLAG, PROGRAM_NAME, errCode)
            Dim balInfo As GlobalServerCalls.AccountBalanceInfo = GlobalServerCalls.GetAccountBalance(_MySocketProxy, bcParms)

            ' A missing balance response blocks the save.
            If balInfo Is Nothing Then
                DisplayStatus("Balance check failed!")
                txtIssueBack.Focus()
                Return False
            End If

            ' A negative balance blocks the save under "H" and only warns under "S". A zero or
            ' positive balance goes on to the full budget check, where a hard error blocks and any
            ' other failure only warns.
            If balInfo.BalanceAmount < 0 Then
                If errCode = "H" Then
                    DisplayStatus(Trim("You have a negative balance of " & FormatNumericString(balInfo.BalanceAmount, "#,##0.00") & " on your account. Can't continue."))
                    txtIssueBack.Focus()
                    Return False
                Else
                    MsgBox("You have a negative balance of " & FormatNumericString(balInfo.BalanceAmount, "#,##0.00") & " on your account. Data will be saved.", MsgBoxStyle.Exclamation, "Budget Check")
                End If
            Else
                'Perform Budget Check Now...
                Dim bcResult As GlobalServerCalls.BudgetCheckResultInfo = GlobalServerCalls.PerformBudgetCheck(_MySocketProxy, bcParms, 0)
                If Not bcResult.AllOK Then
                    If bcResult.IsHardError Then
                        DisplayStatus(Trim(bcResult.StatusMessage))
                        txtIssueBack.Focus()
                        Return False
                    Else
                        MsgBox(Trim(bcResult.StatusMessage), MsgBoxStyle.Exclamation, "Budget Check")
                    End If
                End If
            End If
        End If

        ' Clears any earlier error status once every check has passed.
        DisplayStatus(Nothing)
        Return True
    End Function

    Public Overrides Function SaveData() As Boolean
        ' SaveData always validates first, so a save in ViewMode goes straight to the server.
        If Not ValidateData() Then Return False

        '09/06/2012
        GetData()

        'Visit server
        Dim issueBackPostParms As New IssueBackPostingRequestParms(CurrMFRecord.DiNo, CurrMFRecord.WHNo, CurrMFRecord.YrNo, CurrMFRecord.IssueNo, CurrMFRecord.LineNo)

        issueBackPostParms.IssueDate = CurrIssueRecord.DateStamp
        issueBackPostParms.SiteNo = CurrMFRecord.SiteNo

        'Parms required for IssueItem object
        With issueBackPostParms
            Dim val As Double = 0

            'Fields you know won't be coming from the user interface
            Double.TryParse(txtIssueBack.Text, val)
            ' Only the quantity and date come from the screen; every other field is copied from
            ' the issue item and stock records attached to the back-issue record.
            .QtyIssueBacked = val

            .QtyBackIssued = CurrIssueItemRecord.QtyBackIssued
            .QtyBackIssuesRcd = CurrIssueItemRecord.QtyBIRecvd

            .BackIssueDate = qdtDate.DateOnScreen
            .IssueItemAcctClass = CurrIssueItemRecord.AcctClass
            .SkNo = CurrStockItem.SkNo
            .SkDesc = CurrStockItem.Description
            .UOI = CurrStockItem.UnitOfIssue
            .UnitPrice = CurrIssueItemRecord.UnitPrice
            .Surcharge = CurrIssueItemRecord.Surcharge
            .CalCUPFlag = CurrStockItem.CalcCup
            .SurchargeAcctFlag = CurrStockItem.ScAcct
            .WHSCPct = CurrIssueItemRecord.WHScPer
            .SCSCPct = CurrIssueItemRecord.SCScPer
            .SKSCPct = CurrIssueItemRecord.SKScPer
            .WHAcctClass = CurrIssueItemRecord.WHScAcctclass
            .SCAcctClass = CurrIssueItemRecord.SCScAcctclass
            .SKAcctClass = CurrIssueItemRecord.SKScAcctclass
        End With

        Dim response As MasterfileAddChangeDeleteResult = Nothing

        ' The same request goes to CancelOutstandingBI in cancel mode and to PostIssueBack
        ' otherwise.
        If IsCancelMode Then
            response = CancelOutstandingBI(_MySocketProxy, issueBackPostParms)
        Else
            response = PostIssueBack(_MySocketProxy, issueBackPostParms)
        End If

        ' On success the dirty flag is cleared and the search is rerun so the grid shows the new
        ' quantities. On failure the server message is shown and the form keeps its edits.
        If response.IsSuccessful Then
            If IsCancelMode Then
                DisplayStatus("Back issue cancellation succeeded")
                MsgBox("Back issue cancellation succeeded", MsgBoxStyle.Information, "BIUPDT")
                ClearDirtyFlag()
            Else
                DisplayStatus("Back issue resolution succeeded")
                MsgBox("Back issue resolution succeeded", MsgBoxStyle.Information, "BIUPDT")
                ClearDirtyFlag()
            End If

            If _mainForm.CtrlBackIssueSearch IsNot Nothing Then _mainForm.CtrlBackIssueSearch.PerformSearch()
        Else

            If IsCancelMode Then
                DisplayStatus("Back issue cancellation failed")
                MsgBox("Back issue cancellation failed." & vbCrLf & response.ServerMessage, MsgBoxStyle.Information, "BIUPDT")
            Else
                DisplayStatus("Back issue resolution failed")
                MsgBox("Back issue resolution failed." & vbCrLf & response.ServerMessage, MsgBoxStyle.Information, "BIUPDT")
            End If
        End If

        ' Callers receive the server's success flag; validation failures return False before any
        ' server call.
        Return response.IsSuccessful
    End Function

    Public Overrides Function DeleteData() As Boolean
    End Function

    Public Overrides Sub GetData()
    End Sub

    ''' <summary>
    ''' Loads the stock record on first use, keyed by the global district rather than the record's
    ''' own district, caches it on the back-issue record, then opens the inspect view.
    ''' </summary>
    Protected Overrides Sub InspectStockItem(ByVal sender As Object, ByVal e As System.EventArgs)
        If (CurrMFRecord Is Nothing) Then Exit Sub

        'Get Stock record 
        If CurrMFRecord.TheStockRecord Is Nothing Then
            CurrMFRecord.TheStockRecord = GetStockRecord(_MySocketProxy, New MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, CurrMFRecord.WHNo, CurrMFRecord.YrNo, CurrMFRecord.SkNo))
        End If

        GlobalServerCalls.LaunchStockInspect(sender, CurrMFRecord.TheStockRecord)
    End Sub

    ''' <summary>
    ''' Uses the same lazy stock load as InspectStockItem before opening stock tracking.
    ''' </summary>
    Protected Overrides Sub TrackStockItem(ByVal sender As Object, ByVal e As System.EventArgs)
        If (CurrMFRecord Is Nothing) Then Exit Sub

        If CurrMFRecord.TheStockRecord Is Nothing Then
            CurrMFRecord.TheStockRecord = GetStockRecord(_MySocketProxy, New MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, CurrMFRecord.WHNo, CurrMFRecord.YrNo, CurrMFRecord.SkNo))
        End If

        GlobalServerCalls.LaunchStockTracking(CurrMFRecord.TheStockRecord)
    End Sub

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Editing the quantity marks the form dirty only outside ViewMode and only after DisplayData
    ''' has turned on TrackDataChange; otherwise the assignment resets IsDirty to False.
    ''' </summary>
    Private Sub txtNo_TextChanged(sender As Object, e As EventArgs) Handles txtIssueBack.TextChanged
        IsDirty = (Mode <> DATA_FORM_MODE.ViewMode AndAlso TrackDataChange)
    End Sub

    ''' <summary>
    ''' Uses the same dirty rule for date changes as for quantity edits.
    ''' </summary>
    Private Sub qdtDate_ValueChanged(sender As Object, e As EventArgs) Handles qdtDate.ValueChanged
        IsDirty = (Mode <> DATA_FORM_MODE.ViewMode AndAlso TrackDataChange)
    End Sub

    ''' <summary>
    ''' When the quantity box loses focus, non-blank text is reformatted to district precision and
    ''' the cost label is recomputed. A read-only box or a sender of another type is left alone.
    ''' </summary>
    Private Sub HandleQtyIssuedValidated(sender As Object, e As EventArgs) Handles txtIssueBack.Validated
        Try
            Dim ctl As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
            If ctl Is Nothing Then Exit Sub

            If ctl.Editable = False Then Exit Sub

            If Not String.IsNullOrEmpty(Trim(ctl.Text)) Then
                ctl.Text = GetFormattedNumericValue(ctl.Text, __DecPrec, ctl.MaxLength, True)
            End If

            UpdateBICost(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub qdtIssueDt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _maskedTB.Validated
        'Date validation happens only when the user attempts to save their data
    End Sub

    ''' <summary>
    ''' Detaches the base numeric Validating handler from the quantity box, because
    ''' HandleQtyIssuedValidated formats it and updates the cost instead.
    ''' </summary>
    Protected Overrides Sub PerformSpecialChoresForThisFormBeforeDisplaying() '1/31/2008 Added for formatting and monitoring numeric input
        Try
            RemoveHandler txtIssueBack.Validating, AddressOf HandleNumericFieldsValidating
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class

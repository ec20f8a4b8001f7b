' Shows one issue header with its three approval levels and its item lines, and lets the user tick
' pending levels and save them. The constructor runs PeformStartupChores, which sets up the
' toolbar, label borders, the account column and the code-description dictionaries. DisplayData
' fills the header labels and sets each level's checkbox and label from the issue's
' ApprovalStatus; a pending level's checked state is read from the main form's issue approval
' search grid, at column level+4 of its current row. It also loads warehouse, site and item
' records on demand and fills this form's item grid, tagging each row with its item record.
' Ticking a checkbox writes back into that search grid cell and marks the form dirty; SaveData
' sends an update for the ticked levels after checking passwords, copies the refreshed approval
' fields back and redisplays. Navigation moves the search grid's current row and shows the issue
' tagged on it, and DataChanged decides the DialogResult on close.
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls

''' <summary>
''' Relies on the masterfile maintenance base for CurrMasterfileRecord, Mode, IsDirty,
''' TrackDataChange, the toolbar buttons and the overridable steps (display, save, navigation,
''' startup) that it calls.
''' </summary>
Public Class frmIssueApprovalInfo
    Inherits frmMasterfileMaintenanceFormBase

    ''' <summary>
    ''' After base construction and InitializeComponent, it checks the global district, sets the
    ''' context menu images and then runs the startup chores; CloseForm is requested when the
    ''' district is missing, and the steps below still run in that case.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase, ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.New(callingForm, mfr, mode)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Startup reads __GlobalDistrict.Value for account masks and the account column header, so
        ' the district object is checked before PeformStartupChores.
        If __GlobalDistrict Is Nothing Then
            MsgBox("Could not obtain GLDSYS.DISTRICT object.", MsgBoxStyle.Critical)
            Me.CloseForm()
        End If

        Try
            ' A failure while assigning these images is swallowed, so the context menu items
            ' simply keep their current image and construction continues.
            csmInspectStock.Image = _imageInspectStock
            csmTrackStock.Image = _imageTrackStock

        Catch ex As System.Exception
            ' Just gobble up exception

        End Try

        ' Complete other startup tasks.
        PeformStartupChores()
    End Sub
    ''' <summary>
    ''' Defaults to modify mode; in display mode the checkbox handler never sets IsDirty, so
    ''' approvals could not be saved.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase)
        Me.New(callingForm, mfr, TELTANOREnumerations.DATA_FORM_MODE.MODIFY_MODE)
    End Sub
    ''' <summary>
    ''' No calling form is passed to the base; otherwise identical to the two-argument overload.
    ''' </summary>
    Public Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, TELTANOREnumerations.DATA_FORM_MODE.MODIFY_MODE)
    End Sub
    Private _currOneAccountPerIssue As Boolean = False
    Private _currOdometersProgoptions As MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords = Nothing
    Private _currWHParmRecord As MasterfileBroker.STORES_SYSTEMRecord = Nothing
    Private _currWHSiteParmRecord As MasterfileBroker.WHOUSE_SITERecord = Nothing
    Private _currStockSiteParmRecord As MasterfileBroker.STOCK_SITERecord = Nothing
    Private _currFYControlRecord As MasterfileBroker.FY_CONTROLRecord = Nothing
    Private _currSite As MasterfileBroker.SITERecord = Nothing
    Private _currWH As MasterfileBroker.WAREHOUSERecord = Nothing
    ''' <summary>
    ''' Captured once when the form is created from the user's district and exposed read-only
    ''' through CurrDist.
    ''' </summary>
    Private _currDist As String = TELTANORClass.UserDiNo
    ''' <summary>
    ''' Built from the user's year at construction; CurrFY can replace it later.
    ''' </summary>
    Private _currFY As New MasterfileBroker.FiscalYear(TELTANORClass.UserYear)
    Private _currIssueRecord As MasterfileBroker.ISSUERecord
    Private _currStockItem As MasterfileBroker.STOCKRecord = Nothing
    Private _currVendorRecord As MasterfileBroker.VENDORRecord = Nothing
    Private _currAcctControl As String = Nothing
    Private _currGLMode As String = Nothing
    Private _currLevel1Flag As String = Nothing
    Private _currLevel2Flag As String = Nothing
    Private _currLevel3Flag As String = Nothing
    ' Dictionaries for code to display value descriptions
    Private _glModeDictionary As New Generic.Dictionary(Of String, String)
    Private _statusDictionary As New Generic.Dictionary(Of String, String)
    Private _acctCtrlDictionary As New Generic.Dictionary(Of String, String)
    Private WithEvents _maskedTB As MaskedTextBox = Nothing

    ''' <summary>
    ''' Fills the three lookup tables used by the Get...Description helpers; GL mode and status
    ''' accept both the numeric and the letter code, so "1" and "E" show the same text. Called from
    ''' PeformStartupChores; Dictionary.Add throws on a repeated key, so a second call would fail on
    ''' the first entry.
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
    ''' Null or unknown codes return Nothing, so the label shows only its Tag prefix; for example
    ''' "3" is not a GL mode key and yields Nothing.
    ''' </summary>
    Private Function GetGLModeDescription(ByVal glmode As String) As String
        If glmode Is Nothing Then Return Nothing
        If _glModeDictionary.ContainsKey(glmode) Then Return _glModeDictionary(glmode)
        Return Nothing
    End Function
    ''' <summary>
    ''' Empty or null gives Nothing, "Y" is shown as "P", and any other flag passes through
    ''' unchanged; IIf returns Object, which is converted to String on return.
    ''' </summary>
    Private Function GetApprovalFlagDisplayString(ByVal flag As String) As String
        If String.IsNullOrEmpty(flag) Then Return Nothing
        Return IIf(flag = "Y", "P", flag)
    End Function
    ''' <summary>
    ''' Same lookup pattern as the GL mode helper, for account control codes "1" to "3".
    ''' </summary>
    Private Function GetAcctCtrlDescription(ByVal code As String) As String
        If code Is Nothing Then Return Nothing
        If _acctCtrlDictionary.ContainsKey(code) Then Return _acctCtrlDictionary(code)
        Return Nothing
    End Function
    ''' <summary>
    ''' Keys are single characters, so callers trim the status first; an untrimmed "E " would miss
    ''' and return Nothing.
    ''' </summary>
    Private Function GetStatusDescription(ByVal status As String) As String
        If status Is Nothing Then Return Nothing
        If _statusDictionary.ContainsKey(status) Then Return _statusDictionary(status)
        Return Nothing
    End Function
    ''' <summary>
    ''' Walks the direct children of the two group boxes and turns FixedSingle borders off on
    ''' labels; controls nested deeper are not visited, and any exception stops the walk silently.
    ''' </summary>
    Private Sub RemoveLabelBorders()
        ' Gets rid of borders around text labels
        Try
            ' Main stock data
            For Each ctrl As Control In GroupBox2.Controls
                ' Compares the exact runtime type, so a control derived from Label is skipped,
                ' unlike a TypeOf test.
                If ctrl.GetType Is GetType(Label) Then
                    Dim label As Label = CType(ctrl, Label)

                    If label.BorderStyle = BorderStyle.FixedSingle Then label.BorderStyle = BorderStyle.None

                End If
            Next
            For Each ctrl As Control In grpApproval.Controls
                If ctrl.GetType Is GetType(Label) Then
                    Dim label As Label = CType(ctrl, Label)

                    If label.BorderStyle = BorderStyle.FixedSingle Then label.BorderStyle = BorderStyle.None

                End If
            Next
            Return
        Catch ex As System.Exception
            ' Just gobble up Exception

        End Try

    End Sub
    ''' <summary>
    ''' Merges the levels just validated into the per-form cache; a level already present keeps its
    ''' first value and is never overwritten, and a null validation object or request dictionary
    ''' adds nothing.
    ''' </summary>
    Private Sub UpdatePasswordValidationCache(pv As frmIA1200Login.PasswordValidation)
        If pv IsNot Nothing AndAlso pv.RequestDic IsNot Nothing Then
            For Each entry In pv.RequestDic
                If Not CachedPasswordValidationResult.ContainsKey(entry.Key) Then
                    CachedPasswordValidationResult.Add(entry.Key, entry.Value)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns the cached result for a level; for an unseen level, Return Nothing in a Boolean
    ''' function yields False, so SaveCurrentData treats it as needing a password. Example: cache
    ''' {1: True} gives True for level 1 and False for level 2.
    ''' </summary>
    Private Function GetCachedValidationResult(level As Integer) As Boolean
        With CachedPasswordValidationResult
            If .ContainsKey(level) Then
                Return .Item(level)
            End If
        End With
        Return Nothing
    End Function
    ''' <summary>
    ''' Account formatter given the district's masks in PeformStartupChores; the grid fill code uses
    ''' it to format each item's account class string.
    ''' </summary>
    Private _acctDummy As New GUI.Controls.TELTANORAccountClass
    Public ReadOnly Property AcctDummy() As GUI.Controls.TELTANORAccountClass
        Get
            Return _acctDummy
        End Get
    End Property
    ''' <summary>
    ''' Lives as long as this form instance, keyed by approval level 1 to 3, so a level whose
    ''' password was accepted is not asked for again while the form stays open.
    ''' </summary>
    Private Property CachedPasswordValidationResult As New Generic.Dictionary(Of Integer, Boolean)
    Public Property CurrAcctControl() As String
        Get
            Return _currAcctControl
        End Get
        Set(ByVal value As String)
            _currAcctControl = value
        End Set
    End Property
    Public Property CurrFYControlRecord() As MasterfileBroker.FY_CONTROLRecord
        Get
            Return _currFYControlRecord
        End Get
        Set(ByVal value As MasterfileBroker.FY_CONTROLRecord)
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
    Public Property CurrOdometersProgoptions() As MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords
        Get
            Return _currOdometersProgoptions
        End Get
        Set(ByVal value As MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords)
            _currOdometersProgoptions = value
        End Set
    End Property
    ''' <summary>
    ''' TryCast yields Nothing rather than throwing when the base record is not an ISSUERecord.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.ISSUERecord
        Get
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.ISSUERecord)
        End Get
    End Property
    ''' <summary>
    ''' Gives the same value as CurrMFRecord, including Nothing when no issue record is loaded.
    ''' </summary>
    Public ReadOnly Property CurrIssueRecord() As MasterfileBroker.ISSUERecord
        Get
            If CurrMFRecord Is Nothing Then
                Return Nothing
            Else
                Return CurrMFRecord
            End If
        End Get
    End Property
    Public Property CurrWH() As MasterfileBroker.WAREHOUSERecord
        Get
            Return _currWH
        End Get
        Set(ByVal value As MasterfileBroker.WAREHOUSERecord)
            _currWH = value
        End Set
    End Property
    Public ReadOnly Property CurrDist() As String
        Get
            Return _currDist
        End Get
    End Property
    Public Property CurrFY() As MasterfileBroker.FiscalYear
        Get
            Return _currFY
        End Get
        Set(ByVal value As MasterfileBroker.FiscalYear)
            _currFY = value
        End Set
    End Property
    ''' <summary>
    ''' Moves to the next search grid row only when the save returns True; a failed or cancelled
    ''' password check keeps the current issue on screen, and exceptions are ignored.
    ''' </summary>
    Protected Overrides Sub SaveAndNext()
        Try
            If SaveData() Then DoNavigation(tsbNext.Name)
        Catch ex As System.Exception
            ' Just ignore

        End Try

    End Sub
    ''' <summary>
    ''' Navigates the main form's issue approval search grid, not this form's item grid: it derives
    ''' a target index from the current row and the button name, then displays the issue tagged on
    ''' that row. It exits quietly when the search control is hidden, the grid is empty or the move
    ''' would not change the row.
    ''' </summary>
    Protected Overrides Sub DoNavigation(ByVal ctrlName As String)
        ' Find out if issue approvals search grid control is available
        ' (has been created)
        Try
            If Not EntryPoint._mainForm.CtrlIssueApprovalSearch.Visible Then Exit Sub
            Dim grdSearchResults As TELTANORGridNET = EntryPoint._mainForm.CtrlIssueApprovalSearch.grdSearchResults
            If grdSearchResults.RowCount <= 0 Then Exit Sub
            ' Get currently seleted row.
            Dim selectedRow As Integer = 0

            ' Note: specifically do not check for grid.Rows.Count = 0; we just
            ' want the currently selected row.
            Dim currentRow As DataGridViewRow = grdSearchResults.CurrentRow
            ' With no current row, selectedRow stays 0, so moves are computed from the first row.
            If currentRow IsNot Nothing Then
                selectedRow = currentRow.Index
            End If
            Try
                ' The button is recognised by substring, and anything not containing First,
                ' Previous or Next is treated as Last. With 5 rows and current row 2: Previous
                ' goes to 1, Next to 3, Last to 4; at row 4, Next and Last exit without a change.
                If ctrlName.Contains("First") Then
                    If selectedRow = 0 Then Exit Sub
                    selectedRow = 0

                ElseIf ctrlName.Contains("Previous") Then
                    If selectedRow = 0 Then Exit Sub
                    selectedRow -= 1

                ElseIf ctrlName.Contains("Next") Then
                    If selectedRow = (grdSearchResults.RowCount - 1) Then
                        Exit Sub
                    End If
                    selectedRow += 1
                Else
                    ' if it's not first, previous or next, it's last
                    If selectedRow = (grdSearchResults.RowCount - 1) Then
                        Exit Sub
                    End If
                    selectedRow = grdSearchResults.RowCount - 1
                End If
                ' We expect that the row's Tag property will contain a 
                ' MasterfileRecordBase object.
                Dim mfr As MasterfileBroker.ISSUERecord = Nothing
                Try
                    ' A row whose Tag is not an ISSUERecord gives Nothing, and the current record
                    ' stays on screen.
                    mfr = TryCast(grdSearchResults.Rows(selectedRow).Tag, MasterfileBroker.ISSUERecord)

                    ' Use early out when Next() is called at last record or Previous() at 1st record
                    If mfr Is Nothing Then Exit Try
                    If mfr Is Nothing Then Exit Try
                    ' The grid is moved before the record is swapped because DisplayData reads the
                    ' search grid's current row for the pending checkbox states.
                    grdSearchResults.GoToRow(selectedRow)
                    CurrMasterfileRecord = mfr
                    ' cause updating of form with new record
                    DisplayData()

                Catch exGrdSearchResult As System.Exception
                    ' Just gobble exception

                End Try

            Catch ex As System.Exception
                ' Just gobble exception

            End Try

        Catch ex As System.Exception
            ' Just gobble up exception

        End Try

    End Sub
    ''' <summary>
    ''' Set only after a successful approval update; the FormClosing handler turns it into
    ''' DialogResult.OK so the caller can tell something changed.
    ''' </summary>
    Private _dataChanged As Boolean
    Public Property DataChanged() As Boolean
        Get
            Return _dataChanged
        End Get
        Private Set(ByVal value As Boolean)
            _dataChanged = value
        End Set
    End Property

    ''' <summary>
    ''' Passes straight through to the base; the checkbox handler sets it and SaveCurrentData reads
    ''' it.
    ''' </summary>
    Public Overrides Property IsDirty() As Boolean
        Get
            Return MyBase.IsDirty
        End Get
        Set(ByVal value As Boolean)
            MyBase.IsDirty = value
        End Set
    End Property

    ''' <summary>
    ''' Calls the base first, then shows and enables inspect/track stock and hides the issue items
    ''' and auto-copy items. An exception skips all later steps, so a failure before
    ''' InitDescriptionDictionaries leaves the dictionaries empty and the description labels show
    ''' only their prefixes.
    ''' </summary>
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()
        Try
            ' Remove some toolbar controls
            tss1.Visible = True

            csmInspectStock.Visible = True
            csmTrackStock.Visible = True
            tss2.Visible = True
            tsbInspectStock.Visible = True
            tsbTrackStock.Visible = True
            tsbInspectStock.Enabled = True
            tsbTrackStock.Enabled = True
            tsmIssueItems.Visible = False
            tsmAutoCopyDefaultAccount.Visible = False
            tsmAutoCopyDefaultAccount.Enabled = False

            ' Remove borders around labels
            RemoveLabelBorders()

            ' Display collapsed DateTimePicker controls
            ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle.Collapsed)

            ' Clear date pickers on form

            ClearDatesOnForm(Me)

            ' Set up account classes' masks
            SetUpAccountClass(AcctDummy, __GlobalDistrict.Value)
            ' Set account grid column headers for account classes
            grdSearchResults.Columns.Item(16).HeaderText = Trim(__GlobalDistrict.Value.AcctTitle)
            ' Don't WordWrap for TELTANORGridNET column
            grdSearchResults.Columns.Item(16).HeaderCell.Style.WrapMode = DataGridViewTriState.False
            ' Column 16 is the account class column that the grid fill code formats with
            ' AcctDummy; its header takes the district's account title, and wrapping is turned off
            ' in both header and cells.
            grdSearchResults.Columns.Item(16).DefaultCellStyle.WrapMode = DataGridViewTriState.False

            InitDescriptionDictionaries()
            ' Reset so a freshly opened form closes with DialogResult.Cancel unless a save
            ' succeeds.
            Me.DataChanged = False

        Catch ex As System.Exception
            ' Just gobble up exception

        End Try

    End Sub

    ''' <summary>
    ''' Copies the menu item's check state into the global setting; the menu item itself is hidden
    ''' and disabled by the startup chores.
    ''' </summary>
    Protected Overrides Sub AutoCopyDefaultAccount(ByVal sender As Object, ByVal e As System.EventArgs)
        __SettingsAutoCopyDefaultAccount = tsmAutoCopyDefaultAccount.Checked

    End Sub
    ''' <summary>
    ''' Empty, so DisplayData clears nothing through it; labels it sets conditionally, such as the
    ''' site label, keep their previous text when the condition fails.
    ''' </summary>
    Overrides Sub ClearForm()
        Return

    End Sub
    ''' <summary>
    ''' Runs the base display first and exits when no record is loaded. It disables the form while
    ''' labels, approval levels, site and items are loaded, and re-enables it and clears the status
    ''' text at the end of the Try.
    ''' </summary>
    Overrides Sub DisplayData()
        MyBase.DisplayData()
        If CurrMasterfileRecord Is Nothing Then Exit Sub
        Try
            ' Clear form
            DisplayStatus("Initializing...please wait")

            ' Notify main form
            DisplayStatusInMainForm(Me, EventArgs.Empty, "Initializing...please wait")
            Me.Enabled = False
            ClearForm()

            Dim searchGrid As TELTANORGridNET = EntryPoint._mainForm.CtrlIssueApprovalSearch.grdSearchResults
            ' Pending checkbox states come from this row of the search grid, so its current row
            ' must match the displayed issue; a null CurrentRow throws here and the outer Catch
            ' ends the display.
            Dim iRow As Integer = searchGrid.CurrentRow.Index
            ' Each label's Tag holds its caption prefix, and the text is that prefix followed by
            ' the value.
            lblFY.Text = CStr(lblFY.Tag) & CurrMFRecord.YrNo
            lblWH.Text = CStr(lblWH.Tag) & CurrMFRecord.WhNo & "/"

            With CurrMFRecord
                ' The warehouse record is fetched once and cached on the issue record, so later
                ' displays of the same record make no server call for it.
                If .TheWHRecord Is Nothing Then
                    .TheWHRecord = TryCast(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, .WhNo)), MasterfileBroker.WAREHOUSERecord)
                End If
                If .TheWHRecord IsNot Nothing Then lblWH.Text += Trim(.TheWHRecord.Name)

            End With

            lblIssueNo.Text = CStr(lblIssueNo.Tag) & CurrMFRecord.IssueNo
            With CurrMFRecord
                If CurrMFRecord IsNot Nothing Then
                    lblIssueDate.Text = CStr(lblIssueDate.Tag) & GetDateInStandardTELTANORFomat(.DateStamp)
                    lblIssueDescription.Text = .Desc

                    lblAcctCtrl.Text = CStr(lblAcctCtrl.Tag) & GetAcctCtrlDescription(.AcctControl)
                    lblGLMode.Text = CStr(lblGLMode.Tag) & GetGLModeDescription(.GLMode)
                    Dim statusText As String = Nothing
                    Dim level As Integer
                    Dim chk As TELTANORCheckBox
                    Dim lbl As Label
                    ' Levels 0 to 2 map to controls suffixed _1 to _3. "N" unchecks, hides and
                    ' shows "Not required"; "A" checks, hides and shows the approver; "P" shows
                    ' the checkbox with its state taken from the search grid. Any other status
                    ' leaves both controls as they were. Example: level index 1 pending uses
                    ' chkApproval_2 and search grid column 5.
                    For level = 0 To 2
                        chk = CType(grpApproval.Controls.Item("chkApproval_" & (level + 1).ToString), TELTANORCheckBox)
                        lbl = CType(grpApproval.Controls.Item("lblApprovalStatus_" & (level + 1).ToString), Label)
                        statusText = .ApprovalStatus(level)
                        If statusText = "N" Then
                            chk.Checked = False
                            chk.Visible = False
                            lbl.Text = "Not required"

                        ElseIf statusText = "A" Then
                            chk.Checked = True
                            chk.Visible = False
                            statusText = "Approved by " & .ApprOprId(level)
                            ' Date and time are appended only when an approval date is set, giving
                            ' for example "Approved by <id> on <date> at <time>"; otherwise only
                            ' the operator is shown.
                            If Not isZeroDate(.ApprovalDate(level)) Then
                                statusText += " on " & GetDateInStandardTELTANORFomat(.ApprovalDate(level))
                                statusText += " at " & MakeTime(.ApprovalTime(level))

                            End If
                            lbl.Text = statusText

                        ElseIf statusText = "P" Then
                            ' Checked is assigned before Visible, so whether CheckedChanged writes
                            ' back to the search grid depends on the visibility left from the
                            ' previous display.
                            chk.Checked = CBool(searchGrid.GetCellValue(level + 4, iRow))
                            chk.Visible = True
                            lbl.Text = "Pending approval"

                        End If

                    Next
                End If

            End With

            Try
                With CurrMFRecord
                    ' A failed site fetch is ignored; the site label then keeps its earlier text
                    ' and the grid's site columns stay empty.
                    If .TheSiteRecord Is Nothing Then .TheSiteRecord = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.SITEGetParms(CurrMFRecord.DiNo, CurrMFRecord.SiteNo))
                End With

            Catch ex As Exception
                ' Ignore 

            End Try

            Dim site As MasterfileBroker.SITERecord = CurrMFRecord.TheSiteRecord
            If site IsNot Nothing Then lblSiteNo.Text = CStr(lblSiteNo.Tag) & site.No & "/" & site.Name
            Dim iLine As Integer = 0
            With CurrMFRecord
                ' Item lines are fetched once per record and cached on it; after a save the same
                ' record object is reused, so its items are not fetched again.
                If .ItemRecords Is Nothing Then
                    Dim issueParms As New MasterfileBroker.MasterfileGetParms.IssueHeaderAndDetailGetParms(__GlobalDistrict.DistNo, .WhNo, .YrNo, .IssueNo)
                    .ItemRecords = MasterfileBroker.GetIssueItemRecords(EntryPoint._MySocketProxy, issueParms)
                End If
            End With


            ' This is the form's own item grid, separate from the main form's search grid even
            ' though both are named grdSearchResults.
            With grdSearchResults
                ' Clear grid.
                .ClearGrid()

                ' Grid has just been cleared
                If CurrMFRecord.ItemRecords IsNot Nothing Then

                    ' Each row repeats header values in columns 0 to 6 and item values in 7 to 26;
                    ' quantities use __DecPrec decimals in width 9, and empty dates are left
                    ' blank.
                    For Each issueItemRec As MasterfileBroker.ISSUE_ITEMRecord In CurrMFRecord.ItemRecords

                        .AddRow()
                        .SetCellValue(0, iLine, CurrMFRecord.WhNo)
                        .SetCellValue(1, iLine, CurrMFRecord.YrNo)

                        ' Issue No
                        .SetCellValue(2, iLine, CurrMFRecord.IssueNo)
                        Dim dateStampValue As DateTime = CurrMFRecord.DateStamp
                        If Not isZeroDate(dateStampValue) Then
                            .SetCellValue(3, iLine, GetDateInStandardTELTANORFomat(dateStampValue))
                        End If

                        ' Issue description
                        .SetCellValue(4, iLine, Trim(CurrMFRecord.Desc))

                        ' Site
                        If CurrMFRecord.TheSiteRecord IsNot Nothing Then
                            .SetCellValue(5, iLine, CurrMFRecord.TheSiteRecord.No)
                            .SetCellValue(6, iLine, Trim(CurrMFRecord.TheSiteRecord.Name))
                        End If

                        .SetCellValue(7, iLine, issueItemRec.LineNo)
                        .SetCellValue(8, iLine, issueItemRec.SkNo)
                        .SetCellValue(9, iLine, issueItemRec.StockLongDescription)
                        .SetCellValue(10, iLine, FormatNumericString(issueItemRec.UnitPrice, "#0.0000"))
                        .SetCellValue(11, iLine, GetFormattedNumericValue(issueItemRec.OrderAmt, __DecPrec, 9, True))
                        .SetCellValue(12, iLine, FormatNumericString(issueItemRec.TotalCost, "#,##0.00"))
                        .SetCellValue(13, iLine, issueItemRec.UnitOfIssue)
                        .SetCellValue(14, iLine, GetStatusDescription(Trim(issueItemRec.Status)))
                        .SetCellValue(15, iLine, issueItemRec.PLNo)

                        ' Format account class
                        Dim acctClass As String = AcctDummy.FormatAcct(issueItemRec.AcctClass)
                        .SetCellValue(16, iLine, acctClass)
                        .SetCellValue(17, iLine, GetFormattedNumericValue(issueItemRec.QtyBackIssued, __DecPrec, 9, True))
                        .SetCellValue(18, iLine, GetFormattedNumericValue(issueItemRec.QtyBIRecvd, __DecPrec, 9, True))
                        .SetCellValue(19, iLine, GetFormattedNumericValue(issueItemRec.CancelAmt, __DecPrec, 9, True))
                        .SetCellValue(20, iLine, GetFormattedNumericValue(issueItemRec.CreditAmt, __DecPrec, 9, True))
                        .SetCellValue(21, iLine, GetFormattedNumericValue(issueItemRec.NetQtyIssued, __DecPrec, 9, True))
                        .SetCellValue(22, iLine, Trim(issueItemRec.AddedBy))
                        dateStampValue = issueItemRec.DateAdded
                        If Not isZeroDate(dateStampValue) Then
                            .SetCellValue(23, iLine, GetDateInStandardTELTANORFomat(dateStampValue))
                        End If
                        .SetCellValue(24, iLine, Trim(issueItemRec.ChangedBy))
                        dateStampValue = issueItemRec.DateChanged
                        If Not isZeroDate(dateStampValue) Then
                            .SetCellValue(25, iLine, GetDateInStandardTELTANORFomat(dateStampValue))
                        End If
                        .SetCellValue(26, iLine, MakeTime(issueItemRec.TimeStamp))

                        ' Keep reference to record
                        .Rows(iLine).Tag = issueItemRec
                        iLine += 1

                    Next

                    ' Make first row current row
                    If .RowCount > 0 Then .GoToRow(0)

                End If

            End With

            ' Reached only when nothing above threw; TrackDataChange is turned on here so later
            ' checkbox changes mark the form dirty.
            Me.Enabled = True
            Me.TrackDataChange = True
            DisplayStatus(Nothing)
            DisplayStatusInMainForm(Me, EventArgs.Empty, Nothing)

        Catch ex As System.Exception
            ' Just gobble up exception

        End Try

    End Sub
    ''' <summary>
    ''' Fills the item grid straight from the database structures behind the issue and site records.
    ''' Credited lines are styled bold when credits are allowed and italic red otherwise; quantities
    ''' use 2 decimals when __IsQDBI is set and 0 otherwise, and column 20 shows IssueCredits.
    ''' </summary>
    Private Sub PopulateIssueItems(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Unbound columns
        Try
            ' Clear grid
            grdSearchResults.ClearGrid()

            ' Grid has just been cleared
            If CurrIssueRecord Is Nothing Then Exit Sub
            If CurrIssueRecord.ItemRecords Is Nothing Then Exit Sub

            Dim dbIssue As TELTANORSystem.Databases.STRSYS.ISSUE = CType(CurrMFRecord.Value, TELTANORSystem.Databases.STRSYS.ISSUE)
            ' Starts as an empty SITE so columns 5 and 6 can still be written when the issue has
            ' no site record.
            Dim dbSite As New TELTANORSystem.Databases.STRSYS.SITE


            If CurrIssueRecord.TheSiteRecord IsNot Nothing Then
                dbSite = CType(CurrIssueRecord.TheSiteRecord.Value, TELTANORSystem.Databases.STRSYS.SITE)
            End If
            Dim iNumDec As Integer = IIf(__IsQDBI, 2, 0)
            Dim iLine As Integer = 0
            With grdSearchResults
                For Each issueItemRec As MasterfileBroker.ISSUE_ITEMRecord In CurrIssueRecord.ItemRecords

                    .AddRow()

                    ' Format issue item in red and italicized if it has been credited
                    If issueItemRec.IssueCredits > 0 Then
                        If issueItemRec.CreditsAllowed Then
                            ' bold regular black
                            .Rows.Item(.RowCount - 1).DefaultCellStyle.Font = New Font(.DefaultCellStyle.Font, FontStyle.Bold)
                            .Rows.Item(.RowCount - 1).DefaultCellStyle.ForeColor = .DefaultCellStyle.ForeColor
                        Else
                            ' italic red
                            .Rows.Item(.RowCount - 1).DefaultCellStyle.Font = New Font(.DefaultCellStyle.Font, FontStyle.Italic)
                            .Rows.Item(.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
                        End If

                    Else
                        .Rows.Item(.RowCount - 1).DefaultCellStyle.Font = New Font(.DefaultCellStyle.Font, FontStyle.Regular)
                        .Rows.Item(.RowCount - 1).DefaultCellStyle.ForeColor = .DefaultCellStyle.ForeColor
                    End If

                    .SetCellValue(0, iLine, dbIssue.WhNo)
                    .SetCellValue(1, iLine, dbIssue.YrNo)
                    .SetCellValue(2, iLine, dbIssue.No)
                    Dim dateStampValue As DateTime = dbIssue.DateStamp
                    If Not isZeroDate(dateStampValue) Then
                        .SetCellValue(3, iLine, GetDateInStandardTELTANORFomat(dateStampValue))
                    End If
                    .SetCellValue(4, iLine, Trim(dbIssue.Desc))
                    .SetCellValue(5, iLine, dbSite.No)
                    .SetCellValue(6, iLine, Trim(dbSite.Name))
                    .SetCellValue(7, iLine, issueItemRec.LineNo)
                    .SetCellValue(8, iLine, issueItemRec.SkNo)
                    .SetCellValue(9, iLine, issueItemRec.StockLongDescription)
                    .SetCellValue(10, iLine, FormatNumericString(issueItemRec.UnitPrice, "#0.0000"))
                    .SetCellValue(11, iLine, GetFormattedNumericValue(issueItemRec.OrderAmt, iNumDec, 9, True))
                    .SetCellValue(12, iLine, FormatNumericString(issueItemRec.TotalCost, "#,##0.00"))
                    .SetCellValue(13, iLine, issueItemRec.UnitOfIssue)
                    .SetCellValue(14, iLine, GetStatusDescription(Trim(issueItemRec.Status)))
                    .SetCellValue(15, iLine, issueItemRec.PLNo)

                    ' Format account class
                    Dim acctClass As String = AcctDummy.FormatAcct(issueItemRec.AcctClass)
                    .SetCellValue(16, iLine, acctClass)

                    .SetCellValue(17, iLine, GetFormattedNumericValue(issueItemRec.QtyBackIssued, iNumDec, 9, True))
                    .SetCellValue(18, iLine, GetFormattedNumericValue(issueItemRec.QtyBIRecvd, iNumDec, 9, True))
                    .SetCellValue(19, iLine, GetFormattedNumericValue(issueItemRec.CancelAmt, iNumDec, 9, True))
                    .SetCellValue(20, iLine, GetFormattedNumericValue(issueItemRec.IssueCredits, iNumDec, 9, True))
                    .SetCellValue(21, iLine, GetFormattedNumericValue(issueItemRec.NetQtyIssued, iNumDec, 9, True))
                    .SetCellValue(22, iLine, Trim(issueItemRec.AddedBy))
                    dateStampValue = issueItemRec.DateAdded
                    If Not isZeroDate(dateStampValue) Then
                        .SetCellValue(23, iLine, GetDateInStandardTELTANORFomat(dateStampValue))
                    End If
                    .SetCellValue(24, iLine, Trim(issueItemRec.ChangedBy))
                    dateStampValue = issueItemRec.DateChanged
                    If Not isZeroDate(dateStampValue) Then
                        .SetCellValue(25, iLine, GetDateInStandardTELTANORFomat(dateStampValue))
                    End If
                    .SetCellValue(26, iLine, MakeTime(issueItemRec.TimeStamp))

                    ' Keep reference to record
                    .Rows(iLine).Tag = issueItemRec
                    iLine += 1

                Next

                ' Make first row current row
                If .RowCount > 0 Then .GoToRow(0)

            End With

        Catch ex As System.Exception
            ' Just gobble up exception

        End Try

    End Sub
    ''' <summary>
    ''' After the base applies the mode, inspect, save-and-return, save-and-stay, add and delete are
    ''' disabled and the navigation buttons are enabled; errors are ignored.
    ''' </summary>
    Overrides Sub SetFormMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)
        Try
            tsbInspect.Enabled = False
            tsbSaveAndReturn.Enabled = False
            tsbSaveAndStay.Enabled = False
            tsbAdd.Enabled = False
            tsbDelete.Enabled = False

            ' Enable/disable navigation buttons
            EnableDisableNavigationButtons(True)

        Catch ex As System.Exception
            ' Just ignore

        End Try

    End Sub

    ''' <summary>
    ''' Left empty so no control takes focus when the mode changes.
    ''' </summary>
    Protected Overrides Sub BringFocusToControlAccordingToMode()

    End Sub

    ''' <summary>
    ''' Returns True with no checks; the real checks happen inside SaveCurrentData.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Returns True when nothing is dirty or no level is ticked. Otherwise it builds one update
    ''' item for the current issue with "A" for each ticked visible level, asks for passwords for
    ''' levels not already cached, and sends the update. On success it copies the refreshed approval
    ''' fields into the current record, redisplays it and sets DataChanged.
    ''' </summary>
    Private Function SaveCurrentData() As Boolean
        If Not IsDirty Then
            ' Don't bother about saving data
            ' if there are no changes
            DisplayStatus("No changes detected")
            Return True
        End If
        Dim pwValidation As New frmIA1200Login.PasswordValidation
        Dim parms As New MasterfileBroker.IssueApprovalsUpdateParms
        Dim item As MasterfileBroker.IssueApprovalsUpdateDef = Nothing
        ' Commits any pending cell edit in the item grid before the checkboxes are read.
        grdSearchResults.EndEdit()
        ' Build the parms
        ' If any checkbox on group box "grpApproval" is checked and if the same
        ' checkbox on group box "GroupBox2" is not checked and editable,
        ' then that means user wants to update approval on IssueApproval table.
        ' 
        ' The following code checks this condition and builds IssueApprovalsUpdate  
        ' accordingly.

        Dim approvedLevels() As Integer = Nothing
        Dim approvedLevelCount As Integer = 0
        item = Nothing
        ' Only visible checkboxes count, and DisplayData shows a checkbox only for a pending
        ' level. Example: levels 1 and 3 pending and ticked give ApprFlags(0) = "A", ApprFlags(2)
        ' = "A" and approvedLevels {1, 3}.
        For level As Integer = 1 To 3
            Dim chk As TELTANORCheckBox = CType(grpApproval.Controls.Item("chkApproval_" & (level).ToString), TELTANORCheckBox)
            If chk.Visible AndAlso chk.Checked Then
                ' If this approval level flag is approved by user, we should update the unique 
                ' Issue level requirance (if any)
                Dim issueLevel As MasterfileBroker.ISSUERecord = CurrMFRecord
                If issueLevel IsNot Nothing Then
                    If item Is Nothing Then
                        item = New MasterfileBroker.IssueApprovalsUpdateDef(issueLevel.WhNo, issueLevel.YrNo, issueLevel.IssueNo, issueLevel.SiteNo)
                    End If
                    item.ApprFlags(level - 1) = "A"

                    ' Record which level need to be checked if there is Issue level
                    ' requirement exist, which is not validatable by item level
                    ' With regard to lowwer level requirement.
                    If approvedLevelCount = 0 Then
                        ' Each newly ticked level grows the array by one slot with ReDim Preserve;
                        ' the IndexOf check keeps a level from being recorded twice.
                        ReDim Preserve approvedLevels(approvedLevelCount)
                        approvedLevels(approvedLevelCount) = level

                        ' This is the first level thta user want to change approval flag.
                        approvedLevelCount += 1
                    Else
                        If Array.IndexOf(approvedLevels, level) < 0 Then
                            ReDim Preserve approvedLevels(approvedLevelCount)
                            approvedLevels(approvedLevelCount) = level

                            approvedLevelCount += 1

                        End If

                    End If

                End If

            End If

        Next

        ' At most one update item is added, for the issue on screen.
        If item IsNot Nothing Then

            parms.AddItem(item)

        End If

        ' Currently group box "grpApproval" only Has Approval status assigned to 
        ' Issue level.   Even though the stored procedure IA2200 supports provision
        ' of having IssueApproval Table, integrating "Approval flag change" Parms, 
        ' that design is not being implemeted.   
        ' 
        ' Note: According to IssueApprovals Table, the approval status can be recoreded
        ' at 2 levels which are Issue level and Issue Item level.   Although all flags
        ' being update at this screen are on Issue Level.

        ' Dependent on the highest level requirement of Issue header. (1 is Highest and 3 is lowest)

        Dim needValidatePassword As Boolean = False
        Dim checkingLevel As Integer
        If approvedLevels IsNot Nothing Then
            ' Sort approvedLevels array if it is not nothing.
            ' The validation should begins with highest Issue level requirement.
            ' If it use the highest issue requirement to validate 
            ' the password, it is not necessary to use other password to validate.
            Array.Sort(approvedLevels)

            ' Every uncached level in the sorted list is requested. Example: cache {1: True} and
            ' approved {1, 3} request only level 3; if all are cached, no password dialog appears.
            For Each checkingLevel In approvedLevels
                If Not GetCachedValidationResult(checkingLevel) Then
                    needValidatePassword = True
                    pwValidation.AddLevelRequest(checkingLevel)
                End If
            Next

        End If

        ' Return reult on button.
        If parms.ItemCount <= 0 Then
            ' if no change can be found on the approval flags.
            DisplayStatus("No changes in approval status were detected")
            Return True
        Else

            ' if the password validation haven't been proceeded or 
            ' have no intension to change approval flag, 
            ' procced to UI layer to ask user to enter password.
            If needValidatePassword Then
                ' Uses the login form's default instance; ValidatePasswords fills pwValidation and
                ' ShowDialog blocks until the user finishes. A failed or cancelled check returns
                ' False before anything is sent to the server.
                With frmIA1200Login
                    .ValidatePasswords(Me, EventArgs.Empty, pwValidation, False)
                    .ShowDialog()
                    If Not pwValidation.IsAllOK Then
                        DisplayStatus("Failed to validate approval password(s)")
                        Return False
                        ' Exit function if you cancel the validation process or you can not pass the validation
                    Else
                        ' Cache the password validation result for the subsequently step.
                        UpdatePasswordValidationCache(pwValidation)
                    End If
                End With
            End If
            Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.UpdateIssueApprovals(EntryPoint._MySocketProxy, parms)
            If result.IsSuccessful Then
                DisplayStatus("Approval flag(s) updated successfully")
                Try
                    ' Retrieve a single item from the grid here.
                    ' Note: It's an issue header but not item.

                    ' Temporary store orginal propery
                    Dim theIssueRec As MasterfileBroker.ISSUERecord = MasterfileBroker.GetIssueHeaderRecords(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.IssueHeaderAndDetailGetParms(CurrMFRecord.DiNo, CurrMFRecord.WhNo, CurrMFRecord.YrNo, CurrMFRecord.IssueNo)).FirstOrDefault

                    ' Temporary store orginal propery(rename, only use to synchronize the change)
                    Dim theOriIssueRec As MasterfileBroker.ISSUERecord = CurrMasterfileRecord
                    ' Refresh the Data
                    If theIssueRec IsNot Nothing Then
                        With theOriIssueRec
                            For counter = 0 To 2
                                .ApprovalStatus(counter) = theIssueRec.ApprovalStatus(counter)
                            Next
                            .ApprOprId = theIssueRec.ApprOprId
                            .ApprovalDate = theIssueRec.ApprovalDate
                            .ApprovalTime = theIssueRec.ApprovalTime
                        End With
                    End If
                    ' Preserve the change.
                    CurrMasterfileRecord = theOriIssueRec

                    DisplayData()
                    DataChanged = True
                Catch

                End Try
            Else
                ' The server's message, trimmed, is appended when present, for example "Failed to
                ' update approval status flag(s): <message>".
                Dim errMsg As String = "Failed to update approval status flag(s)"
                If Not String.IsNullOrEmpty(result.ServerMessage) Then
                    errMsg += ": " & Trim(result.ServerMessage)
                End If
                DisplayStatus(errMsg)
            End If
            ' Reports only the server result; a failure while refreshing the display above is
            ' swallowed and does not change it.
            Return result.IsSuccessful


        End If

    End Function
    Overrides Function SaveData() As Boolean
        Return SaveCurrentData()

    End Function

    ''' <summary>
    ''' Deleting is not offered from this form, so it always returns False.
    ''' </summary>
    Overrides Function DeleteData() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reads nothing back from the controls; approval changes travel through the checkboxes and
    ''' SaveCurrentData instead.
    ''' </summary>
    Overrides Sub GetData()

        With CurrClonedMasterfileRecord

        End With

    End Sub
    ''' <summary>
    ''' Uses this form's current item row: the stock record is fetched by district, warehouse, year
    ''' and stock number on first use and cached on the item, then passed to the stock inspect
    ''' launcher. No current row shows a message; a row without an item tag does nothing.
    ''' </summary>
    Protected Overrides Sub InspectStockItem(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim grdSearchRow As DataGridViewRow = Nothing
        Try
            grdSearchRow = grdSearchResults.CurrentRow
        Catch ex As Exception
            ' don't do anything
        End Try

        If grdSearchRow IsNot Nothing Then
            Dim item As MasterfileBroker.ISSUE_ITEMRecord = Nothing
            Try
                item = TryCast(grdSearchRow.Tag, MasterfileBroker.ISSUE_ITEMRecord)
            Catch ex As Exception
                'don't do anything
            End Try
            If item IsNot Nothing Then
                Dim stock As MasterfileBroker.STOCKRecord

                ' Fix problem with getting appropriate stock record for issue item
                If item.TheStockRecord Is Nothing Then
                    Dim stockParms As New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, item.WhNo, item.YrNo, item.SkNo)
                    item.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, stockParms)
                End If

                stock = item.TheStockRecord

                ' Call function to launch Inspect stock form.
                LaunchStockInspect(Me, stock)
            End If
        Else
            MsgBox("Please select an issue item on the grid to inspect the corresponding stock item", MsgBoxStyle.Exclamation, "Select issue item")
        End If

    End Sub

    ''' <summary>
    ''' Same lookup and caching as InspectStockItem, but launches stock tracking; both share the
    ''' item's cached stock record.
    ''' </summary>
    Protected Overrides Sub TrackStockItem(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim grdSearchRow As DataGridViewRow = Nothing
        Try
            grdSearchRow = grdSearchResults.CurrentRow
        Catch ex As Exception
            ' don't do anything
        End Try

        If grdSearchRow IsNot Nothing Then
            Dim item As MasterfileBroker.ISSUE_ITEMRecord = Nothing
            Try
                item = TryCast(grdSearchRow.Tag, MasterfileBroker.ISSUE_ITEMRecord)
            Catch ex As Exception
                'don't do anything
            End Try
            If item IsNot Nothing Then
                Dim stock As MasterfileBroker.STOCKRecord

                ' Fix problem with getting appropriate stock record for issue item
                If item.TheStockRecord Is Nothing Then
                    Dim stockParms As New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, item.WhNo, item.YrNo, item.SkNo)
                    item.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, stockParms)
                End If

                stock = item.TheStockRecord

                ' Call function to launch Track stock form
                LaunchStockTracking(Me, stock)
            End If
        Else
            MsgBox("Please select an issue item on the grid to track the corresponding stock item", MsgBoxStyle.Exclamation, "Select issue item")
        End If

    End Sub
    '-----------------------------------------------
    ' Context Menu Event handlers
    '-----------------------------------------------
    Private Sub csmInspectStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csmInspectStock.Click
        ' The context menu reuses the toolbar action, so both work on the item grid's current row.
        InspectStockItem(sender, e)
    End Sub

    Private Sub csmTrackStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csmTrackStock.Click
        ' Same as the inspect menu item, for stock tracking.
        TrackStockItem(sender, e)
    End Sub

    '-----------------------------------------------
    ' Change in field value sets form to "dirty" state
    ' if in "Add" or "Modify" mode
    '-----------------------------------------------
    Private Sub txtNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkApproval_1.CheckedChanged, chkApproval_2.CheckedChanged, chkApproval_3.CheckedChanged
        ' The form becomes dirty only outside display mode and after DisplayData has turned
        ' TrackDataChange on; this handler and chkApproval_1_CheckedChanged both handle the same
        ' three events.
        IsDirty = (Mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DISPLAY_MODE) AndAlso Me.TrackDataChange

    End Sub
    ''' <summary>
    ''' A right-click first moves the current row to the clicked cell's row, so the context menu
    ''' actions act on that item; clicks on headers, with row index -1 or a non-cell hit, change
    ''' nothing.
    ''' </summary>
    Private Sub grdSearchResults_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseDown
        ' Omit globals control hook here

        ' Ensure we're finding the correct row in the main form when
        ' a given row is right-clicked by "selecting" that row
        Try
            If e.Button = MouseButtons.Right Then
                Dim hti As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
                If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.RowIndex >= 0 Then

                    Try
                        grdSearchResults.GoToRow(hti.RowIndex)

                    Catch ex As Exception
                        ' Just gobble exception

                    End Try

                End If

            End If

        Catch ex As System.Exception
            ' Just gobble up exception

        End Try

    End Sub

    Private Sub grdSearchResults_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseUp
        ' Omit globals control hook here

        ' Ensure we're finding the correct row in the main form when
        ' a given row is right-clicked by "selecting" that row
        Try
            If e.Button = MouseButtons.Right Then
                Dim hti As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
                If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.RowIndex >= 0 Then

                    ' The menu opens on mouse up at the click point, after MouseDown has already
                    ' moved the current row.
                    cmsContext1.Show(grdSearchResults, New Point(e.X, e.Y))

                End If

            End If

        Catch ex As System.Exception
            ' Just gobble up exception

        End Try

    End Sub
    ''' <summary>
    ''' Mirrors a visible checkbox into the main form's search grid at column index+4 of its current
    ''' row, unless that cell is read-only. The level comes from the last character of the name, so
    ''' chkApproval_2 gives index 1 and column 5; this is the cell DisplayData reads for a pending
    ''' level, so a tick survives navigation and redisplay.
    ''' </summary>
    Private Sub chkApproval_1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkApproval_3.CheckedChanged, chkApproval_2.CheckedChanged, chkApproval_1.CheckedChanged
        Try
            Dim chk As GUI.Controls.TELTANORCheckBox = CType(sender, GUI.Controls.TELTANORCheckBox)
            If chk.Visible = False Then Exit Sub
            Dim flagIndex As Integer = CInt(chk.Name.Substring(chk.Name.Length - 1)) - 1
            Dim selectedRow As Integer = EntryPoint._mainForm.CtrlIssueApprovalSearch.grdSearchResults.CurrentRow.Index
            With EntryPoint._mainForm.CtrlIssueApprovalSearch.grdSearchResults
                If .Item(flagIndex + 4, selectedRow).ReadOnly = False Then
                    .SetCellValue(flagIndex + 4, selectedRow, chk.Checked)
                    .EndEdit()
                End If
            End With

        Catch ex As System.Exception
            ' Just gobble up exception

        End Try

    End Sub

    Private Sub frmIssueApprovalInfo_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Me.DataChanged Then
                ' OK tells the caller that at least one approval update succeeded while this form
                ' was open; Cancel means nothing was saved.
                Me.DialogResult = DialogResult.OK
            Else
                Me.DialogResult = DialogResult.Cancel
            End If

        Catch ex As System.Exception
            ' Don't do anything

        End Try

    End Sub

    Private Sub frmIssueApprovalInfo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Ctrl+1, Ctrl+2 and Ctrl+3, on the main or numeric keypad, toggle the matching
            ' level's checkbox when it is visible; the toggle raises CheckedChanged like a mouse
            ' click, so the dirty flag and the search grid write-back follow.
            If Not e.Control Then Exit Sub
            If e.KeyCode = Keys.D1 Or e.KeyCode = Keys.NumPad1 Then
                If chkApproval_1.Visible Then chkApproval_1.Checked = Not chkApproval_1.Checked
            ElseIf e.KeyCode = Keys.D2 Or e.KeyCode = Keys.NumPad2 Then
                If chkApproval_2.Visible Then chkApproval_2.Checked = Not chkApproval_2.Checked
            ElseIf e.KeyCode = Keys.D3 Or e.KeyCode = Keys.NumPad3 Then
                If chkApproval_3.Visible Then chkApproval_3.Checked = Not chkApproval_3.Checked
            End If

        Catch ex As System.Exception
            ' Don't do anything

        End Try

    End Sub

    Private Sub frmIssueApprovalInfo_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Try
            ' The record is loaded when the form is first shown rather than in the constructor;
            ' any error is ignored.
            Me.DisplayData()

        Catch ex As System.Exception
            ' Don't do anything

        End Try

    End Sub

End Class

' Supports a screen that looks up an issue by fiscal year, warehouse and issue number, then lets
' the user view and add credits against the issue's items. PerformSearch checks the three inputs
' with ValidateSearchParms and passes control to HandleIssueNoValidation. SortCreditRecords
' attaches fetched credits to items by line number. The add routines check warehouse parameters,
' credit allowance and whether an add screen is already open before showing a single or batch
' credit form. State is shared through CurrIssueRecord, CurrRecord, the description dictionaries
' and _MySocketProxy. PerformStartupChores must run first, because it fills the dictionaries, sets
' grid headers and resets the panel.
Option Explicit On
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls.TELTANORLabel
Imports TELTANORSystem.MasterfileComboPopulatorFactory
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class ucCreditsSearch
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Maps a GL mode code to its display text, e.g. "E" gives "E(Encumber on entry/Expense when
    ''' picked)". A Nothing or unknown code gives Nothing. Until InitDescriptionDictionaries has
    ''' run, every code gives Nothing.
    ''' </summary>
    Private Function GetGLModeDescription(ByVal glmode As String) As String
        If glmode Is Nothing Then Return Nothing

        ' ContainsKey is checked first because the Dictionary indexer throws KeyNotFoundException
        ' for a missing key.
        If _glModeDictionary.ContainsKey(glmode) = True Then
            Return _glModeDictionary(glmode)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same lookup pattern as the GL mode lookup, for account control codes "1" to "3". For
    ''' example, "2" gives "2(1 acct per issue)", and any other code gives Nothing.
    ''' </summary>
    Private Function GetAcctCtrlDescription(ByVal code As String) As String
        If code Is Nothing Then Return Nothing

        If _acctCtrlDictionary.ContainsKey(code) = True Then
            Return _acctCtrlDictionary(code)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Uses the same letters "E" and "X" as the GL mode map, but its own dictionary returns short
    ''' status words such as "Encumbered", not the GL mode text.
    ''' </summary>
    Private Function GetStatusDescription(ByVal status As String) As String
        If status Is Nothing Then Return Nothing

        If _statusDictionary.ContainsKey(status) = True Then
            Return _statusDictionary(status)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Checks FY, then warehouse, then issue number, and stops at the first failure. Each failure
    ''' shows a status message and returns False, and most of them also move focus to the offending
    ''' box. FormatNumericFields runs first so the checks see the formatted text.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        FormatNumericFields()

        ' Trim makes a value of only spaces count as empty.
        If String.IsNullOrEmpty(Trim(txtFY.Text)) = True Then
            DisplayStatusInMainForm("Please enter the FY")
            txtFY.Focus()
            Return False
        Else
            Dim fyToTest As String = Trim(txtFY.Text)

            ' The trimmed FY is what IsFYAccessible receives.
            If IsFYAccessible(fyToTest) = False Then
                DisplayStatusInMainForm(String.Format("You do not have access to FY: {0}", fyToTest))

                txtFY.Focus()
                Return False
            End If
        End If

        If String.IsNullOrEmpty(Trim(txtWH.Text)) = True Then
            DisplayStatusInMainForm("Please enter the warehouse number")
            txtWH.Focus()
            Return False
        Else
            ' A Nothing Tag on the warehouse name label is treated as an unknown warehouse. Unlike
            ' the other failures, this one leaves focus where it is.
            If lblWHName.Tag Is Nothing Then
                DisplayStatusInMainForm("This warehouse is not defined.")
                Return False
            End If

            If IsWarehouseAccessible(txtWH.Text) = False Then
                DisplayStatusInMainForm(String.Format("You do not have access to WH: {0}", txtWH.Text))
                txtWH.Focus()
                Return False
            End If
        End If

        If String.IsNullOrEmpty(Trim(txtIssueNo.Text)) = True Then
            DisplayStatusInMainForm("Please enter the Issue No")
            txtIssueNo.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Callers pass Nothing here, as PerformSearch and ClearSearchPanel do, before starting fresh
    ''' work.
    ''' </summary>
    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        _mainForm.DisplayStatus(msg)
    End Sub

    ''' <summary>
    ''' Runs the setup steps in a fixed order: column headers, the account class, the dictionaries,
    ''' the filter combo, the current warehouse and district, then ClearAll. An exception at any
    ''' step is swallowed and skips every later step, so the dictionaries may stay empty.
    ''' </summary>
    Public Sub PerformStartupChores()
        Try

            ' Search grid column 16 and credits grid column 14 take the trimmed account title of
            ' the global district as their header. Wrapping is turned off so the header and cells
            ' stay on one line.
            grdSearchResults.Columns.Item(16).HeaderText = Trim(__GlobalDistrict.Value.AcctTitle)
            grdSearchResults.Columns.Item(16).DefaultCellStyle.WrapMode = DataGridViewTriState.False
            grdSearchResults.Columns.Item(16).HeaderCell.Style.WrapMode = DataGridViewTriState.False

            grdCredits.Columns.Item(14).HeaderText = Trim(__GlobalDistrict.Value.AcctTitle)
            grdCredits.Columns.Item(14).DefaultCellStyle.WrapMode = DataGridViewTriState.False
            grdCredits.Columns.Item(14).HeaderCell.Style.WrapMode = DataGridViewTriState.False

            SetUpAccountClass(Me.acctDummy, __GlobalDistrict.Value)

            'Populate constants descriptions mapping
            Call InitDescriptionDictionaries()

            PopulateSearchOptionsCombo()

            ' The current warehouse comes from the global warehouse key. The current district
            ' comes from the user's district number.
            CurrWH = __GlobalWarehouse.Key

            Me.CurrDist = TELTANORClass.UserDiNo

            Try
                ClearAll()

                Me.txtIssueNo.Focus()

            Catch exInner As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Guarded by the GL mode count, so a second call adds nothing; Dictionary.Add throws on a
    ''' duplicate key. Only that one count is checked, so the three maps are expected to be filled
    ''' together.
    ''' </summary>
    Private Sub InitDescriptionDictionaries()
        If _glModeDictionary.Count <= 0 Then
            With _glModeDictionary
                .Add("E", "E(Encumber on entry/Expense when picked)")
                .Add("X", "X(Expense immediately on entry)")
            End With

            With _statusDictionary
                .Add("E", "Encumbered")
                .Add("X", "Expensed")
            End With

            With _acctCtrlDictionary
                .Add("1", "1(Collapse by acct)")
                .Add("2", "2(1 acct per issue)")
                .Add("3", "3(1 acct per item)")
            End With
        End If
    End Sub
    ''' <summary>
    ''' Clears the combo first so repeated calls do not duplicate the three options. Index 0, "Show
    ''' all issue items", is the default.
    ''' </summary>
    Private Sub PopulateSearchOptionsCombo()
        Try
            With Me.cmbDisplayFilter
                .Clear()
                .AddItem("Show all issue items")
                .AddItem("Show issue items with credits")
                .AddItem("Show issue items without credits")
                .SelectedIndex = 0
            End With
        Catch exInner As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fetches all credits for the issue by district, warehouse, year and issue number. Each credit
    ''' goes to the item whose 1-based position matches its LineNo. For example, LineNo "3" lands on
    ''' ItemRecords(2).
    ''' </summary>
    Private Sub SortCreditRecords(ByVal issueRec As ISSUERecord)
        If issueRec Is Nothing Then Exit Sub

        Dim creditParms As New MasterfileGetParms.CreditsGetParms(issueRec.DiNo, issueRec.WhNo, issueRec.YrNo, issueRec.IssueNo, Nothing, Nothing, Nothing)
        Dim creditRecs As CREDITRecord() = GetCreditRecordsForIssue(_MySocketProxy, creditParms)

        If creditRecs IsNot Nothing Then
            For Each creditRec As CREDITRecord In creditRecs
                Dim lnNo As String = creditRec.LineNo
                Dim intLnNo As Integer = 0
                ' If TryParse fails, intLnNo stays 0, so a blank or non-numeric line number is
                ' skipped by the check below.
                Int32.TryParse(lnNo, intLnNo)
                If intLnNo > 0 Then
                    Try

                        ' A line number beyond ItemRecords throws here, and the catch below skips
                        ' just that credit.
                        Dim issueItemRec As ISSUE_ITEMRecord = issueRec.ItemRecords(intLnNo - 1)

                        If issueItemRec Is Nothing = False Then
                            ' A missing array becomes a one-slot array, and that placeholder slot
                            ' is overwritten below. Otherwise ReDim Preserve grows the array by
                            ' one; for example, length 2 becomes 3, and the new slot is index 2,
                            ' which is Length - 1.
                            If issueItemRec.CreditRecords Is Nothing Then
                                issueItemRec.CreditRecords = New CREDITRecord() {New CREDITRecord()}
                            Else
                                ReDim Preserve issueItemRec.CreditRecords(issueItemRec.CreditRecords.Length)
                            End If

                            ' Gives each credit a back-reference to the item it was filed under.
                            creditRec.TheIssueItemRecord = issueItemRec
                            issueItemRec.CreditRecords(issueItemRec.CreditRecords.Length - 1) = creditRec
                        End If
                    Catch exInner As Exception

                    End Try
                End If
            Next
        End If
    End Sub


    Public Sub ExpandCollapseSearchPanel()

    End Sub

    ''' <summary>
    ''' Runs the fields' validating handler on FY, warehouse and issue number with fresh event args.
    ''' The Cancel flag it may set is not read here, so a bad value does not stop the caller.
    ''' </summary>
    Public Sub FormatNumericFields()
        HandleNumericFieldsValidating(txtFY, New System.ComponentModel.CancelEventArgs())
        HandleNumericFieldsValidating(txtWH, New System.ComponentModel.CancelEventArgs())
        HandleNumericFieldsValidating(txtIssueNo, New System.ComponentModel.CancelEventArgs())
    End Sub


    ''' <summary>
    ''' Columns 0 to 7 are shown only for the output call and hidden again afterwards, so they
    ''' appear in the output but stay hidden on screen.
    ''' </summary>
    Public Sub OutputGrid()
        grdSearchResults.Columns.Item(0).Visible = True
        grdSearchResults.Columns.Item(1).Visible = True
        grdSearchResults.Columns.Item(2).Visible = True
        grdSearchResults.Columns.Item(3).Visible = True
        grdSearchResults.Columns.Item(4).Visible = True
        grdSearchResults.Columns.Item(5).Visible = True
        grdSearchResults.Columns.Item(6).Visible = True
        grdSearchResults.Columns.Item(7).Visible = True

        grdSearchResults.OutputGrid()

        grdSearchResults.Columns.Item(0).Visible = False
        grdSearchResults.Columns.Item(1).Visible = False
        grdSearchResults.Columns.Item(2).Visible = False
        grdSearchResults.Columns.Item(3).Visible = False
        grdSearchResults.Columns.Item(4).Visible = False
        grdSearchResults.Columns.Item(5).Visible = False
        grdSearchResults.Columns.Item(6).Visible = False
        grdSearchResults.Columns.Item(7).Visible = False
    End Sub

    Public Sub ShowFirst(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
    End Sub
    Public Sub ShowPrevious(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
    End Sub
    Public Sub ShowNext(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
    End Sub
    Public Sub ShowLast(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
    End Sub

    ''' <summary>
    ''' Refuses to start when an add-mode credit maintenance screen is already open. Otherwise it
    ''' takes the item at the grid's current row index, which assumes the grid rows follow
    ''' ItemRecords order. A missing current row or an out-of-range index throws, and the error is
    ''' swallowed.
    ''' </summary>
    Public Sub LaunchAddScreen()
        Dim openAddScreen As Form = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(New CREDITRecord(), DATA_FORM_MODE.ADD_MODE)
        If openAddScreen Is Nothing = False Then
            MsgBox("You are already in the process of adding a credit.", MsgBoxStyle.Exclamation, "Add Issue in progress")
            Exit Sub
        End If

        Dim issueItemRec As ISSUE_ITEMRecord = Nothing

        If CurrIssueRecord Is Nothing = False AndAlso CurrIssueRecord.ItemRecords Is Nothing = False Then
            Try
                Dim selectedIndex As Integer = grdSearchResults.CurrentRow.Index
                issueItemRec = CurrIssueRecord.ItemRecords(selectedIndex)

                If issueItemRec Is Nothing Then
                    Exit Sub
                End If

                LaunchAddScreen(grdSearchResults, EventArgs.Empty, issueItemRec)

            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Acts only when the search grid is the sender and an item is given. It validates the item's
    ''' warehouse parameters, checks that credits are still allowed, checks again for an open add
    ''' screen, and then shows the add form for a new credit tied to the item.
    ''' </summary>
    Public Sub LaunchAddScreen(ByVal sender As Object, ByVal e As System.EventArgs, ByVal issueItemRec As ISSUE_ITEMRecord)
        If sender Is grdSearchResults = False OrElse issueItemRec Is Nothing Then Exit Sub

        Try
            Dim whNo As String = issueItemRec.WhNo

            ' A Nothing result or a result that is not all valid shows the validation dialog and
            ' stops. An exception here is swallowed, and the checks below still run.
            Dim whParmsValidationResult As ValidateWHParmsResult = GetWHParmsValidationResult(sender, e, whNo)

            If whParmsValidationResult Is Nothing OrElse whParmsValidationResult.IsAllValid = False Then
                ShowWHParmsValidationDialog(sender, e, whParmsValidationResult)
                Exit Sub
            End If
        Catch exInner As Exception

        End Try

        'Check if issueRec is fully received
        If issueItemRec.CreditsAllowed = False AndAlso UserSecurityManager.USERSEC_CRUPDT.ShowFullyReceivedLines = False Then
            MsgBox("This issue item has been fully credited", MsgBoxStyle.Critical, "No more credits")
            Exit Sub
        End If

        ' The open-screen check is repeated here because this overload can be entered directly,
        ' for example from ShowSelectedRecord.
        Dim openAddScreen As Form = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(New CREDITRecord(), DATA_FORM_MODE.ADD_MODE)
        If openAddScreen Is Nothing = False Then
            MsgBox("You are already in the process of adding a credit.", MsgBoxStyle.Exclamation, "Add Issue in progress")
            Exit Sub
        End If

        Dim newCreditRec As New CREDITRecord()
        newCreditRec.TheIssueItemRecord = issueItemRec

        ' A matching screen that is already loaded gets restored from minimized, receives the new
        ' record, redraws and takes focus. Otherwise a new credit form opens, owned by this
        ' control's parent form.
        Dim existingMaintScreen As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(newCreditRec, DATA_FORM_MODE.ADD_MODE)
        If existingMaintScreen Is Nothing = False Then
            If existingMaintScreen.WindowState = FormWindowState.Minimized Then
                existingMaintScreen.WindowState = FormWindowState.Normal
            End If

            existingMaintScreen.CurrMasterfileRecord = newCreditRec
            existingMaintScreen.DisplayData()

            existingMaintScreen.Focus()
        Else
            Dim creditForm As New frmCreditsInfo(Me.FindForm, newCreditRec, DATA_FORM_MODE.ADD_MODE)
            creditForm.ShowForm(Me, DATA_FORM_MODE.ADD_MODE)
        End If
    End Sub


    ''' <summary>
    ''' Batch version of LaunchAddScreen. It additionally tells the user when no issue is loaded,
    ''' and it hands the current row's item to the batch overload.
    ''' </summary>
    Public Sub LaunchBatchAddScreen()
        Dim openAddScreen As Form = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(New CREDITRecord(), DATA_FORM_MODE.ADD_MODE)
        If openAddScreen Is Nothing = False Then
            MsgBox("You are already in the process of adding a credit.", MsgBoxStyle.Exclamation, "Add Issue in progress")
            Exit Sub
        End If

        Dim issueItemRec As ISSUE_ITEMRecord = Nothing

        If CurrIssueRecord Is Nothing = False Then
            If CurrIssueRecord.ItemRecords Is Nothing = False Then
                Try
                    Dim selectedIndex As Integer = grdSearchResults.CurrentRow.Index
                    issueItemRec = CurrIssueRecord.ItemRecords(selectedIndex)

                    If issueItemRec Is Nothing Then
                        Exit Sub
                    End If

                    LaunchBatchAddScreen(grdSearchResults, EventArgs.Empty, issueItemRec)

                Catch ex As Exception

                End Try
            End If
        Else
            MsgBox("Please specify a valid Issue No.", MsgBoxStyle.Exclamation, "Issue record unspecified")
        End If
    End Sub
    ''' <summary>
    ''' Acts only for the search grid sender. Unlike the single add, it tests the whole issue's
    ''' CreditsAllowable with no security override. It also requires the issue to have item records,
    ''' and it opens frmAddCreditBatch instead of frmCreditsInfo.
    ''' </summary>
    Public Sub LaunchBatchAddScreen(ByVal sender As Object, ByVal e As System.EventArgs, ByVal issueItemRec As ISSUE_ITEMRecord)
        If sender Is grdSearchResults Then
            If CurrIssueRecord Is Nothing = True Then
                MsgBox("Please specify a valid Issue No.", MsgBoxStyle.Exclamation, "Issue record unspecified")
                Exit Sub
            End If

            Try
                Dim whNo As String = issueItemRec.WhNo

                Dim whParmsValidationResult As ValidateWHParmsResult = GetWHParmsValidationResult(sender, e, whNo)

                If whParmsValidationResult Is Nothing OrElse whParmsValidationResult.IsAllValid = False Then
                    ShowWHParmsValidationDialog(sender, e, whParmsValidationResult)
                    Exit Sub
                End If
            Catch exInner As Exception

            End Try

            ' Item records are checked after the warehouse validation, so a warehouse problem is
            ' reported before a missing item list.
            If CurrIssueRecord.ItemRecords Is Nothing Then
                MsgBox("This issue doesn't contain any items to be credited", MsgBoxStyle.Exclamation, "Issue items not found")
                Exit Sub
            End If

            'Check if issueRec is fully received
            If CurrIssueRecord.CreditsAllowable = False Then
                MsgBox("All items for this issue have been fully credited", MsgBoxStyle.Critical, "No more credits")
                Exit Sub
            End If

            Dim openAddScreen As Form = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(New CREDITRecord(), DATA_FORM_MODE.ADD_MODE)
            If openAddScreen Is Nothing = False Then
                MsgBox("You are already in the process of adding credits", MsgBoxStyle.Exclamation, "Add Issue in progress")
                Exit Sub
            End If

            Dim newCreditRec As New CREDITRecord()
            newCreditRec.TheIssueItemRecord = issueItemRec

            Dim existingMaintScreen As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(newCreditRec, DATA_FORM_MODE.ADD_MODE)
            If existingMaintScreen Is Nothing = False Then
                If existingMaintScreen.WindowState = FormWindowState.Minimized Then
                    existingMaintScreen.WindowState = FormWindowState.Normal
                End If

                existingMaintScreen.CurrMasterfileRecord = newCreditRec
                existingMaintScreen.DisplayData()

                existingMaintScreen.Focus()
            Else
                Dim frmCreditsBatch As New frmAddCreditBatch(Me.FindForm, newCreditRec, DATA_FORM_MODE.ADD_MODE)
                frmCreditsBatch.ShowForm(Me, DATA_FORM_MODE.ADD_MODE)
            End If
        End If
    End Sub

#Region " Handlers for Toolbar Buttons "

    ''' <summary>
    ''' Clears the credits grid first, so stale credits vanish even when a later check exits. The
    ''' security checks apply only when the search grid is the sender. The current row's item then
    ''' becomes CurrRecord, its credits are shown, and the add screen opens when requested.
    ''' </summary>
    Public Sub ShowSelectedRecord(ByVal sender As Object, ByVal e As System.EventArgs, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE, ByVal showAddScreen As Boolean)
        grdCredits.ClearGrid()

        If sender Is grdSearchResults Then
            'Check security
            If UserSecurityManager.USERSEC_CRUPDT.AllowAdd = False Then
                DisplayStatusInMainForm("Your security settings don't allow you to credit issue items individually")
                Exit Sub
            End If
            If Me.CallingNode.Writable = False Then
                DisplayStatusInMainForm("Your security settings don't allow you to credit issue items")
                Exit Sub
            End If
        End If

        'Populate currentrecord and masterfilerecordBase based upon selected record
        'in the grid

        Try
            ' CType throws if the row Tag is not an ISSUE_ITEMRecord or the row index is invalid.
            ' In that case the assignment never happens, so CurrRecord keeps its previous value
            ' and the method exits.
            CurrRecord = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag, ISSUE_ITEMRecord)
        Catch ex As Exception
            Exit Sub
        End Try
        If CurrRecord Is Nothing = False Then
            With CurrRecord
                DisplayCreditRecords(sender, e, .CreditRecords)
            End With

            If showAddScreen = True Then
                LaunchAddScreen(sender, e, CurrRecord)
            End If
        End If
    End Sub

#End Region

#Region " IFKeyedSearchScreen Implementation "

    ''' <summary>
    ''' Clears the status line, and after a successful validation hands off to
    ''' HandleIssueNoValidation with this control as the sender.
    ''' </summary>
    Public Sub PerformSearch()
        DisplayStatusInMainForm(Nothing)

        If ValidateSearchParms() = False Then
            Exit Sub
        Else
            HandleIssueNoValidation(Me, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Builds a small HTML page from CurrStockItem showing its number, short description, key and
    ''' display description. The number is wrapped in a link whose href is "inspect".
    ''' </summary>
    Private Function GetDefaultHTMLContent() As String
        Dim buf As New System.Text.StringBuilder()

        buf.AppendLine("<html>")
        buf.AppendLine("<head>")
        buf.AppendLine("<title>")
        buf.AppendLine("Stock Tracking Info")
        buf.AppendLine("</title>")
        buf.AppendLine("</head>")

        buf.AppendLine("<body>")

        buf.AppendLine("<h2>Stock Item Info:</h2><br>")
        buf.AppendLine("<b>No: </b>" & "<a href=""inspect"">" & CurrStockItem.SkNo & "</a><hr>")
        buf.AppendLine("<b>Description: </b> " & CurrStockItem.ShortDesc & "<br>")
        buf.AppendLine("<b>ID: </b> " & CurrStockItem.Key & "<br>")
        buf.AppendLine("<b>Internal Desc: </b> " & CurrStockItem.DisplayDesc & "<br><hr>")

        buf.AppendLine("</body>")
        buf.AppendLine("</html>")

        Return buf.ToString()
    End Function
#End Region

#Region " IMasterfileScreen Implementation "
    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase)
    End Sub
    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)
    End Sub
    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)
    End Sub

    ''' <summary>
    ''' Runs a masterfile search over the socket proxy, passing a new STOCK_SITERecord along with
    ''' the given parms.
    ''' </summary>
    Friend Function GetRecords(ByVal parms As GenericMasterfileSearchParms) As MasterfileRecordBase()
        Return SearchMasterfileRecord(_MySocketProxy, parms, New STOCK_SITERecord())
    End Function
#End Region

    'Resets parms that pertain to the issue header to their default values
    Friend Sub ClearSearchPanel()
        Try
            ' Takes two characters starting at index 2, i.e. the last two characters of a
            ' four-character FY. A shorter FY throws, and the catch below then skips every
            ' remaining reset step.
            txtFY.Text = __GlobalFY.FY.Substring(2, 2)
            txtWH.Text = __GlobalWarehouse.Key

            FormatNumericFields()

            txtIssueNo.Clear()
            ' Called after the issue number is cleared, so the issue-number handler sees an empty
            ' value.
            HandleIssueNoValidation(Me, EventArgs.Empty)

            DisplayStatusInMainForm(Nothing)

            txtIssueNo.Focus()
        Catch ex As Exception

        End Try

    End Sub

    'Resets issue items grid
    Friend Sub ClearResultsGrid()
        ' Each label is reset to the text held in its Tag, which serves as its default. The order
        ' description has no such default and is set to Nothing.
        grdSearchResults.ClearGrid()
        grdCredits.ClearGrid()

        lblOrderDate.Text = lblOrderDate.Tag
        lblGLMode.Text = lblGLMode.Tag
        lblAcctCtrl.Text = lblAcctCtrl.Tag
        lblOrderDescription.Text = Nothing

        lblSiteNo.Text = lblSiteNo.Tag
        lblSiteName.Text = lblSiteName.Tag

        lblApprovalStatus_1.Text = lblApprovalStatus_1.Tag
        lblApprovalDate_1.Text = lblApprovalDate_1.Tag
        lblApprovalTime_1.Text = lblApprovalTime_1.Tag

        lblApprovalStatus_2.Text = lblApprovalStatus_2.Tag
        lblApprovalDate_2.Text = lblApprovalDate_2.Tag
        lblApprovalTime_2.Text = lblApprovalTime_2.Tag

        lblApprovalStatus_3.Text = lblApprovalStatus_3.Tag
        lblApprovalDate_3.Text = lblApprovalDate_3.Tag
        lblApprovalTime_3.Text = lblApprovalTime_3.Tag

        lblAddedBy.Text = lblAddedBy.Tag
        lblLastChangedBy.Text = lblLastChangedBy.Tag

    End Sub

    ''' <summary>
    ''' The search panel is reset before the grids are cleared.
    ''' </summary>
    Public Sub ClearAll()
        ClearSearchPanel()
        ClearResultsGrid()
    End Sub

#Region " Inspect and Track Facilities "

    ''' <summary>
    ''' Finds the issue item behind the current search row. Its stock record is fetched only when
    ''' not yet loaded, using the global district plus the item's warehouse, year and stock number.
    ''' The record is then cached on the item, so later track or inspect calls reuse it.
    ''' </summary>
    Public Sub TrackStockItem(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim currRow As DataGridViewRow = Nothing

        Try
            currRow = grdSearchResults.CurrentRow
        Catch ex As Exception
        End Try

        If currRow Is Nothing = True Then
            Exit Sub
        End If

        Dim issueItemRec As ISSUE_ITEMRecord = Nothing

        Try
            ' TryCast yields Nothing for a Tag of another type, and the method then exits.
            issueItemRec = TryCast(currRow.Tag, ISSUE_ITEMRecord)
        Catch ex As Exception
        End Try

        If issueItemRec Is Nothing = True Then
            Exit Sub
        Else
            If issueItemRec.TheStockRecord Is Nothing Then
                issueItemRec.TheStockRecord = GetStockRecord(_MySocketProxy, New MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, issueItemRec.WhNo, issueItemRec.YrNo, issueItemRec.SkNo))
            End If
        End If

        LaunchStockTracking(issueItemRec.TheStockRecord)
    End Sub

    ''' <summary>
    ''' Same row and stock lookup as TrackStockItem, including the cached stock record, but it opens
    ''' the inspect view with this control as owner.
    ''' </summary>
    Public Sub InspectStockItem(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim currRow As DataGridViewRow = Nothing

        Try
            currRow = grdSearchResults.CurrentRow
        Catch ex As Exception
        End Try

        If currRow Is Nothing = True Then
            Exit Sub
        End If

        Dim issueItemRec As ISSUE_ITEMRecord = Nothing

        Try
            issueItemRec = TryCast(currRow.Tag, ISSUE_ITEMRecord)
        Catch ex As Exception
        End Try

        If issueItemRec Is Nothing = True Then
            Exit Sub
        Else
            If issueItemRec.TheStockRecord Is Nothing Then
                issueItemRec.TheStockRecord = GetStockRecord(_MySocketProxy, New MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, issueItemRec.WhNo, issueItemRec.YrNo, issueItemRec.SkNo))
            End If
        End If

        LaunchStockInspect(Me, issueItemRec.TheStockRecord)
    End Sub
#End Region

#Region " Grid Click Handlers "
    ''' <summary>
    ''' Both context menu items route to the shared routines, so the menu and any other caller
    ''' behave the same.
    ''' </summary>
    Private Sub tsmViewStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmInspectStock.Click
        InspectStockItem(sender, e)
    End Sub

    Private Sub tsmTrack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTrackStock.Click
        TrackStockItem(sender, e)
    End Sub
    ''' <summary>
    ''' Enter on the search grid acts like a double-click on the current cell. It does nothing when
    ''' the grid is empty or has no current row. Marking the key handled keeps the grid from also
    ''' processing Enter.
    ''' </summary>
    Private Sub grdSearchResults_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyDown
        If e.KeyCode = Keys.Enter Then
            Try
                If grdSearchResults.RowCount <= 0 Then Exit Sub
                If grdSearchResults.GetCurrentRow < 0 Then Exit Sub

                grdSearchResults_CellDoubleClick(sender, New DataGridViewCellEventArgs(grdSearchResults.GetCurrentColumn, grdSearchResults.GetCurrentRow))

                e.Handled = True
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' The context menu opens only on a right-click over a data cell. RowIndex &gt;= 0 excludes the
    ''' column header row, and the menu is placed at the click point relative to the grid.
    ''' </summary>
    Private Sub grdSearchResults_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            'Get datagrid cell coord at mouse pointer
            Dim hti As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)

            If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.RowIndex >= 0 Then
                cmsContext1.Show(Me.grdSearchResults, New Point(e.X, e.Y))
            End If
        End If
    End Sub

#End Region

End Class

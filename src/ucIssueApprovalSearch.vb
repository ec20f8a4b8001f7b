' Drives the issue-approval search screen: it validates the warehouse, FY, issue range, date range
' and site choices, asks the server for matching issue headers, and loads them into a grid with
' one approval column per level. ValidateSearchParms runs the field formatting and the warehouse
' lookup itself, because later checks read the CurrWH value that the lookup sets. Every grid row
' keeps its ISSUERecord in the row Tag, and delete, save, detail view and removal all read the
' record from there. SaveData turns ticked pending cells into update items, asks for each needed
' level's password, then sends the update and searches again. _loadGeneration stops a grid load
' that has gone stale.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Public Class ucIssueApprovalSearch

    Private Const BAD_PRIORFY_VALUE As Integer = 538976288  'this is a proprietary number no local FY can ever take
    ''' <summary>
    ''' PerformSearch does not shorten the server's array. It only compares the returned length with
    ''' this value to choose the status text, so a result of exactly 500 issues is reported as
    ''' having reached the limit.
    ''' </summary>
    Private Const MAX_SEARCH_COUNT As Integer = 500 'No more than 500 Issues retrieved at one time

    ''' <summary>
    ''' District and year start as the logged-on user's values. PerformSearch builds its request
    ''' from the warehouse and FY text boxes, so setting these properties does not change what is
    ''' searched.
    ''' </summary>
    Private _currDist As String = TELTANORClass.UserDiNo
    Private _currFY As String = TELTANORClass.UserYear
    ''' <summary>
    ''' Holds the issue most recently opened by ShowSelectedRecord, or the one the right-click
    ''' handler checks for deletion. The value always comes from a grid row's Tag.
    ''' </summary>
    Private _currRecord As MasterfileBroker.ISSUERecord
    ''' <summary>
    ''' Set only by HandleWarehouseValidation: Nothing when the box is empty or the warehouse is not
    ''' found, otherwise the record that was looked up. ValidateSearchParms rejects the search while
    ''' this is Nothing or not accessible.
    ''' </summary>
    Private _currWH As MasterfileBroker.WAREHOUSERecord = Nothing
    Private _lastExpandCollapseImage As Bitmap = Nothing
    ''' <summary>
    ''' Collapsing sets the search panel's height to 0, moves the results panel from (13,251) to
    ''' (13,16) and makes it 226 pixels taller. Expanding undoes each step, so one collapse followed
    ''' by one expand leaves the results height as it was.
    ''' </summary>
    Private _upperPanelNormalSize As New Size(756, 220)
    Private _upperPanelCollapsedSize As New Size(756, 0)
    Private _lowerPanelRegularLocation As New Point(13, 251)
    Private _lowerPanelExpandedLocation As New Point(13, 16)

    Private _callingNode As LinkNode
    Private _ImageAccess As System.Drawing.Image = TELTANORGlobal.GetTELTANORIcon("icoDOCOPTIONS24").ToBitmap
    Private _ImageNoAccess As System.Drawing.Image = TELTANORGlobal.GetTELTANORIcon("icoDOCNOACCESS24").ToBitmap
    Private Shared _imageStockItem As System.Drawing.Image = TELTANORGlobal.GetTELTANORIcon("icoDISAPPEAR24").ToBitmap
    Private Shared _imageInspectStock As System.Drawing.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap
    Private Shared _imageTrackStock As System.Drawing.Image = TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap
    Private _ImageToBeLoaded() As System.Drawing.Image = Nothing
    ''' <summary>
    ''' Every load and every clear increments this counter. DisplaySearchResults keeps the value it
    ''' saw at the start and stops writing rows as soon as the counter moves, because its DoEvents
    ''' calls and server waits let other handlers run in the middle of a load.
    ''' </summary>
    Private _loadGeneration As Integer

    ''' <summary>
    ''' Code-to-text tables that fill the GL mode column (13) and the account control column (14).
    ''' They start empty and are filled by InitDescriptionDictionaries during startup.
    ''' </summary>
    Private _glModeDictionary As Generic.Dictionary(Of String, String) = New Generic.Dictionary(Of String, String)
    Private _statusDictionary As Generic.Dictionary(Of String, String) = New Generic.Dictionary(Of String, String)
    Private _acctCtrlDictionary As Generic.Dictionary(Of String, String) = New Generic.Dictionary(Of String, String)

    ''' <summary>
    ''' InitializeComponent has to run before PerformStartupChores, because the startup work sets up
    ''' the grid, combos and menu items that the designer creates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.Dock = DockStyle.Fill
        PerformStartupChores()
    End Sub

    ''' <summary>
    ''' The setter copies the node's trimmed text into the caption label. Nothing leaves the caption
    ''' unchanged, and any exception while reading the node is ignored.
    ''' </summary>
    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(ByVal value As LinkNode)
            _callingNode = value
            Try
                If Not value Is Nothing Then
                    lblCaption.Text = Trim(value.Text)
                End If
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(ByVal value As String)
            _currDist = value
        End Set
    End Property

    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property

    Public Property CurrRecord() As MasterfileBroker.ISSUERecord
        Get
            Return _currRecord
        End Get
        Set(ByVal value As MasterfileBroker.ISSUERecord)
            _currRecord = value
        End Set
    End Property

    ''' <summary>
    ''' The Count guards let this be called more than once: Dictionary.Add throws on a duplicate
    ''' key, so refilling a table that is already full would fail.
    ''' </summary>
    Private Sub InitDescriptionDictionaries()
        With _glModeDictionary
            If .Count <= 0 Then
                .Add("E", "E(Encumber on entry/Expense when picked)")
                .Add("X", "X(Expense immediately on entry)")
            End If
        End With
        With _statusDictionary
            If .Count <= 0 Then
                .Add("E", "Encumbered")
                .Add("X", "Expensed")
            End If
        End With
        With _acctCtrlDictionary
            If .Count <= 0 Then
                .Add("1", "1(Collapse by acct)")
                .Add("2", "2(1 acct per issue)")
                .Add("3", "3(1 acct per item)")
            End If
        End With
    End Sub

    ''' <summary>
    ''' A null code returns Nothing before the lookup, because Dictionary.ContainsKey throws on a
    ''' null key. For example, "2" gives "2(1 acct per issue)", while "4" or "" gives Nothing, which
    ''' leaves the grid cell blank.
    ''' </summary>
    Private Function GetAcctCtrlDescription(ByVal code As String) As String
        If code Is Nothing Then Return Nothing

        If _acctCtrlDictionary.ContainsKey(code) Then
            Return _acctCtrlDictionary(code)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same pattern as GetAcctCtrlDescription. The lookup uses the dictionary's default
    ''' case-sensitive comparer, so "E" maps to its description and "e" returns Nothing.
    ''' </summary>
    Private Function GetGLModeDescription(ByVal glmode As String) As String
        If glmode Is Nothing Then Return Nothing

        If _glModeDictionary.ContainsKey(glmode) Then
            Return _glModeDictionary(glmode)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Acts on the grid's current row. If there is no current row, nothing happens and no message
    ''' is shown; if the row's Tag is not an ISSUERecord, the status reads "No issue selected". The
    ''' refusal checks run in a fixed order: approved issue under a DisallowIfApproved setting, then
    ''' picklisted items, then the user's confirmation. Only after all three does the server delete
    ''' run, keyed by district, warehouse, year and issue number.
    ''' </summary>
    Public Sub DeleteCurrentIssueRecord(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim currRow As DataGridViewRow = Nothing
        Try
            currRow = grdSearchResults.CurrentRow
        Catch ex As Exception

        End Try

        If Not currRow Is Nothing Then
            Dim issueRecord As MasterfileBroker.ISSUERecord = Nothing
            Try
                issueRecord = TryCast(currRow.Tag, MasterfileBroker.ISSUERecord)
            Catch ex As Exception
            End Try

            If Not issueRecord Is Nothing Then
                'Found a valid issue record. Can we delete it?
                If issueRecord.IsApproved AndAlso _
                        UserSecurityManager.USERSEC_ISUPDT.AllowDelete = UserSecurityManager.USERSEC_ISUPDT.DeleteOptions.DisallowIfApproved Then
                    DisplayStatusInMainForm("Your security settings prohibit deletion of approved issues")
                    Return
                End If
                If issueRecord.IsOneOrMoreIssueItemsPicklisted Then
                    DisplayStatusInMainForm("One or more of the issue items have been picklisted. Can't delete this issue")
                    Return
                End If
                ' Any answer other than Yes, including closing the box, abandons the delete before
                ' any server call is made.
                If MsgBox("Are you sure you want to delete Issue # " & issueRecord.IssueNo & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirm delete") <> MsgBoxResult.Yes Then Return
                Dim deleteParms As New MasterfileBroker.DeleteIssueRequestParms(issueRecord.DiNo, issueRecord.WhNo, issueRecord.YrNo, issueRecord.IssueNo)
                Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = _
                    MasterfileBroker.DeleteIssueRecord(EntryPoint._MySocketProxy, deleteParms)

                ' On success PerformSearch runs again. It revalidates the current search fields,
                ' so the refreshed grid reflects whatever is on the panel now, not necessarily the
                ' criteria that produced the deleted row.
                If result.IsSuccessful Then
                    MsgBox("Issue record deleted successfully", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Issue deleted")
                    PerformSearch()
                Else
                    Dim errMsg As String = "Failed to delete issue record"
                    ' The popup appears only when the server returned message text. The status-bar
                    ' failure message is set either way.
                    If Not String.IsNullOrEmpty(Trim(result.ServerMessage)) Then
                        errMsg = errMsg & vbCrLf & "Msg from server: " & Trim(result.ServerMessage)
                        MsgBox(errMsg, MsgBoxStyle.Critical, "Delete issue failed")
                    End If
                    DisplayStatusInMainForm("Failed to delete issue record")
                End If
            Else
                DisplayStatusInMainForm("No issue selected")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The panel's state is read from which shared image the main form's toolbar button shows,
    ''' compared by reference, not from a field. Any image other than frmMain._upImage, including
    ''' Nothing, takes the expand branch. The menu item, the tooltip and LastExpandCollapseImage are
    ''' kept in step with the button on every call.
    ''' </summary>
    Public Sub ExpandCollapseSearchPanel()

        If EntryPoint._mainForm.tsbExpandCollapse.Image Is frmMain._upImage Then
            'Collapse the upper (search parameters) pane
            EntryPoint._mainForm.tsbExpandCollapse.Image = frmMain._downImage
            EntryPoint._mainForm.tsmExpandCollapse.Image = frmMain._downImage
            Me.LastExpandCollapseImage = frmMain._downImage
            EntryPoint._mainForm.tsmExpandCollapse.Text = "Expand search panel"
            EntryPoint._mainForm.tsbExpandCollapse.ToolTipText = "Expand search panel [Alt + S]"
            pnlSearchParms.Height = _upperPanelCollapsedSize.Height
            pnlSearchResults.Location = _lowerPanelExpandedLocation
            ' The results panel is moved first and then made 226 pixels taller; the expand branch
            ' shrinks it first and then moves it back to (13,251).
            pnlSearchResults.Height += 226
            lblCaption.Visible = False
            ShowSearchSummaryLabel(True)
        Else
            'Expand the upper (search parameters) pane
            EntryPoint._mainForm.tsbExpandCollapse.Image = frmMain._upImage
            EntryPoint._mainForm.tsmExpandCollapse.Image = frmMain._upImage
            Me.LastExpandCollapseImage = frmMain._upImage
            EntryPoint._mainForm.tsmExpandCollapse.Text = "Collapse search panel"
            EntryPoint._mainForm.tsbExpandCollapse.ToolTipText = "Collapse search panel [Alt + S]"
            pnlSearchParms.Height = _upperPanelNormalSize.Height
            pnlSearchResults.Height -= 226
            pnlSearchResults.Location = _lowerPanelRegularLocation
            lblCaption.Visible = True
            ShowSearchSummaryLabel(False)
        End If
        Try
            pnlSearchResults.BringToFront()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ShowSearchSummaryLabel(ByVal show As Boolean)

    End Sub

    ''' <summary>
    ''' Returns False at the first failing check, after showing a status message and focusing the
    ''' field at fault. The checks run in order: warehouse, FY access, the FY control record on the
    ''' server, the issue range, the dates, the sites, and finally the user's site access.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean

        ' These handlers are called directly because their Validating and Validated events may not
        ' have fired yet, for example when a search starts while focus is still in a box. Passing
        ' Me sends the numeric handler down its branch that reformats all fourteen boxes, and the
        ' warehouse handler goes ahead with its lookup because the sender is not txtFY.
        HandleNumericFieldsValidating(Me, New System.ComponentModel.CancelEventArgs)
        HandleWarehouseValidation(Me, EventArgs.Empty)

        'Get the WH and FY values from the screen
        Dim screenWH As String = Trim(txtWarehouse.Text)
        ' The trimmed values are used for the checks below; PerformSearch later sends the
        ' untrimmed box text.
        Dim screenFY As String = Trim(txtFY.Text)

        'Check WH
        If String.IsNullOrEmpty(screenWH) Then
            DisplayStatusInMainForm("Please enter the warehouse number")
            txtWarehouse.Focus()
            Return False
        End If
        If CurrWH Is Nothing Then
            DisplayStatusInMainForm("Warehouse not defined")
            txtWarehouse.Focus()
            Return False
        End If
        If Not CurrWH.IsAccessible Then
            DisplayStatusInMainForm("Warehouse not accessible")
            txtWarehouse.Focus()
            Return False
        End If

        'Check the FY
        If String.IsNullOrEmpty(screenFY) Then
            DisplayStatusInMainForm("Please enter the FY")
            txtFY.Focus()
            Return False
        End If
        If Not GlobalServerCalls.IsFYAccessible(screenFY) Then
            DisplayStatusInMainForm("You do not have access to FY: " & screenFY)
            txtFY.Focus()
            Return False
        End If

        'Check if the WH and FY combination is available/open
        Dim wh_fy As New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo, screenWH, screenFY)
        ' Looks up the FY control record for the global district, the warehouse and the FY as
        ' typed. A Nothing result is treated as fatal, and a closed FY passes only when the user's
        ' BIUPDT security set allows an FY override.
        Dim fyc As MasterfileBroker.FY_CONTROLRecord = _
            CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, wh_fy), MasterfileBroker.FY_CONTROLRecord)
        If fyc Is Nothing Then
            DisplayStatusInMainForm("Could not resolve FY control information. Can't continue.")
            txtFY.Focus()
            Return False
        End If

        If Not fyc.IsOpen AndAlso Not UserSecurityManager.USERSEC_BIUPDT.OverrideFY Then
            DisplayStatusInMainForm("Warehouse is closed for this FY. Can't continue.")
            txtFY.Focus()
            Return False
        End If

        'Validate rangeable Issue numbers
        Dim fromIssueNo As String = Trim(txtIssueNoFrom.Text)
        Dim toIssueNo As String = Trim(txtIssueNoTo.Text)
        ' An empty To box takes the From value, so From "100" with To blank is checked as the
        ' range 100-100. The copy is local; PerformSearch still sends the To box as it stands.
        Dim fromIssueNoNum As Integer = 0
        Dim toIssueNoNum As Integer = 0
        If String.IsNullOrEmpty(toIssueNo) AndAlso Not String.IsNullOrEmpty(fromIssueNo) Then
            'No To issue# has been specified. Assume a single issue search is wanted
            toIssueNo = fromIssueNo
        End If
        ' TryParse leaves 0 for blank or unparseable text. When both values are 0 the range test
        ' is skipped. From 0 with To 50 passes, and From 200 with To 150 is refused.
        Integer.TryParse(fromIssueNo, fromIssueNoNum)
        Integer.TryParse(toIssueNo, toIssueNoNum)
        If fromIssueNoNum <> 0 OrElse toIssueNoNum <> 0 Then
            'we have a range
            If fromIssueNoNum > toIssueNoNum Then
                DisplayStatusInMainForm("'Issue No From' should not be greater than 'Issue No To'")
                txtIssueNoFrom.Focus()
                Return False
            End If
        End If

        'Validate dates
        Dim fromDate As Date = qdtStartDate.DateOnScreen
        Dim toDate As Date = qdtEndDate.DateOnScreen
        ' Only a start date later than the end date is refused here. Equal dates, and a start
        ' earlier than the end, both go on to the FY checks below.
        Select Case fromDate.CompareTo(toDate) 'If the dates are zero they will be before/less-than ANY date that user may enter in the TO date
            Case 0 'Dates are equal

            Case Is > 0    'check only if the from date is NOT zero or smaller than ANY date value in the TO date
                DisplayStatusInMainForm("'Start date' should be earlier than the 'End date'")
                qdtStartDate.MaskedTB.Focus()
                Return False
            Case Else  'Continue with the validations

        End Select

        'from date has to BE IN THE selected FY
        If Not isZeroDate(fromDate) AndAlso Not IsDateInFiscalYear(screenFY, fromDate) Then
            ' Reached only when a non-zero start date lies outside the FY. A zero date skips the
            ' FY test, and the end date gets the same test next.
            DisplayStatusInMainForm("'Start date' should be within FY " & screenFY)
            qdtStartDate.MaskedTB.Focus()
            Return False
        End If
        'To date
        If Not isZeroDate(toDate) AndAlso Not IsDateInFiscalYear(screenFY, toDate) Then
            DisplayStatusInMainForm("'End date' should be within FY " & screenFY)
            qdtEndDate.MaskedTB.Focus()
            Return False
        End If

        'check for duplicate site numbers
        If VirtualReportForm.CheckDuplicateCodes(grpSite, txtSite_1, 10) Then
            ' CheckDuplicateCodes looks across the ten site boxes in grpSite, starting at
            ' txtSite_1.
            DisplayStatusInMainForm("Duplicate Site codes found")
            Return False
        End If

        'Valid if user has any value in the FROM-Site box. If not valid, then default the [selection] combo box to [ALL]
        If cmbSiteSelection.SelectedIndex < 2 Then
            'User has selected and added or excluded selection
            If String.IsNullOrEmpty(Trim(txtSite_1.Text)) Then
                ' Index 0 is Include and index 1 is Exclude, following the order in
                ' PopulateSiteSelection. Both need at least the first site box filled, while index
                ' 2 (All) skips this block.
                DisplayStatusInMainForm("Please specify at least one Site number, or select 'All' from the options on the left.")
                Try
                    txtSite_1.Focus()
                Catch ex As Exception

                End Try
                Return False
            Else
                'We have data in at least the first Site box. Check for duplicates.
                If VirtualReportForm.CheckDuplicateCodes(grpSite, txtSite_1, 10) Then
                    DisplayStatusInMainForm("Duplicate Site codes found")
                    Return False
                End If
            End If
        End If

        'Check Site access
        If Not UserSecurityManager.USERSEC_STRSIAPP.AllowAllSites Then
            ' Each filled box is checked only in Include mode. Exclude and All are not checked
            ' here; instead DisplaySearchResults drops any returned issue whose site the user may
            ' not see.
            If cmbSiteSelection.SelectedIndex = 0 Then
                'Selection mode is [I]nclude. Site numbers entered should be the ONLY accessible sites. Validate.
                Dim stxt As TELTANORTextBox
                Dim si As String
                For Ctr As Integer = 1 To 10
                    ' The boxes are found by the names txtSite_1 through txtSite_10 inside
                    ' grpSite, so all ten must exist there under those exact names.
                    stxt = CType(grpSite.Controls("txtSite_" & Ctr.ToString), TELTANORTextBox)
                    si = Trim(stxt.Text)
                    If Not String.IsNullOrEmpty(si) Then
                        If Not UserSecurityManager.USERSEC_STRSIAPP.IsSiteAllowed(si) Then
                            DisplayStatusInMainForm("You do not have access to Site " & si)
                            stxt.Focus()
                            Return False
                        End If
                    End If
                Next Ctr
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Only checks that the grid has rows. Whether any approval was actually ticked is decided
    ''' later in SaveData, which gives its own message when nothing changed.
    ''' </summary>
    Private Function ValidateData() As Boolean
        'Returns TRUE only if the screen data is okay/save-able

        If grdSearchResults.RowCount <= 0 Then
            DisplayStatusInMainForm("There are no issues to approve")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Grid columns 4, 5 and 6 are approval levels 1, 2 and 3. For a ticked column c, index c-4
    ''' selects the ApprFlags slot and c-3 gives the level number. Example: row A ticks levels 1 and
    ''' 3 and row B ticks level 1. That makes two update items, with flags "A" in slots 0 and 2 for
    ''' A and slot 0 for B, and the distinct levels {1,3}, whose passwords are requested in that
    ''' order.
    ''' </summary>
    Public Function SaveData(ByVal sender As Object, ByVal e As System.EventArgs) As Boolean
        If Not ValidateData() Then Return False

        Dim pv As New frmIA1200Login.PasswordValidation
        Dim parms As New MasterfileBroker.IssueApprovalsUpdateParms
        Dim issueapp As MasterfileBroker.IssueApprovalsUpdateDef = Nothing
        ' EndEdit commits a checkbox edit that is still in progress, so the Value read below
        ' includes the user's last click.
        grdSearchResults.EndEdit()
        Dim approvalLevels() As Integer = Nothing
        Dim approvalCount As Integer = 0
        For Each arow As DataGridViewRow In grdSearchResults.Rows
            issueapp = Nothing
            ' Each row starts with no update item. One is created at the first ticked level, and
            ' the row's other ticked levels are added to that same item.
            Dim cell As Integer = 4
            Do While True
                ' ReadOnly is tested before CBool, and AndAlso short-circuits. As a result, the
                ' text cells showing "Approved" or "NR", which are always read-only, never reach
                ' CBool.
                If cell <= 6 AndAlso Not arow.Cells(cell).ReadOnly AndAlso CBool(arow.Cells(cell).Value) Then
                    Dim irec As MasterfileBroker.ISSUERecord = TryCast(arow.Tag, MasterfileBroker.ISSUERecord)
                    If Not irec Is Nothing Then
                        If issueapp Is Nothing Then
                            issueapp = New MasterfileBroker.IssueApprovalsUpdateDef(irec.WhNo, irec.YrNo, irec.IssueNo, irec.SiteNo)
                        End If
                        'Set the approval status of the correct level
                        issueapp.ApprFlags(cell - 4) = "A"
                        'Also set the list of approval pwds to be validated
                        If approvalCount = 0 Then
                            ' ReDim Preserve grows the array by one slot each time a new level
                            ' appears. The IndexOf test in the Else branch keeps each level in the
                            ' list only once.
                            ReDim Preserve approvalLevels(approvalCount)
                            approvalLevels(approvalCount) = cell - 3
                            approvalCount += 1
                        Else
                            If System.Array.IndexOf(approvalLevels, cell - 3) < 0 Then
                                ReDim Preserve approvalLevels(approvalCount)
                                approvalLevels(approvalCount) = cell - 3
                                approvalCount += 1
                            End If
                        End If
                    End If
                End If
                cell += 1
                If cell > 6 Then Exit Do
            Loop

            If Not issueapp Is Nothing Then
                parms.AddItem(issueapp)
            End If
        Next

        'Assemble the list of approval passwords we need
        If Not approvalLevels Is Nothing Then
            'sort the array
            System.Array.Sort(approvalLevels) 'by default a sort is the same as ascending
            ' After the ascending sort, the login form is asked for the lower levels first.
            For Each level As Integer In approvalLevels
                pv.AddLevelRequest(level)
            Next
        End If

        ' This test runs before any password prompt, so when no pending cell was ticked the user
        ' is never asked for a password.
        If parms.ItemCount <= 0 Then
            DisplayStatusInMainForm("No changes in approval status were detected")
            Return False
        End If

        'prompt for and validate passwords
        With frmIA1200Login
            ' pv carries the requested levels into the login form's default instance before it is
            ' shown modally. The outcome is read from pv.IsAllOK after the dialog closes.
            .ValidatePasswords(sender, e, pv, False)
            .ShowDialog()
            If Not pv.IsAllOK Then
                DisplayStatusInMainForm("Failed to validate approval password(s)")
                Return False
            End If
        End With

        'We are good. Make the server call
        Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.UpdateIssueApprovals(EntryPoint._MySocketProxy, parms)
        ' A successful update is followed by a fresh search, so newly approved levels come back as
        ' read-only "Approved" text cells. The method's return value is the server's success flag.
        If result.IsSuccessful Then
            DisplayStatusInMainForm("Approval flag(s) updated successfully")
            PerformSearch()
        Else
            Dim msg As String = "Failed to update approval status flag(s)" & vbCrLf
            If Not String.IsNullOrEmpty(Trim(result.ServerMessage)) Then
                msg &= "Server says: " & Trim(result.ServerMessage)
            End If
            DisplayStatusInMainForm(msg)
        End If
        Return result.IsSuccessful
    End Function


    ''' <summary>
    ''' All status text goes to the main form's status display. Passing Nothing clears it, as
    ''' PerformSearch and the CellMouseLeave handler do.
    ''' </summary>
    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        EntryPoint._mainForm.DisplayStatus(msg)
    End Sub

    ''' <summary>
    ''' The lists, the dictionaries and the delete menu item are prepared before ClearAll. Putting
    ''' the up image on the toolbar button first means ExpandCollapseSearchPanel treats the panel as
    ''' expanded when the control starts.
    ''' </summary>
    Public Sub PerformStartupChores()

        grdSearchResults.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        ' PerformStartupChores runs from the constructor, before the control has a parent form, so
        ' ClearSearchPanel returns at once in ClearAll below. The Try absorbs any failure.
        Try
            ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle.ProperCaseMonth)
        Catch ex As Exception

        End Try

        'Set the default/inherited district number
        CurrDist = TELTANORClass.UserDiNo

        ' ExpandCollapseSearchPanel and DisplaySearchResults both decide the panel's state by
        ' comparing this button image with the shared up and down images.
        EntryPoint._mainForm.tsbExpandCollapse.Image = frmMain._upImage
        Me.LastExpandCollapseImage = frmMain._upImage

        'Setup the delete button
        tsmDeleteIssue.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
        ' The menu item is disabled only under Disallow. Under DisallowIfApproved the right-click
        ' handler and DeleteCurrentIssueRecord still check each record.
        tsmDeleteIssue.Enabled = (UserSecurityManager.USERSEC_ISUPDT.AllowDelete <> UserSecurityManager.USERSEC_ISUPDT.DeleteOptions.Disallow)

        PopulateSiteSelection()
        PopulateReportSort()
        InitDescriptionDictionaries()
        Me.ClearAll()

    End Sub

    ''' <summary>
    ''' Places the three header checkboxes chk1, chk2 and chk3 over grid columns 4, 5 and 6. The
    ''' Static done flag belongs to this control instance and makes later calls with False return at
    ''' once. True first removes and disposes the old boxes and then builds new ones. Once On Error
    ''' Resume Next has run on that path, it stays in force for the rest of the call, so errors
    ''' while building the new boxes are skipped as well.
    ''' </summary>
    Private Sub LoadCheckBoxesOnApprovalColumnHeaders(ByVal overrideDone As Boolean)
        Static done As Boolean = False

        If overrideDone Then
            'We have to disregard Done and override old values
            On Error Resume Next
            With grdSearchResults
                Dim chk As String
                For Ctr As Integer = 1 To 3
                    chk = "chk" & Ctr.ToString
                    If .Controls.ContainsKey(chk) Then
                        Dim oldChk As Control = .Controls(chk)
                        .Controls.RemoveByKey(chk)
                        oldChk.Dispose()
                    End If
                Next Ctr
            End With
        ElseIf done Then
            'No change has been detected. No need to do any work
            Return
        End If
        ' Each box's X is the left edge of its column header, and its Y centres the 16-pixel box
        ' in the header and adds 2. For a 30-pixel header, CInt((30-16)/2)+2 = 9.
        Dim r As Rectangle
        For xi As Integer = 4 To 6
            Dim chk As CheckBox = New CheckBox
            With grdSearchResults.Columns(xi)
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            ' Row index -1 asks DataGridView for the header cell's rectangle. For a column that is
            ' not on screen this is an empty rectangle, so the box is placed at (0, -6).
            r = grdSearchResults.GetCellDisplayRectangle(xi, -1, False)
            With chk
                .Name = "chk" & (xi - 3).ToString
                .Size = New Size(16, 16)
                .Location = New Point(r.Location.X, CInt((r.Height - chk.Height) / 2) + 2)
            End With
            ' The digit in the box's name is how HandleColumnHeaderCheckedChanged finds the grid
            ' column the box controls.
            AddHandler chk.CheckedChanged, AddressOf HandleColumnHeaderCheckedChanged
            grdSearchResults.Controls.Add(chk)
        Next
        done = True
    End Sub

    ''' <summary>
    ''' The tags "1" to "4" are sent to the server as SortFlag. Index 0, date order, is the default.
    ''' </summary>
    Private Sub PopulateReportSort()

        With cmbReportSort
            .Clear()
            .AddItem("1 - Date order", "1")
            .AddItem("2 - Issue number order", "2")
            .AddItem("3 - Site, date order", "3")
            .AddItem("4 - Site, issue number order", "4")
            .SelectedIndex = 0
        End With

    End Sub

    ''' <summary>
    ''' PerformSearch sends the tags I, E and A as SiteFlag, while validation, PerformSearch and the
    ''' SelectedIndexChanged handler test the positions: 0 is Include, 1 is Exclude, 2 is All.
    ''' Reordering these items would change the meaning of those index tests.
    ''' </summary>
    Private Sub PopulateSiteSelection()

        With cmbSiteSelection
            .Clear()
            .AddItem("I - Include", "I")
            .AddItem("E - Exclude", "E")
            .AddItem("A - All", "A")
            .SelectedIndex = 2
        End With

    End Sub

    Private Sub ResetDates()
        Dim frm As Form = Me.FindForm
        If Not frm Is Nothing Then
            ClearDatesOnForm(frm)
        End If
    End Sub

    Private Function GetRectangleOnScreen(ByVal Control As Control, ByVal rect As Rectangle) As Rectangle
        Dim lp As Point = Control.PointToScreen(rect.Location)
        Return New Rectangle(lp, rect.Size)
    End Function

    ''' <summary>
    ''' Column 0 holds the district number, as set in DisplaySearchResults. It is shown only while
    ''' the grid's own output call runs and is hidden again afterwards.
    ''' </summary>
    Public Sub OutputGrid()

        grdSearchResults.Columns(0).Visible = True
        grdSearchResults.OutputGrid()
        grdSearchResults.Columns(0).Visible = False

    End Sub

    ''' <summary>
    ''' Each navigation method returns without opening anything when the grid is empty. Otherwise it
    ''' moves the current row and opens that row's record through ShowSelectedRecord.
    ''' </summary>
    Public Sub ShowFirst(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)

        With grdSearchResults
            If .Rows Is Nothing OrElse .RowCount = 0 Then Return
            .GoToRow(0)
            ShowSelectedRecord(mode)
        End With

    End Sub

    ''' <summary>
    ''' At the first row, ShowPrevious returns without opening the detail dialog again; ShowNext
    ''' does the same at the last row.
    ''' </summary>
    Public Sub ShowPrevious(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        With grdSearchResults
            If .Rows Is Nothing OrElse .RowCount = 0 Then Return
            Dim crow As Integer = .GetCurrentRow
            If crow = 0 Then Return 'We are already at the first row
            .GoToRow(crow - 1)
            ShowSelectedRecord(mode)
        End With
    End Sub

    Public Sub ShowNext(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        With grdSearchResults
            If .Rows Is Nothing OrElse .RowCount = 0 Then Return
            Dim crow As Integer = .GetCurrentRow
            If crow = .RowCount - 1 Then Return 'We are already at the last row
            .GoToRow(crow + 1)
            ShowSelectedRecord(mode)
        End With
    End Sub

    Public Sub ShowLast(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        With grdSearchResults
            If .Rows Is Nothing OrElse .RowCount = 0 Then Return
            .GoToRow(.RowCount - 1)
            ShowSelectedRecord(mode)
        End With
    End Sub

    Public Sub LaunchAddScreen()

    End Sub

    ''' <summary>
    ''' Any mode other than BLANK_NEW_MODE reloads CurrRecord from the current row's Tag, and
    ''' returns quietly if reading the row fails. The mode affects only that reload; the detail form
    ''' is always opened in EDIT_MODE.
    ''' </summary>
    Public Sub ShowSelectedRecord(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        If mode <> TELTANOREnumerations.DATA_FORM_MODE.BLANK_NEW_MODE Then
            Try
                CurrRecord = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag, _
                    MasterfileBroker.ISSUERecord)
            Catch ex As Exception
                Return
            End Try
        End If

        ' In BLANK_NEW_MODE the record is not reloaded, so the dialog opens for whatever
        ' CurrRecord already holds, and only when that is not Nothing.
        If CurrRecord Is Nothing Then Return

        ' A Static local that keeps its value across calls on this instance. While one detail
        ' dialog is open, further calls do not open a second one.
        Static ShowingDetail As Boolean = False
        If Not ShowingDetail Then
            ShowingDetail = True
            Dim detailForm As New frmIssueApprovalInfo(Me.FindForm, CurrRecord, TELTANOREnumerations.DATA_FORM_MODE.EDIT_MODE)
            detailForm.ShowDialog(Me.FindForm)
            ShowingDetail = False
        End If

    End Sub

    Private Sub tsmViewIssueDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmViewIssueDetails.Click
        Try
            ShowSelectedRecord(TELTANOREnumerations.DATA_FORM_MODE.EDIT_MODE)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears the status, validates the panel, builds the request from the screen, calls the
    ''' server, clears the grid, and loads the results. The final status compares grid rows with
    ''' rows returned. Rows can be fewer because DisplaySearchResults skips sites the user may not
    ''' access: for example, 120 returned with 3 skipped shows "117 records qualified of 120
    ''' retrieved".
    ''' </summary>
    Public Sub PerformSearch()
        Dim srch As MasterfileBroker.ISSUERecord()
        Dim ctr As Integer
        Dim srchTB As TELTANORTextBox
        Dim srchChk As TELTANORCheckBox

        DisplayStatusInMainForm(Nothing)

        If Not ValidateSearchParms() Then Return

        ' The warehouse and FY text is passed as it appears. By this point the numeric handler has
        ' already reformatted both boxes during validation.
        Dim parms As New MasterfileBroker.IssueApprovalsSearchParms(txtWarehouse.Text, txtFY.Text)

        'Set all the search parameters. NOTE: Most of the are straight text entries and do not have "code pairs"
        With parms
            .FromDate = qdtStartDate.DateOnScreen
            .ToDate = qdtEndDate.DateOnScreen
            .FromIssue = txtIssueNoFrom.Text
            .ToIssue = txtIssueNoTo.Text
            .SiteFlag = CStr(GetSelectedListItemTag(cmbSiteSelection))
            ' The three pending and three approved checkboxes in grpIssueSelection, named
            ' chkPending_1..3 and chkApproved_1..3, fill slots 0 to 2 of the two status arrays.
            For ctr = 1 To 3
                srchChk = Nothing
                srchChk = CType(grpIssueSelection.Controls("chkPending_" & ctr.ToString), TELTANORCheckBox)
                .PendingStatusSelection(ctr - 1) = srchChk.Checked
                srchChk = Nothing
                srchChk = CType(grpIssueSelection.Controls("chkApproved_" & ctr.ToString), TELTANORCheckBox)
                .ApprovedStatusSelection(ctr - 1) = srchChk.Checked
            Next
            srchTB = Nothing
            For ctr = 1 To 10
                ' Site numbers are copied only in Include or Exclude mode. Under All, the
                ' SiteNumbers slots stay as the request object created them.
                If cmbSiteSelection.SelectedIndex <> 2 Then 'if this is ALL then we should never even get to this code!
                    srchTB = CType(grpSite.Controls("txtSite_" & ctr.ToString), TELTANORTextBox)
                    .SiteNumbers(ctr - 1) = srchTB.Text
                End If
            Next ctr
            .SortFlag = CStr(GetSelectedListItemTag(cmbReportSort))
        End With

        'Make the server call
        srch = MasterfileBroker.GetIssueHeaderRecordsForApproval(EntryPoint._MySocketProxy, parms)
        ' The grid is cleared before the result is checked, so a search that returns nothing still
        ' empties the previous results.
        grdSearchResults.ClearGrid()
        If srch Is Nothing Then
            DisplayStatusInMainForm("No records found")
        Else
            If srch.Length > 0 Then
                ' The main form's delete toolbar button is enabled only when some results came
                ' back and the user's delete setting is not Disallow.
                EntryPoint._mainForm.tsbDelete.Enabled = (UserSecurityManager.USERSEC_ISUPDT.AllowDelete <> UserSecurityManager.USERSEC_ISUPDT.DeleteOptions.Disallow)
                DisplayStatusInMainForm("Displaying search results...")
                DisplaySearchResults(srch, False)
                ' Passing False means the header checkboxes are built only after the first search
                ' that returns rows; later searches reuse them.
                LoadCheckBoxesOnApprovalColumnHeaders(False)
                Dim rv As Integer = grdSearchResults.RowCount
                If srch.Length >= MAX_SEARCH_COUNT Then
                    DisplayStatusInMainForm("Maximum records retrieved, use more selective search criteria.")
                Else
                    DisplayStatusInMainForm(rv.ToString & " records qualified of " & srch.Length.ToString & " retrieved")
                End If
            Else
                DisplayStatusInMainForm("No records found")
            End If
        End If
    End Sub

    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)

    End Sub

    ''' <summary>
    ''' Walks the rows from the top and removes only the first row whose record the type's &lt;&gt;
    ''' operator does not report as different from rec. The scan stops at the first row whose Tag is
    ''' not a MasterfileRecordBase.
    ''' </summary>
    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)

        If rec Is Nothing Then Return
        If grdSearchResults.Rows Is Nothing OrElse grdSearchResults.RowCount <= 0 Then Return
        Dim mrb As MasterfileRecordBase
        For index As Integer = 0 To grdSearchResults.RowCount - 1
            ' Every row this control loads has an ISSUERecord in its Tag, set at the end of
            ' DisplaySearchResults.
            mrb = TryCast(grdSearchResults.Rows(index).Tag, MasterfileRecordBase)
            If mrb Is Nothing Then Exit For
            If Not (rec <> mrb) Then
                'found the correct row
                grdSearchResults.RemoveRow(index)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends one grid row for each non-null record whose site the user may access. Columns: 0
    ''' district, 1 warehouse, 2 year, 3 issue no, 4-6 approval levels, 7 description, 8-9 site no
    ''' and name, 10-12 approver text, 13 GL mode, 14 account control, 15 date added, 16-17 date and
    ''' time changed. When done it selects row 0, allows column resizing and collapses the search
    ''' panel.
    ''' </summary>
    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileBroker.ISSUERecord, ByVal clearGrid As Boolean)

        With grdSearchResults
            Dim CurrentRowNo As Integer = 0
            If clearGrid Then
                .ClearGrid()
            Else
                ' Without clearing, the row counter starts at the existing row count so new rows
                ' are appended. The later row-count checks assume each AddRow adds exactly one row
                ' at the end.
                CurrentRowNo = .RowCount
            End If
            ' The increment comes before anything else. It makes any earlier load still paused in
            ' DoEvents see a changed counter and stop.
            _loadGeneration += 1
            Dim gen As Integer = _loadGeneration

            ' The counter has already moved by this point, so even a Nothing array cancels a load
            ' in progress.
            If searchResults Is Nothing Then Return

            'Imp NOTE: We are reading from the SearchResult() array fields. However we are writing INTO the grid columns and NOT into the tag()'s repeating item fields, AND
            '          NOT into the mapped fields referenced by a repeating item. Hence we can SKIP most of the time consuming interaction with the grid's tag() fields 

            'Cache any SITE details in a site's hash table. We never have to retrieve a SITE more than once per invocation.
            Dim sites As New Generic.Dictionary(Of String, MasterfileBroker.SITERecord)
            ' The site cache lasts for this one call and is keyed by site number alone, so each
            ' distinct site is fetched from the server at most once per load.
            Dim issueRec As MasterfileBroker.ISSUERecord
            For Each issueRec In searchResults
                If Not issueRec Is Nothing Then
                    'Ensure that the current user has access to this site
                    If Not UserSecurityManager.USERSEC_STRSIAPP.IsSiteAllowed(issueRec.SiteNo) Then
                        Continue For
                    End If
                    ' CurrentRowNo counts every grid row. When appending to a grid that already
                    ' has rows, the first number includes those rows, while the second is only
                    ' this batch's length.
                    DisplayStatusInMainForm("Displaying " & (CurrentRowNo + 1).ToString & " of " & searchResults.Length & " record(s)")
                    System.Windows.Forms.Application.DoEvents()
                    ' Stop if a clear or a new search ran meanwhile (DoEvents, server waits).
                    If gen <> _loadGeneration OrElse .RowCount <> CurrentRowNo Then Exit Sub
                    .AddRow()
                    ' A record without a site number gets no site lookup, and column 8 shows its
                    ' SiteNo as it stands, which here is Nothing.
                    If Not issueRec.SiteNo Is Nothing Then
                        If sites.ContainsKey(issueRec.SiteNo) Then
                            'Get it from the cache
                            issueRec.TheSiteRecord = sites(issueRec.SiteNo)
                        Else
                            ' A Nothing result is cached as well, since Dictionary accepts null
                            ' values, so a site that cannot be found is not requested again in the
                            ' same load.
                            issueRec.TheSiteRecord = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, _
                                New MasterfileBroker.MasterfileGetParms.SITEGetParms(issueRec.DiNo, issueRec.SiteNo)), MasterfileBroker.SITERecord)
                            sites.Add(issueRec.SiteNo, issueRec.TheSiteRecord)
                        End If
                    End If
                    ' The site lookup waits on the server and runs messages too; check again.
                    If gen <> _loadGeneration OrElse .RowCount <> CurrentRowNo + 1 Then Exit Sub

                    ' approveString is reused for each of the three levels: first as the status
                    ' code, then as the approver text.
                    Dim approveString As String = Nothing

                    'Abstract information
                    .SetCellValue(0, CurrentRowNo, issueRec.DiNo)
                    .SetCellValue(1, CurrentRowNo, issueRec.WhNo)
                    .SetCellValue(2, CurrentRowNo, issueRec.YrNo)
                    .SetCellValue(3, CurrentRowNo, issueRec.IssueNo)
                    .SetCellValue(7, CurrentRowNo, issueRec.Desc)
                    If Not issueRec.TheSiteRecord Is Nothing Then
                        .SetCellValue(8, CurrentRowNo, issueRec.TheSiteRecord.No)
                        .SetCellValue(9, CurrentRowNo, issueRec.TheSiteRecord.Name)
                    Else
                        .SetCellValue(8, CurrentRowNo, issueRec.SiteNo)
                    End If

                    'Add check boxes or change to constant strings for the Approval status fields
                    For Ctr As Integer = 0 To 2
                        ' Status codes per level: "P" or "p" leaves an unchecked, editable
                        ' checkbox; "A" or "a" swaps the cell for read-only "Approved" text; any
                        ' other code swaps it for read-only "NR". For an approver "OP1" with a
                        ' non-zero approval date, column 10+Ctr shows "OP1 on <date> at <time>",
                        ' and the tooltip shows the same text.
                        approveString = issueRec.ApprovalStatus(Ctr)
                        Dim appPendings As Boolean = (approveString = "P" OrElse approveString = "p")
                        Dim apApproved As Boolean = (approveString = "A" OrElse approveString = "a")
                        ' The boolean is written before any swap, so a pending cell starts
                        ' unchecked, because apApproved is False when the code is pending.
                        .SetCellValue(Ctr + 4, CurrentRowNo, apApproved)
                        ' A cell is editable only while its level is pending. SaveData and the
                        ' header checkboxes both skip read-only cells.
                        .Rows(CurrentRowNo).Cells(Ctr + 4).ReadOnly = Not appPendings
                        If appPendings = False Then
                            If apApproved = True Then
                                approveString = Trim(issueRec.ApprOprId(Ctr))
                                If Not isZeroDate(issueRec.ApprovalDate(Ctr)) Then
                                    approveString &= " on " & GetDateInStandardTELTANORFomat(issueRec.ApprovalDate(Ctr))
                                    approveString &= " at " & MakeTime(issueRec.ApprovalTime(Ctr))
                                End If
                                If Not String.IsNullOrEmpty(Trim(approveString)) Then
                                    .SetCellValue(Ctr + 10, CurrentRowNo, approveString)
                                End If
                                ' Replacing the cell drops its ReadOnly setting, so the next line
                                ' sets it again. Mono inserts the new cell instead of replacing
                                ' it, so there the old cell, pushed one to the right, is removed.
                                .Rows(CurrentRowNo).Cells(Ctr + 4) = New DataGridViewTextBoxCell
                                If .Rows(CurrentRowNo).Cells.Count > .ColumnCount Then .Rows(CurrentRowNo).Cells.RemoveAt(Ctr + 5)
                                .Rows(CurrentRowNo).Cells(Ctr + 4).ReadOnly = True
                                .Rows(CurrentRowNo).Cells(Ctr + 4).Value = "Approved"
                                .Rows(CurrentRowNo).Cells(Ctr + 4).ToolTipText = "Approved by: " & approveString
                            Else
                                .Rows(CurrentRowNo).Cells(Ctr + 4) = New DataGridViewTextBoxCell
                                If .Rows(CurrentRowNo).Cells.Count > .ColumnCount Then .Rows(CurrentRowNo).Cells.RemoveAt(Ctr + 5)
                                .Rows(CurrentRowNo).Cells(Ctr + 4).ReadOnly = True
                                .Rows(CurrentRowNo).Cells(Ctr + 4).Value = "NR"
                                .Rows(CurrentRowNo).Cells(Ctr + 4).ToolTipText = "Approval not required"
                            End If
                        End If
                    Next Ctr

                    ' Unknown or null codes give Nothing, so these cells stay blank.
                    .SetCellValue(13, CurrentRowNo, GetGLModeDescription(issueRec.GLMode))
                    .SetCellValue(14, CurrentRowNo, GetAcctCtrlDescription(issueRec.AcctControl))

                    ' Zero dates are left blank. The change time in column 17 is written only
                    ' together with a non-zero change date.
                    Dim dtTemp As Date = issueRec.DateAdded
                    If Not isZeroDate(dtTemp) Then .SetCellValue(15, CurrentRowNo, GetDateInStandardTELTANORFomat(dtTemp))
                    dtTemp = issueRec.DateChged
                    If Not isZeroDate(dtTemp) Then
                        .SetCellValue(16, CurrentRowNo, GetDateInStandardTELTANORFomat(dtTemp))
                        .SetCellValue(17, CurrentRowNo, MakeTime(issueRec.TimeStamp))
                    End If

                    ' From here on, delete, save, detail view and row removal all read the row's
                    ' record from this Tag.
                    .Rows(CurrentRowNo).Tag = issueRec

                    CurrentRowNo += 1
                End If
            Next

            ' Selects the first row after the load, even when the rows were appended to existing
            ' ones.
            If .Rows.Count >= 1 Then .GoToRow(0)
            .AllowUserToResizeColumns = True

            ' The up image means the search panel is expanded, so a completed load always leaves
            ' the panel collapsed and the results panel enlarged.
            If EntryPoint._mainForm.tsbExpandCollapse.Image Is frmMain._upImage Then
                Me.ExpandCollapseSearchPanel()
            End If
            Try
                Me.BringToFront()
            Catch ex As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Returns at once while the control has no parent form. After clearing the boxes, it
    ''' re-expands a collapsed panel if asked, then restores the global warehouse number and the
    ''' user's year. Setting these boxes in code does not run HandleWarehouseValidation, so CurrWH
    ''' and the warehouse name label keep their old values until the next validation.
    ''' </summary>
    Public Sub ClearSearchPanel(ByVal resetCollapsedSearchArea As Boolean)

        Dim frm As Form = Me.FindForm
        If frm Is Nothing Then Return
        Dim cList As ArrayList = getAllControlsOnForm(frm)
        If cList Is Nothing Then Return
        For Each cx As Object In cList
            ' This clears every TELTANORTextBox on the whole form, not just this control. The
            ' check is an exact type match, so derived text boxes are not cleared.
            If cx.GetType Is GetType(TELTANORTextBox) Then
                DirectCast(cx, TELTANORTextBox).Clear()
                Continue For
            ElseIf cx.GetType Is GetType(TELTANORComboBox) Then
                Continue For
            End If
        Next
        ' Expands only when asked and when the toolbar shows the down image, meaning the panel is
        ' collapsed.
        If resetCollapsedSearchArea AndAlso EntryPoint._mainForm.tsbExpandCollapse.Image Is frmMain._downImage Then ExpandCollapseSearchPanel()
        ' The warehouse box is refilled from the global warehouse value each time, even though it
        ' was just cleared above.
        Me.txtWarehouse.Text = CType(__GlobalWarehouse.Value, STRSYS.WAREHOUSE).No
        Me.txtFY.Text = TELTANORClass.UserYear
        ' Dates are cleared across the whole parent form, like the text boxes above.
        ClearDatesOnForm(frm)
        If Me.txtWarehouse.Editable = True Then
            txtWarehouse.Focus()
        ElseIf Me.txtFY.Editable = True Then
            txtFY.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns the warehouse box when it is editable; otherwise it returns the FY box, without
    ''' checking whether that box is editable.
    ''' </summary>
    Public ReadOnly Property StartUpControl() As Control
        Get
            If txtWarehouse.Editable Then
                Return txtWarehouse
            Else
                Return txtFY
            End If

        End Get
    End Property

    ''' <summary>
    ''' The counter is incremented before clearing, so a DisplaySearchResults call still running
    ''' sees the change and stops instead of writing into the emptied grid.
    ''' </summary>
    Friend Sub ClearResultsGrid()
        _loadGeneration += 1
        grdSearchResults.ClearGrid()
    End Sub

    ''' <summary>
    ''' Resets the search fields, including re-expanding the panel, and then empties the results.
    ''' </summary>
    Public Sub ClearAll()
        ClearSearchPanel(True)
        ClearResultsGrid()
    End Sub

    ''' <summary>
    ''' Wraps one record in a one-element array and appends it. The same site-access filter applies,
    ''' so a record for a site the user may not access is silently not added.
    ''' </summary>
    Public Sub AddRecordToGrid(ByVal mfrb As MasterfileBroker.ISSUERecord)
        If Not mfrb Is Nothing Then
            Dim iapp(0) As MasterfileBroker.ISSUERecord
            iapp(0) = mfrb
            DisplaySearchResults(iapp, False)
        End If
    End Sub

    ''' <summary>
    ''' Appends the whole array without clearing the grid. A Nothing array is ignored here.
    ''' </summary>
    Public Sub AddRecordToGrid(ByVal mfrb() As MasterfileBroker.ISSUERecord)
        If Not mfrb Is Nothing Then
            DisplaySearchResults(mfrb, False)
        End If
    End Sub

    ''' <summary>
    ''' A double-click on the header row, where the row index is -1, is ignored. READ_ONLY_MODE
    ''' still reloads CurrRecord, because only BLANK_NEW_MODE skips the reload.
    ''' </summary>
    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        If e.RowIndex = -1 Then Exit Sub
        ShowSelectedRecord(TELTANOREnumerations.DATA_FORM_MODE.READ_ONLY_MODE)
    End Sub

    Private Sub grdSearchResults_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyUp
        Try
            ' Ctrl+Enter opens the current row's record. Any exception is shown in the main form's
            ' status bar.
            If e.Control And e.KeyCode = Keys.Return Then
                If grdSearchResults.GetCurrentRow >= 0 Then
                    e.Handled = True
                    ShowSelectedRecord(TELTANOREnumerations.DATA_FORM_MODE.READ_ONLY_MODE)
                End If
            End If
        Catch ex As Exception
            EntryPoint._mainForm.DisplayStatus(ex.Message)
        End Try

    End Sub

    Public Property CurrWH() As MasterfileBroker.WAREHOUSERecord
        Get
            Return _currWH
        End Get
        Set(ByVal value As MasterfileBroker.WAREHOUSERecord)
            _currWH = value
        End Set
    End Property

    Public Property LastExpandCollapseImage() As Bitmap
        Get
            Return _lastExpandCollapseImage
        End Get
        Set(ByVal value As Bitmap)
            _lastExpandCollapseImage = value
        End Set
    End Property

    ''' <summary>
    ''' The context-menu item and any other caller share one delete path, which acts on the grid's
    ''' current row.
    ''' </summary>
    Private Sub tsmDeleteIssue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteIssue.Click
        DeleteCurrentIssueRecord(sender, e)
    End Sub

    ''' <summary>
    ''' Right-clicking a data cell decides whether the delete item is enabled and then shows the
    ''' context menu at the pointer. MouseDown has already moved the current row to the clicked row,
    ''' so the DisallowIfApproved test reads the record that was clicked.
    ''' </summary>
    Private Sub grdSearchResults_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = CType(sender, DataGridView).HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.RowIndex >= 0 Then
                ' Starts False, so a delete setting that is neither Allow nor DisallowIfApproved
                ' leaves the menu item disabled. On Error Resume Next skips any error while
                ' reading the row.
                Dim validateDelete As Boolean = False
                On Error Resume Next
                'enable it only if valid
                If UserSecurityManager.USERSEC_ISUPDT.AllowDelete = UserSecurityManager.USERSEC_ISUPDT.DeleteOptions.Allow Then
                    validateDelete = True
                ElseIf UserSecurityManager.USERSEC_ISUPDT.AllowDelete = UserSecurityManager.USERSEC_ISUPDT.DeleteOptions.DisallowIfApproved Then
                    'user is allowed to delete only non-approved issues
                    CurrRecord = CType(sender, DataGridView).Rows(grdSearchResults.GetCurrentRow).Tag
                    validateDelete = Not CurrRecord.IsApproved
                End If
                tsmDeleteIssue.Enabled = validateDelete

                cmsContext1.Show(CType(sender, Control), New Point(e.X, e.Y))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs before MouseUp. It makes the right-clicked row current so that the menu check and the
    ''' delete both act on that row.
    ''' </summary>
    Private Sub grdSearchResults_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = CType(sender, DataGridView).HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.RowIndex >= 0 Then
                Try
                    grdSearchResults.GoToRow(hti.RowIndex) 'Set the current row to the one the user just right clicked on
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaving any cell clears the status bar, including result counts shown after a search.
    ''' </summary>
    Private Sub grdSearchResults_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellMouseLeave
        Try
            DisplayStatusInMainForm(Nothing)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Two paths. A TELTANORTextBox sender reformats just that box, and a site box is then passed
    ''' to ShuffleCodes with its group. Any other sender, such as the Me that ValidateSearchParms
    ''' passes, reformats all fourteen boxes without calling ShuffleCodes. Blank or non-numeric text
    ''' is cleared, and numeric text is reformatted with 0 decimals up to the box's MaxLength.
    ''' e.Cancel is never set, so focus is never held in a box.
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
        txtWarehouse.Validating, _
        txtFY.Validating, txtIssueNoFrom.Validating, txtIssueNoTo.Validating, txtSite_1.Validating, txtSite_2.Validating, txtSite_3.Validating, txtSite_4.Validating, txtSite_5.Validating, _
        txtSite_6.Validating, txtSite_7.Validating, txtSite_8.Validating, txtSite_9.Validating, txtSite_10.Validating

        Try
            If sender Is Nothing Then Return
            ' An exact type match: a sender of a derived text-box type takes the path that
            ' reformats all fields instead.
            If sender.GetType Is GetType(TELTANORTextBox) Then
                Dim tb As TELTANORTextBox = DirectCast(sender, TELTANORTextBox)
                If Not tb.Editable Then Return
                Dim text As String = Trim(tb.Text)
                ' The text is trimmed first, so " 12 " is reformatted while "abc" is cleared.
                ' Boxes that are not editable are left alone.
                If String.IsNullOrEmpty(text) OrElse Not IsNumeric(text) Then
                    tb.Clear()
                Else
                    tb.Text = GetFormattedNumericValue(text, 0, tb.MaxLength, False)
                End If
                ' Only the site boxes have "_" in their names, so only they are passed to
                ' ShuffleCodes with their parent group box.
                If tb.Name.Contains("_") Then VirtualReportForm.ShuffleCodes(TryCast(tb.Parent, GroupBox), tb.Name, 10)
            Else
                ' Handles each box in the same order the search panel lists them: warehouse, FY,
                ' issue range, then the ten site boxes.
                Dim text As String = Nothing
                Dim tb As TELTANORTextBox = Nothing
                tb = Me.txtWarehouse
                If tb.Editable Then
                    text = Trim(tb.Text)
                    If String.IsNullOrEmpty(text) OrElse Not IsNumeric(text) Then
                        tb.Clear()
                    Else
                        tb.Text = GetFormattedNumericValue(text, 0, tb.MaxLength, False)
                    End If
                End If

                tb = Me.txtFY
                If tb.Editable Then
                    text = Trim(tb.Text)
                    If String.IsNullOrEmpty(text) OrElse Not IsNumeric(text) Then
                        tb.Clear()
                    Else
                        tb.Text = GetFormattedNumericValue(text, 0, tb.MaxLength, False)
                    End If
                End If

                tb = Me.txtIssueNoFrom
                If tb.Editable Then
                    text = Trim(tb.Text)
                    If String.IsNullOrEmpty(text) OrElse Not IsNumeric(text) Then
                        tb.Clear()
                    Else
                        tb.Text = GetFormattedNumericValue(text, 0, tb.MaxLength, False)
                    End If
                End If

                tb = Me.txtIssueNoTo
                If tb.Editable Then
                    text = Trim(tb.Text)
                    If String.IsNullOrEmpty(text) OrElse Not IsNumeric(text) Then
                        tb.Clear()
                    Else
                        tb.Text = GetFormattedNumericValue(text, 0, tb.MaxLength, False)
                    End If
                End If


                For xi As Integer = 1 To 10
                    tb = Nothing
                    tb = CType(Me.grpSite.Controls("txtSite_" & xi.ToString), TELTANORTextBox)
                    If tb.Editable Then
                        text = Trim(tb.Text)
                        If String.IsNullOrEmpty(text) OrElse Not IsNumeric(text) Then
                            tb.Clear()
                        Else
                            tb.Text = GetFormattedNumericValue(text, 0, tb.MaxLength, False)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub HandleWarehouseValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.Validated, txtWarehouse.Validated
        'Warehouse: looks up the warehouse entered and shows its name
        If sender Is txtFY Then Return
        ' Bound to both Validated events, but any sender that is txtFY returns at once, so only
        ' warehouse changes trigger a lookup. The text is used as it appears, without trimming.
        Dim WH As String = Me.txtWarehouse.Text
        Dim _WHFieldColor As System.Drawing.Color = Color.Blue
        Dim _WHNAMEBadFieldColor As System.Drawing.Color = Color.Maroon
        If Not String.IsNullOrEmpty(WH) Then
            Dim whRec As MasterfileBroker.WAREHOUSERecord = Nothing

            ' The lookup is skipped when the cached record's WhNo exactly equals the box text, so
            ' tabbing through an unchanged warehouse makes no server call.
            If Not Me.CurrWH Is Nothing Then
                If Me.CurrWH.WhNo = WH Then Return
            End If

            whRec = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, WH)), MasterfileBroker.WAREHOUSERecord)
            If Not whRec Is Nothing Then

                ' IsAccessible is set to True only on this branch. ValidateSearchParms reads that
                ' flag, so an inaccessible warehouse stays in CurrWH but still blocks the search.
                If GlobalServerCalls.IsWarehouseAccessible(whRec.WhNo) Then
                    whRec.IsAccessible = True

                    Me.CurrWH = whRec


                    With lblWHName
                        .ForeColor = _WHFieldColor
                        .Text = Trim(CType(whRec.Value, STRSYS.WAREHOUSE).NameAbbr)
                        .Tag = whRec
                    End With

                Else
                    'Not accessible
                    Me.CurrWH = whRec

                    ' The label shows "<INACCESSIBLE>" in maroon and keeps the record in its Tag,
                    ' unlike the not-found case, where both the Tag and CurrWH are set to Nothing.
                    With lblWHName
                        .ForeColor = _WHNAMEBadFieldColor
                        .Text = "<INACCESSIBLE>"
                        .Tag = whRec
                    End With
                End If
            Else
                'Not found
                With lblWHName
                    .ForeColor = _WHNAMEBadFieldColor
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                    Me.CurrWH = Nothing
                End With
            End If
        Else
            'no WH is entered in the txtbox
            With lblWHName
                .ForeColor = _WHNAMEBadFieldColor
                .Text = "<WH NOT DEFINED>"
                .Tag = Nothing
                Me.CurrWH = Nothing
            End With
        End If
    End Sub

    ''' <summary>
    ''' Index 2 (All) makes every site box read-only, removes it from the tab order and clears it.
    ''' Include or Exclude makes them editable again. Only controls of exactly type TELTANORTextBox
    ''' in grpSite are affected.
    ''' </summary>
    Private Sub cmbSiteSelection_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSiteSelection.SelectedIndexChanged
        Try
            Dim cmb As TELTANORComboBox = TryCast(sender, TELTANORComboBox)
            If cmb Is Nothing Then Return
            ' Position 2 is the All item added by PopulateSiteSelection.
            Dim isEnabled As Boolean = (cmb.SelectedIndex <> 2)
            Dim gb As GroupBox = Me.grpSite
            For Each ctlx As Control In gb.Controls
                If ctlx.GetType Is GetType(TELTANORTextBox) Then
                    Dim txt As TELTANORTextBox = CType(ctlx, TELTANORTextBox)
                    txt.Editable = isEnabled
                    txt.TabStop = txt.Editable
                    If Not txt.Editable Then txt.Clear()
                    txt = Nothing

                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies a header checkbox's state into every editable cell of its column. Read-only
    ''' pending-free cells, meaning the "Approved" and "NR" text, are left untouched. On Error
    ''' Resume Next skips any error from a row.
    ''' </summary>
    Private Sub HandleColumnHeaderCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim g As TELTANORGridNET = Me.grdSearchResults
        If g.RowCount <= 0 Then Exit Sub
        Dim chk As CheckBox = CType(sender, CheckBox)
        ' The column is the last character of the box name plus 3, so "chk2" controls column 5,
        ' which is approval level 2.
        Dim ColIndex As Integer = CInt(chk.Name.Substring(chk.Name.Length - 1, 1)) + 3
        Dim newValue As Boolean = chk.Checked
        ' Changes only the cell values. SaveData later picks up these checked, editable cells
        ' exactly as if the user had clicked them.
        For Each r As DataGridViewRow In g.Rows
            If Not r.Cells(ColIndex).ReadOnly Then g.SetCellValue(ColIndex, r.Index, newValue)
        Next
    End Sub

    ''' <summary>
    ''' True bypasses the done flag, so the three header boxes are disposed and recreated at their
    ''' new positions on each width change.
    ''' </summary>
    Private Sub grdSearchResults_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles grdSearchResults.ColumnWidthChanged
        On Error Resume Next
        ' Column widths can change once DisplaySearchResults turns on resizing. This rebuilds the header
        ' checkboxes at the new header positions.
        LoadCheckBoxesOnApprovalColumnHeaders(True)
    End Sub
End Class

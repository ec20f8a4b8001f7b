Imports System.Reflection
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

''' <summary>
''' The main window. The application tree (treeAP) holds the menu records that LinkNode.RetrieveAll
''' loads; a task node shows its search control in the search workspace, a report node opens its
''' report form through ReportLauncher.GetReportForm. The toolbar and the Search menu drive the
''' visible search control.
''' </summary>
Public Class frmMain

#Region "Task names"
    ''' <summary>
    ''' The ModuleOrTaskName of each task node that the main window opens. Security (enabled and
    ''' writable) is resolved per task under the same names.
    ''' </summary>
    Friend Const TASK_WAREHOUSES As String = "WHUPDT"
    Friend Const TASK_WH_LOCATORS As String = "WLUPDT"
    Friend Const TASK_WH_SITES As String = "WSUPDT"
    Friend Const TASK_SITES As String = "SIUPDT"
    Friend Const TASK_STOCK_CLASSES As String = "SCUPDT"
    Friend Const TASK_STOCK_ITEMS As String = "SKUPDT"
    Friend Const TASK_STOCK_SITES As String = "SSUPDT"
    Friend Const TASK_WH_PARMS As String = "WPUPDT"
    Friend Const TASK_FY_CONTROL As String = "FCUPDT"
    Friend Const TASK_ISSUES As String = "ISUPDT"
    Friend Const TASK_ORDERS As String = "SOUPDT"
    Friend Const TASK_RECEIPTS As String = "SRUPDT"
    Friend Const TASK_CREDITS As String = "CRUPDT"
    Friend Const TASK_ADJUSTMENTS As String = "SAUPDT"
    Friend Const TASK_TRANSFERS As String = "SKTFRS"
    Friend Const TASK_BACK_ISSUES As String = "BIUPDT"
    Friend Const TASK_ISSUE_APPROVALS As String = "IAUPDT"
    Friend Const TASK_PICK_LISTS As String = "PLUPDT"
    ''' <summary>
    ''' SKTRCK and STPROD are the only task names here that IsSearchTask rejects, so OpenLinkNode
    ''' routes them to the stock-tracking launch and the program-options screen instead of the
    ''' search workspace.
    ''' </summary>
    Friend Const TASK_STOCK_TRACKING As String = "SKTRCK"
    Friend Const TASK_PROGRAM_OPTIONS As String = "STPROD"
#End Region

#Region "Shared images"
    ''' <summary>
    ''' The expand/collapse images. The search controls compare tsbExpandCollapse.Image with these
    ''' by reference: the up image means the search panel is expanded.
    ''' </summary>
    Friend Shared ReadOnly _upImage As Bitmap = New Bitmap(16, 16)
    ''' <summary>
    ''' Both images are new blank 16 by 16 bitmaps, so they differ only by identity;
    ''' SetExpandCollapseImage and the search controls must compare them with Is rather than by
    ''' content.
    ''' </summary>
    Friend Shared ReadOnly _downImage As Bitmap = New Bitmap(16, 16)
#End Region

#Region "Events"
    ''' <summary>
    ''' The On* methods below raise these events with exactly the arguments they are given, so a
    ''' screen that holds the main form can announce a stock or stock-site change and every
    ''' subscriber of the main form receives it.
    ''' </summary>
    Public Event StockActivatedDeactivated(ByVal sender As Object, ByVal e As EventArgs, ByVal rec As MasterfileBroker.STOCKRecord)
    Public Event StockIncludeInCatalogChanged(ByVal sender As Object, ByVal e As EventArgs, ByVal rec As MasterfileBroker.STOCKRecord)
    Public Event AddDeleteStockSiteRecord(ByVal sender As Object, ByVal e As EventArgs, ByVal rec As MasterfileBroker.STOCK_SITERecord)
    Public Event IssueHighLowMaxChanged(ByVal sender As Object, ByVal e As EventArgs, ByVal rec As MasterfileBroker.STOCK_SITERecord)

    ''' <summary>
    ''' A stock item was deactivated or reactivated; the open look-ups refresh the item.
    ''' </summary>
    Public Sub OnStockDeactivated(ByVal sender As Object, ByVal e As EventArgs, ByVal rec As MasterfileBroker.STOCKRecord)
        RaiseEvent StockActivatedDeactivated(sender, e, rec)
    End Sub

    ''' <summary>
    ''' Re-raises StockIncludeInCatalogChanged with the caller's sender, event arguments and stock
    ''' record unchanged.
    ''' </summary>
    Public Sub OnStockIncludeInCatalogChanged(ByVal sender As Object, ByVal e As EventArgs, ByVal rec As MasterfileBroker.STOCKRecord)
        RaiseEvent StockIncludeInCatalogChanged(sender, e, rec)
    End Sub

    ''' <summary>
    ''' A stock-site record was added or deleted (raised by the stock-site maintenance screen).
    ''' </summary>
    Public Sub OnAddDeleteStockSiteRecord(ByVal sender As Object, ByVal e As EventArgs, ByVal rec As MasterfileBroker.STOCK_SITERecord)
        RaiseEvent AddDeleteStockSiteRecord(sender, e, rec)
    End Sub

    ''' <summary>
    ''' The issue high/low/max values of a stock-site record changed.
    ''' </summary>
    Public Sub OnIssueHighLowMaxChanged(ByVal sender As Object, ByVal e As EventArgs, ByVal rec As MasterfileBroker.STOCK_SITERecord)
        RaiseEvent IssueHighLowMaxChanged(sender, e, rec)
    End Sub
#End Region

#Region "Private variables"
    ''' <summary>
    ''' Created in the constructor; DisplayStatus checks it for Nothing before using it.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' The single search control currently shown; every toolbar and Search menu action is
    ''' dispatched to it. It stays Nothing until the first search task is opened, which leaves every
    ''' action disabled.
    ''' </summary>
    Private _currVisibleSearchControl As Control = Nothing
    ''' <summary>
    ''' The tree node whose task is shown; its Writable flag gates all the changing actions in
    ''' UpdateToolbar.
    ''' </summary>
    Private _currNode As LinkNode = Nothing
    ''' <summary>
    ''' One search control per task name, created once and reused; the case-insensitive comparer
    ''' lets "whupdt" and "WHUPDT" reach the same control.
    ''' </summary>
    Private ReadOnly _searchControls As New Dictionary(Of String, Control)(StringComparer.OrdinalIgnoreCase)
    ''' <summary>
    ''' The expand/collapse image each hidden search control had when it was hidden.
    ''' </summary>
    Private ReadOnly _expandCollapseImages As New Dictionary(Of Control, Image)
    ''' <summary>
    ''' Set by EnterSearchMode; SearchAction_Click checks it in its Finally block so the window is
    ''' reopened even when a search ends with an exception.
    ''' </summary>
    Private _inSearchMode As Boolean = False
    ''' <summary>
    ''' True only after frmMain_Load has finished every step; FormClosing saves nothing while it is
    ''' False, so a failed start does not overwrite the stored settings or favorites.
    ''' </summary>
    Private _loaded As Boolean = False
    ''' <summary>
    ''' Set by any favorites menu action; favorites are written back only at close and only when
    ''' this is True.
    ''' </summary>
    Private _favoritesChanged As Boolean = False
    ''' <summary>
    ''' Placeholder image put on every toolbar button in the constructor.
    ''' </summary>
    Private _blankImage As Bitmap = New Bitmap(16, 16)
#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' Placeholder images; the expand/collapse button starts with the panel expanded.
        For Each item As ToolStripItem In tsMain.Items
            ' Every ToolStripButton gets the placeholder first; the expand/collapse button and
            ' menu item are then given the up image, so they start out showing the panel as
            ' expanded.
            If TypeOf item Is ToolStripButton Then item.Image = _blankImage
        Next
        tsbExpandCollapse.Image = _upImage
        tsmExpandCollapse.Image = _upImage

        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORStatusStripMode.SEARCH, DATA_FORM_MODE.NA_MODE)

        ' With no search control yet, HasMethod returns False for every action, so this call
        ' disables all toolbar buttons and Search menu items.
        UpdateToolbar()
    End Sub
#End Region

#Region "Properties"
    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ''' <summary>
    ''' The search control shown in the workspace (Nothing before a task is opened). It is one of
    ''' the uc*Search controls, which share no base type, so the callers reach its members
    ''' (Visible, PerformSearch, ShowFirst ..., UpdateRecordOnGrid, AddRecordToGrid,
    ''' RemoveRecordFromGrid) by late binding.
    ''' </summary>
    Public ReadOnly Property CurrVisibleSearchControl() As Object
        Get
            Return _currVisibleSearchControl
        End Get
    End Property

    ' The search controls that other screens refresh or read. Each is created on first use and
    ' stays in the workspace, hidden until its task is opened.
    Public ReadOnly Property CtrlIssuesSearch() As ucIssuesSearch
        Get
            ' All six task names used by these properties are handled by CreateSearchControl, so
            ' the cast receives a control of the matching type rather than Nothing.
            Return CType(GetSearchControl(TASK_ISSUES), ucIssuesSearch)
        End Get
    End Property

    Public ReadOnly Property CtrlOrdersSearch() As ucOrdersSearch
        Get
            Return CType(GetSearchControl(TASK_ORDERS), ucOrdersSearch)
        End Get
    End Property

    Public ReadOnly Property CtrlReceiptsSearch() As ucReceiptsSearch
        Get
            Return CType(GetSearchControl(TASK_RECEIPTS), ucReceiptsSearch)
        End Get
    End Property

    Public ReadOnly Property CtrlBackIssueSearch() As ucBackIssueSearch
        Get
            Return CType(GetSearchControl(TASK_BACK_ISSUES), ucBackIssueSearch)
        End Get
    End Property

    Public ReadOnly Property CtrlIssueApprovalSearch() As ucIssueApprovalSearch
        Get
            Return CType(GetSearchControl(TASK_ISSUE_APPROVALS), ucIssueApprovalSearch)
        End Get
    End Property

    Public ReadOnly Property CtrlPLSearch() As ucPLSearch
        Get
            Return CType(GetSearchControl(TASK_PICK_LISTS), ucPLSearch)
        End Get
    End Property
#End Region

#Region "Status and search mode"
    Public Sub DisplayStatus(ByVal msg As String)
        Try
            ' Any error from the status strip is swallowed, so a status message cannot interrupt
            ' the caller's work.
            If _SSManager IsNot Nothing Then _SSManager.SetStatusMessage(msg)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Wraps a search request of the visible control: wait cursor, toolbar, menu and tree closed
    ''' until ExitSearchMode.
    ''' </summary>
    Public Sub EnterSearchMode()
        _inSearchMode = True
        Me.Cursor = Cursors.WaitCursor
        ' Disabling the toolbar, menu and tree stops a second action or a switch of task from
        ' starting while the search runs.
        tsMain.Enabled = False
        msMain.Enabled = False
        treeAP.Enabled = False
        DisplayStatus("Searching, please wait...")
    End Sub

    Public Sub ExitSearchMode()
        ' The "Searching" status text set by EnterSearchMode is left in place here.
        _inSearchMode = False
        Me.Cursor = Cursors.Default
        tsMain.Enabled = True
        msMain.Enabled = True
        treeAP.Enabled = True
    End Sub
#End Region

#Region "Start-up and exit"
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each start-up step shows its message on the wait form before it runs, so the user sees
        ' which step is in progress.
        SetWaitMessage("Initializing global parameters, please wait...")
        If Not GlobalServerCalls.InitializeGlobalParameters(Me, EventArgs.Empty) Then
            ' The failing step has told the user; the application ends.
            CloseWaitForm()
            ' Close is posted with BeginInvoke rather than called inside Load, so the form closes
            ' after the Load handler has returned; _loaded stays False, which keeps FormClosing
            ' from saving anything.
            Me.BeginInvoke(New MethodInvoker(AddressOf Close))
            Exit Sub
        End If

        SetWaitMessage("Resolving security, please wait...")
        ' Runs before LoadApplicationTree, which calls
        ' SystemSecurityManager.ResolveLinkNodeSecurity on the loaded records.
        SystemSecurityManager.InitSystemSecurity()

        SetWaitMessage("Loading the application tree, please wait...")
        LoadApplicationTree()

        SetWaitMessage("Loading favorites, please wait...")
        Try
            ' A failure to load favorites is ignored; the Favorites menu is then built from
            ' whatever list the manager holds.
            FavoritesManager.GlobalFavoritesManager.LoadFavorites()
        Catch ex As Exception
        End Try
        RefreshFavoritesMenu()

        ' Restoring the last selection raises treeAP.AfterSelect, so a saved search task reopens
        ' its search control here, before _loaded is set.
        RestoreTreeState()
        _loaded = True
        CloseWaitForm()
        DisplayStatus("Ready")
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Closes the start-up progress display once the main window is actually shown; any
            ' error there is ignored.
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception
        End Try
        Me.Activate()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not _loaded Then Exit Sub
        If _favoritesChanged Then
            Try
                FavoritesManager.GlobalFavoritesManager.SaveFavorites()
            Catch ex As Exception
            End Try
        End If
        ' Settings are written on every close that follows a complete start, whether or not
        ' favorites changed.
        SaveSettings()
    End Sub

    ''' <summary>
    ''' Mono validates the children of a window when it closes; the hidden search controls are
    ''' left out, so a field of a task that is not shown cannot keep the window open.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        Return MyBase.ValidateChildren(ValidationConstraints.Selectable Or ValidationConstraints.Visible)
    End Function

    ''' <summary>
    ''' Shared because it only touches the frmWait default instance. DoEvents lets the wait form
    ''' repaint between the long start-up steps, which all run on the UI thread.
    ''' </summary>
    Private Shared Sub SetWaitMessage(ByVal msg As String)
        Try
            frmWait.WaitMessage = msg
            If frmWait.Visible = False Then frmWait.Show()
            Application.DoEvents()
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Sub CloseWaitForm()
        Try
            frmWait.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes back the GENERAL settings that EntryPoint reads at start, each only when its value
    ''' differs from the stored one.
    ''' </summary>
    Private Sub SaveSettings()
        Try
            Dim changed As Boolean = False
            ' Each call queues an update only when its value differs, and "Or changed" keeps the
            ' flag True once any setting has differed. For example, if only the selected node
            ' changed, one update is queued and changed ends True.
            changed = UpdateSetting("EXPANDEDNODES", GetExpandedNodeTags(), "Expanded nodes of the application tree") Or changed
            Dim lastSel As String = String.Empty
            ' The selected node's Tag (task name, a dash and master file ID) is what
            ' RestoreTreeState later looks up; with no selection an empty string is stored.
            If treeAP.SelectedNode IsNot Nothing Then lastSel = CStr(treeAP.SelectedNode.Tag)
            changed = UpdateSetting("LASTSELNODE", lastSel, "Last selected node of the application tree") Or changed
            ' Boolean settings are stored in their BooleanToHPYesNo text form, so the comparison
            ' with the stored value is made on that text.
            changed = UpdateSetting("CLEARGRIDINADDMODE", BooleanToHPYesNo(__SettingsClearSearchResultsWhenAddScreenIsLaunched), "Clear search results when an add screen opens") Or changed
            changed = UpdateSetting("AUTOLAUNCHRECEIPT", BooleanToHPYesNo(__SettingsAutoLaunchReceiptSummaryScreen), "Open the receipt summary automatically") Or changed
            changed = UpdateSetting("AUTOCOPYDEFACCT", BooleanToHPYesNo(__SettingsAutoCopyDefaultAccount), "Copy the default account automatically") Or changed
            changed = UpdateSetting("CRCOLUMNORDER", __SettingsCreditsGridDisplayIndexOrder, "Credits grid column order") Or changed
            changed = UpdateSetting("CBCOLUMNORDER", __SettingsBatchCreditsGridDisplayIndexOrder, "Batch credits grid column order") Or changed
            ' Enum and index settings are stored as their numeric text; an unchanged value
            ' produces the same string and queues nothing.
            changed = UpdateSetting("IPSISUPDT", CInt(__SettingsISUPDTInstaprintSettings).ToString, "Issues instaprint setting") Or changed
            changed = UpdateSetting("SAUPDTDEF", __SettingsAdjustMentReplacementDropdownIdx.ToString, "Adjustment/replacement default") Or changed
            changed = UpdateSetting("RCPTSORT", __SettingsBatchReceiptsSortingDropdownIdx.ToString, "Batch receipts sorting") Or changed
            changed = UpdateSetting("SKTRKSITE", __SettingsOnlineTrackingSiteSelection.ToString, "Stock tracking site selection") Or changed
            changed = UpdateSetting("SKTRKFYPR", __SettingsOnlineTrackingFYProcessing.ToString, "Stock tracking FY processing") Or changed
            changed = UpdateSetting("SKTRKSORT", __SettingsOnlineTrackingSorting.ToString, "Stock tracking sorting") Or changed
            changed = UpdateSetting("SKTRKPAGESIZE", __SettingsOnlineTrackingPageSize.ToString, "Stock tracking page size") Or changed
            changed = UpdateSetting("SKTRKSITES", __SettingsOnlineTrackingSitesString, "Stock tracking sites") Or changed
            changed = UpdateSetting("SAVEPRESETS", BooleanToHPYesNo(ReportPresets.DefaultWarrantPresets.GlobalSaveActivated), "Save report presets") Or changed
            ' One GENERAL setting per report preset, keyed by the preset dictionary's own key and
            ' holding whether that report retains its parameters.
            For Each kvp As KeyValuePair(Of String, ReportPresets.ReportPreset) In ReportPresets.DefaultWarrantPresets.PresetsDictionary
                changed = UpdateSetting(kvp.Key, BooleanToHPYesNo(kvp.Value.RetainPresets), "Retain the parameters of report " & kvp.Key) Or changed
            Next
            ' QSSXDSProxy.UpdateSettings sends the queued updates and is skipped when nothing
            ' differed. Any failure while saving is swallowed so closing goes on.
            If changed Then QSSXDSProxy.UpdateSettings()
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Function UpdateSetting(ByVal key As String, ByVal value As String, ByVal description As String) As Boolean
        ' Nothing and an empty stored value both count as empty, so a missing setting with an
        ' empty value queues nothing.
        If value Is Nothing Then value = String.Empty
        ' String.Empty is the default returned when the key is not stored.
        Dim stored As String = QSSXDSProxy.SettingValue("GENERAL", key, String.Empty)
        If stored Is Nothing Then stored = String.Empty
        If stored = value Then Return False
        QSSXDSProxy.AddSettingsUpdate("GENERAL", key, value, description, False)
        Return True
    End Function
#End Region

#Region "Application tree"
    ''' <summary>
    ''' Loads the menu records from the server, resolves their security and builds the tree. A
    ''' module record starts a branch; the task and report records after it are its children.
    ''' Hidden records (security flag "X" or no master file ID) are left out.
    ''' </summary>
    Friend Sub LoadApplicationTree()
        ' BeginUpdate and EndUpdate stop repaints during the rebuild; the Finally makes EndUpdate
        ' run on the early Exit Sub and on an exception as well.
        treeAP.BeginUpdate()
        Try
            treeAP.Nodes.Clear()
            Dim nodes() As LinkNode = LinkNode.RetrieveAll(EntryPoint._MySocketProxy)
            ' With no records the tree is left empty after Clear and only the status bar says so.
            If nodes Is Nothing Then
                DisplayStatus("No application tree records were found")
                Exit Sub
            End If
            SystemSecurityManager.ResolveLinkNodeSecurity(nodes)

            ' The records must arrive in display order: each task or report is attached to the
            ' most recent module record, and any that come before the first module go to the root.
            Dim currModule As LinkNode = Nothing
            For Each ln As LinkNode In nodes
                If ln Is Nothing OrElse Not LinkNode.ShouldLinkNodeBeDisplayed(ln) Then Continue For
                ' The Tag joins task name and master file ID, e.g. task "WHUPDT" with ID "12"
                ' gives "WHUPDT-12"; the saved tree state and FindNodeByTag rely on this form.
                ln.Tag = Trim(ln.ModuleOrTaskName) & "-" & Trim(ln.MasterFileID)
                ' Disabled nodes stay in the tree, greyed out; OpenLinkNode refuses to open them.
                If Not ln.Enabled Then ln.ForeColor = SystemColors.GrayText
                If ln.IsModule Then
                    treeAP.Nodes.Add(ln)
                    currModule = ln
                ElseIf currModule IsNot Nothing Then
                    currModule.Nodes.Add(ln)
                Else
                    treeAP.Nodes.Add(ln)
                End If
            Next
        Finally
            treeAP.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' The node of the tree (at any depth) whose Tag equals tag, or Nothing.
    ''' </summary>
    Public Function getNodeFromTag(ByVal tree As TreeView, ByVal tag As String) As TreeNode
        If tree Is Nothing OrElse tag Is Nothing Then Return Nothing
        Return FindNodeByTag(tree.Nodes, tag)
    End Function

    ''' <summary>
    ''' Depth-first, pre-order: a node is checked before its children, and the first match wins when
    ''' two nodes share a Tag.
    ''' </summary>
    Private Shared Function FindNodeByTag(ByVal nodes As TreeNodeCollection, ByVal tag As String) As TreeNode
        For Each tn As TreeNode In nodes
            If tn.Tag IsNot Nothing AndAlso CStr(tn.Tag) = tag Then Return tn
            Dim found As TreeNode = FindNodeByTag(tn.Nodes, tag)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Function GetExpandedNodeTags() As String
        ' Collects the Tag of every expanded node at any depth and joins them with commas, e.g.
        ' "WHUPDT-1,SKUPDT-4".
        Dim tags As New List(Of String)
        CollectExpandedTags(treeAP.Nodes, tags)
        Return String.Join(",", tags.ToArray())
    End Function

    Private Shared Sub CollectExpandedTags(ByVal nodes As TreeNodeCollection, ByVal tags As List(Of String))
        For Each tn As TreeNode In nodes
            ' The children of a collapsed node are still visited, so an expanded child under a
            ' collapsed parent is saved too.
            If tn.IsExpanded AndAlso tn.Tag IsNot Nothing Then tags.Add(CStr(tn.Tag))
            CollectExpandedTags(tn.Nodes, tags)
        Next
    End Sub

    ''' <summary>
    ''' Expands the nodes saved in EXPANDEDNODES and selects the one saved in LASTSELNODE.
    ''' </summary>
    Private Sub RestoreTreeState()
        Try
            If Not String.IsNullOrEmpty(SettingsExpandedNodes) Then
                ' Saved tags that no longer match a node are skipped without a message.
                For Each tag As String In Split(SettingsExpandedNodes, ",")
                    Dim tn As TreeNode = getNodeFromTag(treeAP, tag)
                    If tn IsNot Nothing Then tn.Expand()
                Next
            End If
            If Not String.IsNullOrEmpty(SettingsLastSelectedNode) Then
                Dim tn As TreeNode = getNodeFromTag(treeAP, SettingsLastSelectedNode)
                If tn IsNot Nothing Then treeAP.SelectedNode = tn
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub treeAP_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treeAP.AfterSelect
        ' Selecting a task shows its search control; reports and other launches wait for a
        ' double-click or Enter.
        Dim ln As LinkNode = TryCast(e.Node, LinkNode)
        ' Report nodes are excluded here even if LinkNode.IsTask accepts them.
        If ln Is Nothing OrElse Not LinkNode.IsTask(ln) OrElse LinkNode.IsReport(ln) Then Exit Sub
        ' Only search tasks open on selection; stock tracking and program options need a
        ' double-click or Enter.
        If _searchControls.ContainsKey(Trim(ln.ModuleOrTaskName)) OrElse IsSearchTask(Trim(ln.ModuleOrTaskName)) Then OpenLinkNode(ln)
    End Sub

    Private Sub treeAP_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeAP.NodeMouseDoubleClick
        Dim ln As LinkNode = TryCast(e.Node, LinkNode)
        ' Module nodes only expand or collapse; every other node is opened.
        If ln IsNot Nothing AndAlso Not ln.IsModule Then OpenLinkNode(ln)
    End Sub

    Private Sub treeAP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles treeAP.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim ln As LinkNode = TryCast(treeAP.SelectedNode, LinkNode)
            If ln IsNot Nothing AndAlso Not ln.IsModule Then OpenLinkNode(ln)
            ' Enter is marked handled on any node, modules included, so the key goes no further.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Opens what a tree node stands for: a report node its report form, a search task its search
    ''' control, the stock-tracking task the stock activity lookup, the program-options task its
    ''' maintenance screen.
    ''' </summary>
    Friend Sub OpenLinkNode(ByVal ln As LinkNode)
        ' Module nodes open nothing, and a disabled node only reports the missing access in the
        ' status bar.
        If ln Is Nothing OrElse ln.IsModule Then Exit Sub
        If Not ln.Enabled Then
            DisplayStatus("You do not have access to " & Trim(ln.Text))
            Exit Sub
        End If

        ' Reports are recognised before the task name is looked at, so a report never reaches the
        ' Select Case below.
        If LinkNode.IsReport(ln) Then
            OpenReportForm(ln)
            Exit Sub
        End If

        Dim taskName As String = Trim(ln.ModuleOrTaskName)
        Select Case taskName
            Case TASK_STOCK_TRACKING
                GlobalServerCalls.LaunchStockTracking()
            Case TASK_PROGRAM_OPTIONS
                LaunchProgramOptionsScreen(ln)
            Case Else
                If IsSearchTask(taskName) Then
                    ShowSearchControl(taskName, ln)
                Else
                    ' A task that is neither special nor a search task only gets a status message.
                    DisplayStatus(Trim(ln.Text) & " is under development")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Opens the report form of a report node, or brings an already open one forward.
    ''' </summary>
    Private Sub OpenReportForm(ByVal ln As LinkNode)
        ' The request carries the report name, a module ID of "QSTORES " followed by that name,
        ' the title-bar description and this form as caller.
        Dim req As New ReportRequest
        req.RepName = Trim(ln.ModuleOrTaskName)
        req.ModID = "QSTORES " & req.RepName
        req.RepDescription = Trim(ln.TitleBarDescription)
        req.Caller = Me

        ' At most one form per report name: an existing form that is not disposed is restored from
        ' minimized and activated instead of a second one being opened.
        For Each kvp As KeyValuePair(Of ReportRequest, VirtualReportForm) In ReportLauncher.CurrLaunchedReportsDictionary
            If kvp.Key.RepName = req.RepName AndAlso kvp.Value IsNot Nothing AndAlso Not kvp.Value.IsDisposed Then
                If kvp.Value.WindowState = FormWindowState.Minimized Then kvp.Value.WindowState = FormWindowState.Normal
                kvp.Value.Activate()
                Exit Sub
            End If
        Next

        ' ReportLauncher returns Nothing for a report it has no form for.
        Dim rf As VirtualReportForm = ReportLauncher.GetReportForm(Me, ln, req)
        If rf Is Nothing Then
            MsgBox("This report is under development", MsgBoxStyle.Critical, "Under construction")
            Exit Sub
        End If
        ' The form is registered and a FormClosed handler is attached, so its entry is removed
        ' when it closes and the same report can be opened again.
        ReportLauncher.CurrLaunchedReportsDictionary.Add(req, rf)
        AddHandler rf.FormClosed, AddressOf ReportFormClosed
        rf.ShowForm(Me)
    End Sub

    Private Sub ReportFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        Dim toRemove As ReportRequest = Nothing
        ' The entry is matched by form reference; the key is recorded and removed after the loop
        ' because a dictionary may not change while it is enumerated.
        For Each kvp As KeyValuePair(Of ReportRequest, VirtualReportForm) In ReportLauncher.CurrLaunchedReportsDictionary
            If kvp.Value Is sender Then toRemove = kvp.Key : Exit For
        Next
        If toRemove IsNot Nothing Then ReportLauncher.CurrLaunchedReportsDictionary.Remove(toRemove)
    End Sub

    ''' <summary>
    ''' The program options and odometers of the user's fiscal year.
    ''' </summary>
    Private Sub LaunchProgramOptionsScreen(ByVal ln As LinkNode)
        ' Only the first odometer record of the user's year is shown, and the screen opens in
        ' inspect mode.
        Dim recs As New MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords(TELTANORClass.UserYear)
        Dim frm As New frmStprodInfo(Me, recs.Odometers(0), DATA_FORM_MODE.INSPECT_MODE)
        ' ln is Nothing when the menu started the screen and the tree holds no program-options
        ' node.
        If ln IsNot Nothing Then frm.CurrCallingNode = ln
        frm.ShowForm(Me, DATA_FORM_MODE.INSPECT_MODE)
    End Sub
#End Region

#Region "Search workspace"
    ''' <summary>
    ''' True for the 18 task names that CreateSearchControl can build; the comparison here is
    ''' case-sensitive, unlike the _searchControls lookup.
    ''' </summary>
    Private Shared Function IsSearchTask(ByVal taskName As String) As Boolean
        Select Case taskName
            Case TASK_WAREHOUSES, TASK_WH_LOCATORS, TASK_WH_SITES, TASK_SITES, TASK_STOCK_CLASSES, TASK_STOCK_ITEMS,
                 TASK_STOCK_SITES, TASK_WH_PARMS, TASK_FY_CONTROL, TASK_ISSUES, TASK_ORDERS, TASK_RECEIPTS, TASK_CREDITS,
                 TASK_ADJUSTMENTS, TASK_TRANSFERS, TASK_BACK_ISSUES, TASK_ISSUE_APPROVALS, TASK_PICK_LISTS
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Returns Nothing for any other name, which GetSearchControl passes on without caching
    ''' anything.
    ''' </summary>
    Private Shared Function CreateSearchControl(ByVal taskName As String) As Control
        Select Case taskName
            Case TASK_WAREHOUSES : Return New ucWarehouseSearch()
            Case TASK_WH_LOCATORS : Return New ucWHouseLocatorSearch()
            Case TASK_WH_SITES : Return New ucWHouseSiteSearch()
            Case TASK_SITES : Return New ucSiteSearch()
            Case TASK_STOCK_CLASSES : Return New ucStockClassSearch()
            Case TASK_STOCK_ITEMS : Return New ucStockItemSearch()
            Case TASK_STOCK_SITES : Return New ucStockSiteSearch()
            Case TASK_WH_PARMS : Return New ucStoresSystemSearch()
            Case TASK_FY_CONTROL : Return New ucFYControlSearch()
            Case TASK_ISSUES : Return New ucIssuesSearch()
            Case TASK_ORDERS : Return New ucOrdersSearch()
            Case TASK_RECEIPTS : Return New ucReceiptsSearch()
            Case TASK_CREDITS : Return New ucCreditsSearch()
            Case TASK_ADJUSTMENTS : Return New ucAdjustmentsSearch()
            Case TASK_TRANSFERS : Return New ucTransfersSearch()
            Case TASK_BACK_ISSUES : Return New ucBackIssueSearch()
            Case TASK_ISSUE_APPROVALS : Return New ucIssueApprovalSearch()
            Case TASK_PICK_LISTS : Return New ucPLSearch()
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' The search control of a task, created and placed (hidden) in the workspace on first use.
    ''' </summary>
    Private Function GetSearchControl(ByVal taskName As String) As Control
        Dim ctrl As Control = Nothing
        ' Later calls return the cached control, so each task's search state survives switching to
        ' other tasks.
        If _searchControls.TryGetValue(taskName, ctrl) Then Return ctrl

        ' A search control's constructor marks the panel expanded on the main toolbar; the visible
        ' control keeps its own state.
        Dim image As Image = tsbExpandCollapse.Image
        ctrl = CreateSearchControl(taskName)
        If ctrl Is Nothing Then Return Nothing
        ' Added hidden and docked to fill the workspace; ShowSearchControl makes it visible.
        ctrl.Visible = False
        ctrl.Dock = DockStyle.Fill
        pnlSearchWorkspace.Controls.Add(ctrl)
        _searchControls.Add(taskName, ctrl)
        ' Puts back the image captured before construction, undoing the constructor's change to
        ' the main toolbar.
        SetExpandCollapseImage(image)
        Return ctrl
    End Function

    ''' <summary>
    ''' Shows the search control of a task in the workspace and hides the others.
    ''' </summary>
    Private Sub ShowSearchControl(ByVal taskName As String, ByVal ln As LinkNode)
        Dim ctrl As Control = GetSearchControl(taskName)
        If ctrl Is Nothing Then Exit Sub

        ' The outgoing control's current expand/collapse image is remembered, so the button shows
        ' that control's state again when its task is reopened.
        If _currVisibleSearchControl IsNot Nothing AndAlso _currVisibleSearchControl IsNot ctrl Then
            _expandCollapseImages(_currVisibleSearchControl) = tsbExpandCollapse.Image
            _currVisibleSearchControl.Visible = False
        End If

        ' CallingNode is set by reflection and only where the control has a writable property of
        ' that name.
        SetMemberValue(ctrl, "CallingNode", ln)
        _currNode = ln
        _currVisibleSearchControl = ctrl
        lblWorkspaceHint.Visible = False

        Dim image As Image = Nothing
        ' The image comes from the one saved when this control was last hidden, else its own
        ' LastExpandCollapseImage, else the up image (panel expanded).
        If Not _expandCollapseImages.TryGetValue(ctrl, image) Then image = TryCast(GetMemberValue(ctrl, "LastExpandCollapseImage"), Image)
        If image Is Nothing Then image = _upImage
        SetExpandCollapseImage(image)

        ctrl.Visible = True
        ctrl.BringToFront()
        ' The title uses the node's title-bar description, or its text when that is blank.
        Me.Text = "Stores - " & If(String.IsNullOrEmpty(Trim(ln.TitleBarDescription)), Trim(ln.Text), Trim(ln.TitleBarDescription))
        ' The toolbar is recomputed only after _currNode and _currVisibleSearchControl are
        ' switched, because both feed UpdateToolbar.
        UpdateToolbar()
        ResizeVisibleSearchControl()

        ' StartUpControl, where the control exposes it, gets the focus; a focus failure is
        ' ignored.
        Dim startUp As Control = TryCast(GetMemberValue(ctrl, "StartUpControl"), Control)
        Try
            If startUp IsNot Nothing Then startUp.Focus()
        Catch ex As Exception
        End Try
        DisplayStatus(Trim(ln.Text))
    End Sub

    Private Sub SetExpandCollapseImage(ByVal image As Image)
        tsbExpandCollapse.Image = image
        tsmExpandCollapse.Image = image
        ' Only the exact _downImage instance means collapsed; any other image, the blank
        ' placeholder included, is treated as expanded.
        If image Is _downImage Then
            tsmExpandCollapse.Text = "Expand search panel"
            tsbExpandCollapse.ToolTipText = "Expand search panel [Alt + S]"
        Else
            tsmExpandCollapse.Text = "Collapse search panel"
            tsbExpandCollapse.ToolTipText = "Collapse search panel [Alt + S]"
        End If
    End Sub

    ''' <summary>
    ''' Enables each toolbar button and menu item only when the visible control offers its action,
    ''' and the changing ones only when the task is writable. Inspect and Change stay off where the
    ''' control's ShowSelectedRecord opens nothing (orders, issues, back issues, adjustments,
    ''' transfers), First ... Last where its ShowFirst ... ShowLast are empty (orders, issues,
    ''' credits). Add and Change on stock items follow the stock-item rights, as on their screen.
    ''' </summary>
    Private Sub UpdateToolbar()
        Dim ctrl As Object = _currVisibleSearchControl
        ' With no node, writable is False, which disables every changing action.
        Dim writable As Boolean = (_currNode IsNot Nothing AndAlso _currNode.Writable)
        ' Worked case: for the orders control both opensRecord and browses are False, so Inspect,
        ' Change and First to Last stay off whatever methods it has.
        Dim opensRecord As Boolean = HasMethod(ctrl, "ShowSelectedRecord") AndAlso Not (TypeOf ctrl Is ucOrdersSearch OrElse TypeOf ctrl Is ucIssuesSearch OrElse
            TypeOf ctrl Is ucBackIssueSearch OrElse TypeOf ctrl Is ucAdjustmentsSearch OrElse TypeOf ctrl Is ucTransfersSearch)
        Dim browses As Boolean = Not (TypeOf ctrl Is ucOrdersSearch OrElse TypeOf ctrl Is ucIssuesSearch OrElse TypeOf ctrl Is ucCreditsSearch)
        Dim stockItems As Boolean = TypeOf ctrl Is ucStockItemSearch

        SetAction(tsbSearch, tsmSearch, HasMethod(ctrl, "PerformSearch"))
        ' Add needs write access, a LaunchAddScreen method, a control other than issue approvals
        ' or back issues, and on stock items the stock-item AllowAdd right.
        SetAction(tsbAdd, tsmAdd, writable AndAlso HasMethod(ctrl, "LaunchAddScreen") AndAlso Not TypeOf ctrl Is ucIssueApprovalSearch AndAlso Not TypeOf ctrl Is ucBackIssueSearch AndAlso
            (Not stockItems OrElse UserSecurityManager.USERSEC_SKUPDT.AllowAdd))
        SetAction(tsbAddBatch, tsmAddBatch, writable AndAlso HasMethod(ctrl, "LaunchBatchAddScreen"))
        SetAction(tsbCopy, tsmCopy, writable AndAlso HasMethod(ctrl, "LaunchCopyScreen"))
        SetAction(tsbExtend, tsmExtend, writable AndAlso HasMethod(ctrl, "LaunchExtendScreen"))
        SetAction(tsbModifyHeader, tsmModifyHeader, writable AndAlso HasMethod(ctrl, "LaunchModifyOrderHeaderScreen"))
        SetAction(tsbInspect, tsmInspect, opensRecord)
        SetAction(tsbChange, tsmChange, writable AndAlso opensRecord AndAlso Not TypeOf ctrl Is ucIssueApprovalSearch AndAlso
            (Not stockItems OrElse UserSecurityManager.USERSEC_SKUPDT.AllowChangeOrDelete))
        ' Delete is offered when the control has either delete method; SearchAction_Click tries
        ' them in the same order.
        SetAction(tsbDelete, tsmDelete, writable AndAlso (HasMethod(ctrl, "DeleteCurrentIssueRecord") OrElse HasMethod(ctrl, "LaunchDeleteScreen")))
        SetAction(tsbSave, tsmSave, writable AndAlso HasMethod(ctrl, "SaveData"))
        SetAction(tsbFirst, tsmFirst, browses AndAlso HasMethod(ctrl, "ShowFirst"))
        SetAction(tsbPrevious, tsmPrevious, browses AndAlso HasMethod(ctrl, "ShowPrevious"))
        SetAction(tsbNext, tsmNext, browses AndAlso HasMethod(ctrl, "ShowNext"))
        SetAction(tsbLast, tsmLast, browses AndAlso HasMethod(ctrl, "ShowLast"))
        SetAction(tsbOutputGrid, tsmOutputGrid, HasMethod(ctrl, "OutputGrid"))
        SetAction(tsbClear, tsmClear, HasMethod(ctrl, "ClearAll"))
        SetAction(tsbExpandCollapse, tsmExpandCollapse, HasMethod(ctrl, "ExpandCollapseSearchPanel"))
    End Sub

    ''' <summary>
    ''' Each button and its menu item are always set to the same state here.
    ''' </summary>
    Private Shared Sub SetAction(ByVal button As ToolStripItem, ByVal menuItem As ToolStripItem, ByVal enabled As Boolean)
        button.Enabled = enabled
        menuItem.Enabled = enabled
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeVisibleSearchControl()
    End Sub

    Private Sub ResizeVisibleSearchControl()
        If _currVisibleSearchControl Is Nothing Then Exit Sub
        Try
            ' This form is passed as sender; any failure in the control's resize is ignored, so a
            ' resize of the window does not throw.
            CallMethod(_currVisibleSearchControl, "ResizeSearchResultsPanel", Me, EventArgs.Empty)
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Toolbar and menu actions"
    ''' <summary>
    ''' One handler for the toolbar buttons and the Search menu: the clicked item's name picks the
    ''' action on the visible search control.
    ''' </summary>
    Private Sub SearchAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        tsbSearch.Click, tsmSearch.Click, tsbAdd.Click, tsmAdd.Click, tsbAddBatch.Click, tsmAddBatch.Click,
        tsbCopy.Click, tsmCopy.Click, tsbExtend.Click, tsmExtend.Click, tsbModifyHeader.Click, tsmModifyHeader.Click,
        tsbInspect.Click, tsmInspect.Click, tsbChange.Click, tsmChange.Click, tsbDelete.Click, tsmDelete.Click,
        tsbSave.Click, tsmSave.Click, tsbFirst.Click, tsmFirst.Click, tsbPrevious.Click, tsmPrevious.Click,
        tsbNext.Click, tsmNext.Click, tsbLast.Click, tsmLast.Click, tsbOutputGrid.Click, tsmOutputGrid.Click,
        tsbClear.Click, tsmClear.Click, tsbExpandCollapse.Click, tsmExpandCollapse.Click

        ' The name after the three-letter prefix picks the action, so "tsbSearch" and "tsmSearch"
        ' both give "Search"; a new item must follow this naming to be dispatched.
        Dim ctrl As Object = _currVisibleSearchControl
        ' Nothing happens with no visible control or when the clicked item is disabled.
        If ctrl Is Nothing OrElse Not CType(sender, ToolStripItem).Enabled Then Exit Sub
        Dim action As String = CType(sender, ToolStripItem).Name.Substring(3)

        Try
            Select Case action
                Case "Search"
                    CallMethod(ctrl, "PerformSearch")
                Case "Add"
                    CallMethod(ctrl, "LaunchAddScreen")
                Case "AddBatch"
                    CallMethod(ctrl, "LaunchBatchAddScreen")
                Case "Copy"
                    CallMethod(ctrl, "LaunchCopyScreen")
                Case "Extend"
                    ' Extend, ModifyHeader, Delete and Save take sender and event arguments, so
                    ' this form and EventArgs.Empty are passed; CallMethod finds a method only
                    ' when the argument count matches.
                    CallMethod(ctrl, "LaunchExtendScreen", Me, EventArgs.Empty)
                Case "ModifyHeader"
                    CallMethod(ctrl, "LaunchModifyOrderHeaderScreen", Me, EventArgs.Empty)
                Case "Inspect"
                    ShowSelectedRecord(ctrl, DATA_FORM_MODE.INSPECT_MODE)
                Case "Change"
                    ShowSelectedRecord(ctrl, DATA_FORM_MODE.EDIT_MODE)
                Case "Delete"
                    ' CallMethod returns False when the control has no two-argument
                    ' DeleteCurrentIssueRecord, and only then is LaunchDeleteScreen tried.
                    If Not CallMethod(ctrl, "DeleteCurrentIssueRecord", Me, EventArgs.Empty) Then CallMethod(ctrl, "LaunchDeleteScreen", Me, EventArgs.Empty)
                Case "Save"
                    CallMethod(ctrl, "SaveData", Me, EventArgs.Empty)
                Case "First"
                    ' The browse actions always open records in inspect mode.
                    CallMethod(ctrl, "ShowFirst", DATA_FORM_MODE.INSPECT_MODE)
                Case "Previous"
                    CallMethod(ctrl, "ShowPrevious", DATA_FORM_MODE.INSPECT_MODE)
                Case "Next"
                    CallMethod(ctrl, "ShowNext", DATA_FORM_MODE.INSPECT_MODE)
                Case "Last"
                    CallMethod(ctrl, "ShowLast", DATA_FORM_MODE.INSPECT_MODE)
                Case "OutputGrid"
                    CallMethod(ctrl, "OutputGrid")
                Case "Clear"
                    CallMethod(ctrl, "ClearAll")
                Case "ExpandCollapse"
                    CallMethod(ctrl, "ExpandCollapseSearchPanel")
            End Select
        Finally
            ' A search that failed inside the control must not leave the window closed.
            If _inSearchMode Then ExitSearchMode()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the record selected in the search grid. Issues and orders take a second argument
    ''' (show only if the summary form is visible), credits take the sender and event arguments.
    ''' </summary>
    Private Sub ShowSelectedRecord(ByVal ctrl As Object, ByVal mode As DATA_FORM_MODE)
        ' The three signatures are tried by argument count, one, then two, then four; the first
        ' one the control has is called and ends the attempts.
        If CallMethod(ctrl, "ShowSelectedRecord", mode) Then Exit Sub
        If CallMethod(ctrl, "ShowSelectedRecord", mode, False) Then Exit Sub
        ' If the control has none of the three, nothing happens.
        CallMethod(ctrl, "ShowSelectedRecord", Me, EventArgs.Empty, mode, False)
    End Sub

    Private Sub tsmExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmExit.Click
        Me.Close()
    End Sub

    Private Sub TrackStock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbTrackStock.Click, tsmStockTracking.Click
        ' Runs the same launch as the stock-tracking tree node.
        GlobalServerCalls.LaunchStockTracking()
    End Sub

    Private Sub tsmProgramOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmProgramOptions.Click
        ' Finds the program-options node's Tag first and then the node by that Tag; if the tree
        ' has no such node, tn is Nothing and the screen still opens without a calling node.
        Dim tn As LinkNode = TryCast(getNodeFromTag(treeAP, FindTagOfTask(treeAP.Nodes, TASK_PROGRAM_OPTIONS)), LinkNode)
        If tn IsNot Nothing AndAlso Not tn.Enabled Then
            DisplayStatus("You do not have access to " & Trim(tn.Text))
            Exit Sub
        End If
        LaunchProgramOptionsScreen(tn)
    End Sub

    ''' <summary>
    ''' Depth-first, first match wins; returns Nothing when no node has that task name.
    ''' </summary>
    Private Shared Function FindTagOfTask(ByVal nodes As TreeNodeCollection, ByVal taskName As String) As String
        For Each tn As TreeNode In nodes
            Dim ln As LinkNode = TryCast(tn, LinkNode)
            If ln IsNot Nothing AndAlso Trim(ln.ModuleOrTaskName) = taskName Then Return CStr(ln.Tag)
            Dim found As String = FindTagOfTask(tn.Nodes, taskName)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Private Sub tsmFinanceReports_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmFinanceReports.Click
        Try
            ' A failure to start the finance reports is shown in the status bar instead of being
            ' thrown.
            LaunchReport()
        Catch ex As Exception
            DisplayStatus("Could not start the finance reports menu: " & ex.Message)
        End Try
    End Sub

    Private Sub tsmAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmAbout.Click
        EntryPoint.ShowAbout()
    End Sub
#End Region

#Region "Favorites"
    Private Sub RefreshFavoritesMenu()
        ' Everything below the tssFavorites separator is the generated favorites list; it is
        ' removed and rebuilt on each refresh, while items above and including the separator stay.
        Dim idx As Integer = tsmFavorites.DropDownItems.IndexOf(tssFavorites)
        While tsmFavorites.DropDownItems.Count > idx + 1
            tsmFavorites.DropDownItems.RemoveAt(idx + 1)
        End While
        Dim favorites As LinkedList(Of LinkNode) = FavoritesManager.GlobalFavoritesManager.FavoritesLinkList
        ' The separator is shown only when at least one favorite exists.
        tssFavorites.Visible = favorites.Count > 0
        For Each ln As LinkNode In favorites
            Dim item As New ToolStripMenuItem(Trim(ln.Text))
            ' The menu item keeps the LinkNode itself in its Tag, and FavoriteItem_Click opens
            ' that node.
            item.Tag = ln
            AddHandler item.Click, AddressOf FavoriteItem_Click
            tsmFavorites.DropDownItems.Add(item)
        Next
    End Sub

    Private Sub FavoriteItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ln As LinkNode = TryCast(CType(sender, ToolStripItem).Tag, LinkNode)
        If ln Is Nothing Then Exit Sub
        ' Selecting the node may already open a search task through AfterSelect; the following
        ' OpenLinkNode then shows the same control again, and opens the reports and other tasks
        ' that selection alone does not.
        treeAP.SelectedNode = ln
        OpenLinkNode(ln)
    End Sub

    Private Sub FavoritesAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        tsmAddToFavorites.Click, tsmRemoveFromFavorites.Click, tsmMoveFavoriteTop.Click, tsmMoveFavoriteUp.Click,
        tsmMoveFavoriteDown.Click, tsmMoveFavoriteBottom.Click, tsmClearFavorites.Click

        Dim fm As FavoritesManager = FavoritesManager.GlobalFavoritesManager
        Dim ln As LinkNode = TryCast(treeAP.SelectedNode, LinkNode)
        ' Clear needs no selection; every other action needs a task or report node selected in the
        ' tree.
        If sender Is tsmClearFavorites Then
            fm.ClearAll()
        ElseIf ln Is Nothing OrElse ln.IsModule Then
            DisplayStatus("Select a task or report in the tree first")
            Exit Sub
        ElseIf sender Is tsmAddToFavorites Then
            fm.AddLinkNode(ln)
        ElseIf sender Is tsmRemoveFromFavorites Then
            fm.RemoveLinkNode(ln)
        ElseIf sender Is tsmMoveFavoriteTop Then
            fm.MoveLinkNodeToTop(ln)
        ElseIf sender Is tsmMoveFavoriteUp Then
            fm.MoveLinkNodeUp(ln)
        ElseIf sender Is tsmMoveFavoriteDown Then
            fm.MoveLinkNodeDown(ln)
        ElseIf sender Is tsmMoveFavoriteBottom Then
            fm.MoveLinkNodeToBottom(ln)
        End If
        ' Marked changed after any action, even one that left the list as it was; the list is
        ' saved at close.
        _favoritesChanged = True
        RefreshFavoritesMenu()
    End Sub
#End Region

#Region "Late-bound calls on the search controls"
    ''' <summary>
    ''' Matches public instance methods by name, ignoring case; an argCount of -1 accepts any
    ''' parameter count. With several overloads, the first in GetMethods order that fits is
    ''' returned.
    ''' </summary>
    Private Shared Function FindMethod(ByVal target As Object, ByVal name As String, ByVal argCount As Integer) As MethodInfo
        If target Is Nothing Then Return Nothing
        For Each mi As MethodInfo In target.GetType().GetMethods(BindingFlags.Public Or BindingFlags.Instance)
            If String.Equals(mi.Name, name, StringComparison.OrdinalIgnoreCase) AndAlso (argCount < 0 OrElse mi.GetParameters().Length = argCount) Then Return mi
        Next
        Return Nothing
    End Function

    Private Shared Function HasMethod(ByVal target As Object, ByVal name As String) As Boolean
        ' Ignores the parameter count, so it only tells that a method of that name exists.
        Return FindMethod(target, name, -1) IsNot Nothing
    End Function

    ''' <summary>
    ''' Calls the public method of that name and argument count; False when there is none. A
    ''' form-mode argument is passed in the enum type the method declares.
    ''' </summary>
    Private Shared Function CallMethod(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Boolean
        ' Needs a method with exactly as many parameters as arguments were given.
        Dim mi As MethodInfo = FindMethod(target, name, args.Length)
        If mi Is Nothing Then Return False
        Dim parms() As ParameterInfo = mi.GetParameters()
        Dim callArgs(args.Length - 1) As Object
        For i As Integer = 0 To args.Length - 1
            callArgs(i) = args(i)
            ' A form-mode value of one enum type is converted through its integer value when the
            ' method declares a different enum, e.g. DATA_FORM_MODE.INSPECT_MODE becomes the
            ' member with the same number in the declared enum.
            If parms(i).ParameterType.IsEnum AndAlso args(i) IsNot Nothing AndAlso args(i).GetType() IsNot parms(i).ParameterType Then
                callArgs(i) = [Enum].ToObject(parms(i).ParameterType, Convert.ToInt32(args(i)))
            End If
        Next
        Try
            ' Reflection wraps an exception thrown inside the method; the inner exception is
            ' rethrown with its original stack trace, so callers see the control's own error.
            mi.Invoke(target, callArgs)
        Catch ex As TargetInvocationException
            System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
        ' True means the method was found and returned normally.
        Return True
    End Function

    Private Shared Function GetMemberValue(ByVal target As Object, ByVal name As String) As Object
        Try
            ' Property names are matched ignoring case; a missing, write-only or throwing property
            ' all yield Nothing.
            Dim pi As PropertyInfo = target.GetType().GetProperty(name, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            If pi Is Nothing OrElse Not pi.CanRead Then Return Nothing
            Return pi.GetValue(target, Nothing)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Shared Sub SetMemberValue(ByVal target As Object, ByVal name As String, ByVal value As Object)
        Try
            Dim pi As PropertyInfo = target.GetType().GetProperty(name, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
            ' A missing or read-only property is skipped silently, and any error while setting it
            ' is swallowed.
            If pi Is Nothing OrElse Not pi.CanWrite Then Exit Sub
            pi.SetValue(target, value, Nothing)
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class

' Shows cached HTML tracking pages in an embedded WebBrowser and lets the user move through a page
' history and follow tracking links. LoadHTML, ViewPage and the ViewFirst/Previous/Next/Last
' handlers each set CurrHTMLPage and CurrStockItem from a page, then write the page's Html into
' wbBrowser1. The HTMLHistory in _myHistory owns the page stack and raises events that rebuild the
' history entries in the Views menu. Clicks on the toolbar buttons (tsb) and menu items (tsm) are
' routed by name through one dispatcher, and enabling a button also enables its twin menu item.
' Link clicks in the page are caught in Navigating, which turns them into new tracking requests or
' built-in actions.
Option Explicit On
Option Strict On

Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports MasterfileBroker

Public Class frmBrowser

    ''' <summary>
    ''' PerformStartupChores must run after InitializeComponent, because it reads the
    ''' designer-created status strip, toolbar and menu controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        PerformStartupChores()
    End Sub

#Region "Form events"
    ''' <summary>
    ''' Saves the form's layout on close; any failure is swallowed so the form can always close.
    ''' </summary>
    Private Sub frmBrowser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            SaveCustomSettings.SaveFormSettings(Me, "")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Restores the saved layout, passing 1100 and 800 along with the form; errors are ignored so a
    ''' missing or bad setting never stops the form from loading.
    ''' </summary>
    Private Sub frmBrowser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            SaveCustomSettings.LoadFormSettings(Me, 1100, 800, "")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Closes the shared wait form, if it is open, once this form first appears on screen.
    ''' </summary>
    Private Sub frmBrowser_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            If frmWait.Visible Then frmWait.Close()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Properties"
#Region "History object"
    ''' <summary>
    ''' Holds the page history, built over the shared GlobalHTMLCache. Because it is WithEvents,
    ''' assigning a new history through MyHistory moves the HistoryChanged, HistoryCleared and
    ''' PageAddedToHistory handlers to the new object.
    ''' </summary>
    Private WithEvents _myHistory As New HTMLHistory(GlobalHTMLCache)
    Public Property MyHistory As HTMLHistory
        Get
            Return _myHistory
        End Get
        Set(value As HTMLHistory)
            _myHistory = value
        End Set
    End Property
#End Region
#Region "History menu items"
    ''' <summary>
    ''' Maps each page GUID to the history menu item made for it. This stops one page from getting
    ''' two entries and lets ClearAllHistoryMenuItems find every item it must unhook and remove.
    ''' </summary>
    Private _currHistoryMenuItemsDictionary As New Dictionary(Of Guid, ToolStripMenuItem)
    Public Property CurrHistoryMenuItemsDictionary As Dictionary(Of Guid, ToolStripMenuItem)
        Get
            Return _currHistoryMenuItemsDictionary
        End Get
        Set(ByVal value As Dictionary(Of Guid, ToolStripMenuItem))
            _currHistoryMenuItemsDictionary = value
        End Set
    End Property
#End Region
#Region "Current page"
    ''' <summary>
    ''' The page now shown in wbBrowser1; the history calls use it as their reference point.
    ''' </summary>
    Private _currHTMLPage As HTMLPage = Nothing
    Public Property CurrHTMLPage As HTMLPage
        Get
            Return _currHTMLPage
        End Get
        Set(ByVal value As HTMLPage)
            _currHTMLPage = value
        End Set
    End Property
#End Region
#Region "Current stock item"
    ''' <summary>
    ''' The stock record taken from the shown page's Tag. It is Nothing when the page has no stock
    ''' record, and that keeps Inspect stock disabled.
    ''' </summary>
    Private _currStockItem As STOCKRecord = Nothing
    Public Property CurrStockItem() As STOCKRecord
        Get
            Return _currStockItem
        End Get
        Set(ByVal value As STOCKRecord)
            _currStockItem = value
        End Set
    End Property
#End Region

#Region "Font properties"
    ''' <summary>
    ''' Seven CSS font-size values, smallest first, each already ending in ";" so it can be used
    ''' directly as a style declaration. CurrFontIdx indexes this array.
    ''' </summary>
    Private Shared _fontStyles As String() = Split("xx-small;|x-small;|small;|medium;|large;|x-large;|xx-large;", "|")
    Public Shared Property FontStyles As String()
        Get
            Return _fontStyles
        End Get
        Set(ByVal value As String())
            _fontStyles = value
        End Set
    End Property

    ''' <summary>
    ''' Valid range is 0 to FontStyles.Length - 1 (0 to 6). IncreaseFont and DecreaseFont keep it
    ''' inside that range.
    ''' </summary>
    Private _currFontIdx As Integer = 0
    Public Property CurrFontIdx() As Integer
        Get
            Return _currFontIdx
        End Get
        Set(ByVal value As Integer)
            _currFontIdx = value
        End Set
    End Property
    Public ReadOnly Property FontStyleString() As String
        Get
            ' For example, index 0 gives "font-size: xx-small;" and index 6 gives "font-size:
            ' xx-large;".
            Return "font-size: " & FontStyles(CurrFontIdx)
        End Get
    End Property
#End Region
#End Region

#Region "Status strip manager"
    Private _SSManager As TELTANORStatusStripManager
    Public Property SSManager() As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
        Set(ByVal value As TELTANORStatusStripManager)
            _SSManager = value
        End Set
    End Property
    ''' <summary>
    ''' Status updates are best-effort: if the manager is not set up, the message is dropped
    ''' quietly.
    ''' </summary>
    Public Sub DisplayStatus(ByVal msg As String)
        Try
            SSManager.setStatusMessage(msg)
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Global document object"
    Private WithEvents _currDoc As HtmlDocument = Nothing
    Public Property CurrDoc As HtmlDocument
        Get
            Return _currDoc
        End Get
        Set(ByVal value As HtmlDocument)
            _currDoc = value
        End Set
    End Property
#End Region

#Region "Support functions"
    ''' <summary>
    ''' Call this function to load HTML content into the browser object
    ''' </summary>
    ''' <param name="html"></param>
    Public Sub LoadHTML(ByVal html As String)
        ' With no stock record, the page's Tag ends up Nothing, so CurrStockItem is cleared and
        ' Inspect stock stays disabled.
        LoadHTML(Nothing, html)
    End Sub

    ''' <summary>
    ''' Call this function to load HTML content into the browser object, using the stock item in the 1st argument
    ''' </summary>
    ''' <param name="stockItem"></param>
    ''' <param name="html"></param>
    Public Sub LoadHTML(ByVal stockItem As STOCKRecord, ByVal html As String)
        ' Wraps raw HTML in a new HTMLPage so that all the overloads meet in LoadHTML(page).
        Dim page As HTMLPage = New HTMLPage()
        page.Html = html
        LoadHTML(stockItem, page)
    End Sub
    Public Sub LoadHTML(ByVal stockItem As STOCKRecord, ByVal page As HTMLPage)
        If page Is Nothing Then Exit Sub
        ' The stock record travels on the page's Tag, so every later view of this page can recover
        ' it with TryCast.
        page.Tag = stockItem
        LoadHTML(page)
    End Sub
    ''' <summary>
    ''' Last stop for all LoadHTML overloads. It pushes the page onto the history, shows and raises
    ''' the window, and renders the page's Html.
    ''' </summary>
    Public Sub LoadHTML(ByVal page As HTMLPage)
        'Update window attributes
        CurrStockItem = TryCast(page.Tag, STOCKRecord)
        ' The history decides which page to display and returns it; the browser renders that
        ' returned page, not necessarily the argument.
        CurrHTMLPage = MyHistory.AddToStack(page)
        Try
            ' If Show fails, the form is hidden and shown again once; a second failure is ignored
            ' so rendering still goes ahead.
            Me.Show()
        Catch ex As Exception
            Try
                Me.Visible = False
                Me.Show()
            Catch ex1 As Exception
            End Try
        End Try
        With wbBrowser1
            ' Any navigation still running is stopped first so it cannot finish over the new
            ' document.
            If .IsBusy Then
                Try
                    .Stop()
                Catch ex As Exception
                End Try
            End If
            .DocumentText = CurrHTMLPage.Html
        End With
        Try
            If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
            ' The grid button follows the template's GridFlag. A failure anywhere in this block is
            ' swallowed, and the title and page label below are still updated.
            EnableDisableGridOutput(CurrHTMLPage.Template.GridFlag)
            Me.BringToFront()
        Catch ex As Exception

        End Try
        Try
            Me.Text = "Online Tracking"
            UpdatePageDisplayInfoLabel()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdatePageDisplayInfoLabel()
        Try
            ' DisplayIndex is zero-based, so the label is one-based: index 2 in a history of 5
            ' pages shows "3 of 5". If the history cannot be read, the label is blanked.
            tslDisplayIndexInfo.Text = CStr(MyHistory.DisplayIndex + 1) & " of " & CStr(MyHistory.PageCount)
        Catch ex As Exception
            tslDisplayIndexInfo.Text = String.Empty
        End Try
    End Sub
    ''' <summary>
    ''' Support function used to inspect a stock item
    ''' </summary>
    Private Sub InspectStockItem(sender As Object, e As System.EventArgs)
        Try
            Dim stock As STOCKRecord = CurrStockItem
            If stock IsNot Nothing Then
                'Open an existing form to display this item
                Dim candidateForm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(stock, TELTANOREnumerations.DATA_FORM_MODE.LOOKUP_MODE)

                'Open an item in the appropriate maintenance screen
                If candidateForm IsNot Nothing Then
                    ' A reused screen is restored if minimized, forced to lookup-only, given the
                    ' record and redrawn before it takes focus.
                    If candidateForm.WindowState = FormWindowState.Minimized Then
                        candidateForm.WindowState = FormWindowState.Normal
                    End If
                    candidateForm.LookUpOnly = True
                    candidateForm.CurrMasterfileRecord = stock
                    candidateForm.DisplayData()
                    candidateForm.Focus()
                Else
                    Dim frm As frmStockItemInfo = New frmStockItemInfo(Me.FindForm, stock, TELTANOREnumerations.DATA_FORM_MODE.LOOKUP_MODE, True)
                    frm.ShowForm(Me.FindForm)
                End If
            Else
                MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "History methods"

    ''' <summary>
    ''' Rebuilds the Views menu's history entries from scratch: it removes all of them first, then
    ''' adds one per page found in the global cache.
    ''' </summary>
    Private Sub RefreshHistoryButtons()
        ClearAllHistoryMenuItems()
        ' With no pages, the history separator stays hidden, because ClearAllHistoryMenuItems has
        ' just hidden it.
        If MyHistory.PageCount <= 0 Then
            Return
        End If

        tssHistory.Visible = True
        Dim hist() As Guid = MyHistory.PageStack.ToArray
        If hist Is Nothing Then
            ClearAllHistoryMenuItems()
            Return
        End If
        'Fix order
        Array.Reverse(hist)
        For Each g As Guid In hist
            ' GUIDs whose page is no longer in GlobalHTMLCache get no menu item.
            Dim page As HTMLPage = GlobalHTMLCache.GetItemFromGUId(g)
            If page IsNot Nothing Then
                Dim displayStr As String = page.Key
                Dim stock As STOCKRecord = TryCast(page.Tag, STOCKRecord)
                ' A page with a stock record is labelled by the trimmed stock description;
                ' otherwise by the page Key.
                If stock IsNot Nothing Then
                    displayStr = Trim(stock.DisplayDesc)
                End If
                ' A GUID listed twice in the stack produces only one menu item.
                If Not CurrHistoryMenuItemsDictionary.ContainsKey(g) Then
                    Dim itm As New ToolStripMenuItem(displayStr, Nothing, AddressOf HandleHistoryItemsClick)
                    mnuViews.DropDownItems.Add(itm)
                    CurrHistoryMenuItemsDictionary.Add(g, itm)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Hides the history separator, then unhooks and removes every tracked history item from
    ''' mnuViews and empties the dictionary. Each item is handled in its own Try so one failure does
    ''' not stop the others.
    ''' </summary>
    Private Sub ClearAllHistoryMenuItems()
        Try
            tssHistory.Visible = False
            If CurrHistoryMenuItemsDictionary.Count <= 0 Then
                Return
            End If
            For Each kvp As KeyValuePair(Of Guid, ToolStripMenuItem) In CurrHistoryMenuItemsDictionary
                Try
                    Dim tsMenu As ToolStripMenuItem = kvp.Value
                    If tsMenu IsNot Nothing Then
                        Try
                            RemoveHandler tsMenu.Click, AddressOf HandleHistoryItemsClick
                        Catch ex As Exception

                        End Try
                        mnuViews.DropDownItems.Remove(kvp.Value)
                    End If
                Catch ex As Exception

                End Try
            Next
            ' Cleared only after the loop, because a dictionary cannot be changed while For Each
            ' is walking it.
            CurrHistoryMenuItemsDictionary.Clear()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Support functions"
    ''' <summary>
    ''' Any change to the history rebuilds the menu entries.
    ''' </summary>
    Private Sub _myHistory_HistoryChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _myHistory.HistoryChanged
        RefreshHistoryButtons()
    End Sub
    Private Sub _myHistory_HistoryCleared(ByVal sender As Object, ByVal e As System.EventArgs) Handles _myHistory.HistoryCleared
        ClearAllHistoryMenuItems()
    End Sub
    Private Sub _myHistory_PageAddedToHistory(ByVal sender As Object, ByVal page As HTMLPage) Handles _myHistory.PageAddedToHistory
        RefreshHistoryButtons()
    End Sub

    ''' <summary>
    ''' Removes the shown page from the history and displays the one the history returns. The form
    ''' closes instead when at most one page is left or no page comes back.
    ''' </summary>
    Private Sub CloseCurrentPage()
        If MyHistory.PageCount <= 1 Then
            Me.Close()
            Return
        End If
        Try
            Dim pageToDisplay As HTMLPage = MyHistory.RemoveCurrentPageFromStackAndGetPageToDisplay(CurrHTMLPage)
            If pageToDisplay Is Nothing Then
                Me.Close()
                Return
            End If


            'Update window attributes
            MyHistory.DontResetDisplayIndex = True
            CurrHTMLPage = pageToDisplay
            CurrStockItem = TryCast(pageToDisplay.Tag, STOCKRecord)
            With wbBrowser1
                If .IsBusy Then
                    Try
                        .Stop()
                    Catch ex As Exception
                    End Try
                End If
                .DocumentText = CurrHTMLPage.Html
            End With
            Try
                Me.Text = "Online Tracking"
                UpdatePageDisplayInfoLabel()
            Catch ex As Exception
            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Closing the form is how all pages are closed; no history call is made here.
    ''' </summary>
    Private Sub CloseAllPages()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Moves one step up FontStyles and restyles the current body at once. At the last index
    ''' nothing happens, so 6 stays 6.
    ''' </summary>
    Private Sub IncreaseFont()
        If CurrFontIdx <> FontStyles.Length - 1 Then
            CurrFontIdx += 1
            Try
                ' With no document loaded, only the index changes; DocumentCompleted applies the
                ' stored size to the next page.
                If wbBrowser1.Document Is Nothing Then Return
                wbBrowser1.Document.Body.Style = FontStyleString
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves one step down FontStyles; at index 0 nothing changes.
    ''' </summary>
    Private Sub DecreaseFont()

        If CurrFontIdx <> 0 Then
            CurrFontIdx -= 1
            Try
                If wbBrowser1.Document Is Nothing Then Return
                wbBrowser1.Document.Body.Style = FontStyleString
            Catch ex As Exception

            End Try
        End If
    End Sub
#End Region

#Region "Chore setup"
    ''' <summary>
    ''' Builds the status strip, puts the browser in front of the other controls, sets icons and
    ''' tooltips, and starts with the page-navigation buttons disabled. A failure part-way skips the
    ''' steps after it.
    ''' </summary>
    Private Sub PerformStartupChores()
        Try
            ' initialize the status strips
            setUpStatusStrips()
            wbBrowser1.BringToFront()
            SetupMenuIcons()
            SetupIcons()
            EnableDisableNavigationKeys(False)
        Catch ex As Exception

        End Try
    End Sub

#Region "Grid output"
    Private Sub EnableDisableGridOutput(ByVal enable As Boolean)
        Try
            tsbGridOutput.Enabled = enable
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The four view buttons are always enabled, whatever the argument; only the four page buttons
    ''' follow it. Each change fires CentralEnabledChangedHandler, which copies the state to the
    ''' matching menu item.
    ''' </summary>
    Private Sub EnableDisableNavigationKeys(ByVal enable As Boolean)
        Try
            tsbViewFirst.Enabled = True
            tsbViewPrevious.Enabled = True
            tsbViewNext.Enabled = True
            tsbViewLast.Enabled = True
            tsbPageFirst.Enabled = enable
            tsbPagePrevious.Enabled = enable
            tsbPageNext.Enabled = enable
            tsbPageLast.Enabled = enable
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "status strip setup"
    Private Sub setUpStatusStrips()
        ' The manager is created with this form; the flags and modes passed set up its panels. The
        ' data-access-mode panel is then hidden.
        SSManager = New TELTANORStatusStripManager(Me)
        SSManager.SetUpStatusStrips(True, True, True, False, True, False, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.SINGLE_USER_CONNECTION_ON_LAN, TELTANOREnumerations.DATA_FORM_MODE.LOOKUP_MODE)
        SSManager.DataAccessModePanel.Visible = False
    End Sub
#End Region

#End Region

#Region "Icon management"

#Region "Setup icons"
    ''' <summary>
    ''' Gives each menu item the same icon as its toolbar twin, loaded by name from the shared icon
    ''' store.
    ''' </summary>
    Private Sub SetupMenuIcons()
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmPrintWebpage.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINT24").ToBitmap
        tsmInspectStock.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap

        tsmFontSmaller.Image = TELTANORGlobal.GetTELTANORIcon("icoFONTSMALLB24").ToBitmap
        tsmFontLarger.Image = TELTANORGlobal.GetTELTANORIcon("icoFONTLARGEB24").ToBitmap
        tsmExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsmViewFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoSTART24").ToBitmap
        tsmViewPrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap
        tsmViewNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap
        tsmViewLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap
        tsmCloseCurrent.Image = TELTANORGlobal.GetTELTANORIcon("icoCancelReqn_24").ToBitmap
        tsmCloseAll.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDERSCLOSE24_D").ToBitmap

        tsmPageFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoSTART24").ToBitmap
        tsmPagePrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap
        tsmPageNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap
        tsmPageLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap
        tsmGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
    End Sub
    ''' <summary>
    ''' Sets toolbar icons and tooltips. The tooltips state the shortcut keys; this class does not
    ''' bind those keys.
    ''' </summary>
    Private Sub SetupIcons()
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen [F11]"
        tsbPrintWebpage.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINT24").ToBitmap
        tsbPrintWebpage.ToolTipText = "Print webpage [Ctrl+F11]"
        tsbInspectStock.ToolTipText = "Inspect stock [Ctrl + K]"
        tsbInspectStock.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap

        tsbFontSmaller.Image = TELTANORGlobal.GetTELTANORIcon("icoFONTSMALLB24").ToBitmap
        tsbFontSmaller.ToolTipText = "Font smaller [F2]"
        tsbFontLarger.Image = TELTANORGlobal.GetTELTANORIcon("icoFONTLARGEB24").ToBitmap
        tsbFontLarger.ToolTipText = "Font larger [F3]"

        tsbViewFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoSTART24").ToBitmap
        tsbViewFirst.ToolTipText = "First view [Shift+F5]"
        tsbViewPrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap
        tsbViewPrevious.ToolTipText = "Previous view [F5]"
        tsbViewNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap
        tsbViewNext.ToolTipText = "Next view [F6]"
        tsbViewLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap
        tsbViewLast.ToolTipText = "Last view [Shift+F6]"

        tsbCloseCurrent.Image = TELTANORGlobal.GetTELTANORIcon("icoCancelReqn_24").ToBitmap
        tsbCloseCurrent.ToolTipText = "Close current [F9]"
        tsbCloseAll.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDERSCLOSE24_D").ToBitmap
        tsbCloseAll.ToolTipText = "Close all [Ctrl+F9]"

        tsbPageFirst.Image = TELTANORGlobal.GetTELTANORIcon("icoSTART24").ToBitmap
        tsbPageFirst.ToolTipText = "First page [Shift+F7]"
        tsbPagePrevious.Image = TELTANORGlobal.GetTELTANORIcon("icoPREVIOUS24").ToBitmap
        tsbPagePrevious.ToolTipText = "Previous page [F7]"
        tsbPageNext.Image = TELTANORGlobal.GetTELTANORIcon("icoNEXT24").ToBitmap
        tsbPageNext.ToolTipText = "Next page [F8]"
        tsbPageLast.Image = TELTANORGlobal.GetTELTANORIcon("icoLAST24").ToBitmap
        tsbPageLast.ToolTipText = "Last page [Shift+F8]"
        tsbGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
   End Sub
#End Region

    ''' <summary>
    ''' Does the same as InspectStockItem for a given record, as used by the about:inspect link.
    ''' Exceptions are not caught here but by the Navigating handler's Try, and the new info form is
    ''' shown with Me as owner.
    ''' </summary>
    Private Sub LaunchStockInspect(ByVal S As STOCKRecord)
        If S IsNot Nothing Then
            'Open an existing form to display this item
            Dim candidateForm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(S, TELTANOREnumerations.DATA_FORM_MODE.LOOKUP_MODE)

            'Open an item in the appropriate maintenance screen
            If candidateForm IsNot Nothing Then
                If candidateForm.WindowState = FormWindowState.Minimized Then
                    candidateForm.WindowState = FormWindowState.Normal
                End If
                candidateForm.LookUpOnly = True
                candidateForm.CurrMasterfileRecord = S
                candidateForm.DisplayData()
                candidateForm.Focus()
            Else
                Dim frm As frmStockItemInfo = New frmStockItemInfo(Me.FindForm, S, TELTANOREnumerations.DATA_FORM_MODE.LOOKUP_MODE, True)
                frm.ShowForm(Me)
            End If
        Else
            MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
        End If
    End Sub
    ''' <summary>
    ''' Displays a page from the history menu without adding it to the history again, so the stack
    ''' and the menu stay as they are.
    ''' </summary>
    Private Sub ViewPage(ByVal page As HTMLPage)
        Try
            If page Is Nothing Then Exit Sub
            CurrHTMLPage = page
            CurrStockItem = TryCast(page.Tag, STOCKRecord)
            With wbBrowser1
                If .IsBusy Then
                    Try
                        .Stop()
                    Catch ex As Exception
                    End Try
                End If
                .DocumentText = CurrHTMLPage.Html
            End With
            Try
                Me.Text = "Online Tracking"
                UpdatePageDisplayInfoLabel()
            Catch ex As Exception
            End Try
        Catch ex As Exception

        End Try
    End Sub

#Region "Navigate to the first/previous/next/last tracking page"
    ''' <summary>
    ''' GetFirstPage receives the current page as its reference point. A Nothing result means there
    ''' is nowhere to move and leaves the display unchanged.
    ''' </summary>
    Private Sub ViewFirst(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            'Get the page to display
            Dim page As HTMLPage = MyHistory.GetFirstPage(CurrHTMLPage)
            If page Is Nothing Then Exit Sub

            'Update window attributes
            MyHistory.DontResetDisplayIndex = True
            CurrHTMLPage = page
            CurrStockItem = TryCast(page.Tag, STOCKRecord)
            With wbBrowser1
                If .IsBusy Then
                    Try
                        .Stop()
                    Catch ex As Exception
                    End Try
                End If
                .DocumentText = CurrHTMLPage.Html
            End With
            Try
                Me.Text = "Online Tracking"
                UpdatePageDisplayInfoLabel()
            Catch ex As Exception
            End Try
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Also reached from the about:back link in a page, where sender and e are the Navigating
    ''' event's.
    ''' </summary>
    Private Sub ViewPrevious(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            'Get the page to display
            Dim page As HTMLPage = MyHistory.GetPreviousPage(CurrHTMLPage)
            If page Is Nothing Then Exit Sub
            'Update window attributes
            MyHistory.DontResetDisplayIndex = True
            CurrHTMLPage = page
            CurrStockItem = TryCast(page.Tag, STOCKRecord)
            With wbBrowser1
                If .IsBusy Then
                    Try
                        .Stop()
                    Catch ex As Exception
                    End Try
                End If
                .DocumentText = CurrHTMLPage.Html
            End With
            Try
                Me.Text = "Online Tracking"
                UpdatePageDisplayInfoLabel()
            Catch ex As Exception
            End Try
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ViewNext(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            'Get the page to display
            Dim page As HTMLPage = MyHistory.GetNextPage(CurrHTMLPage)
            If page Is Nothing Then Exit Sub

            'Update window attributes
            MyHistory.DontResetDisplayIndex = True
            CurrHTMLPage = page
            CurrStockItem = TryCast(page.Tag, STOCKRecord)
            With wbBrowser1
                If .IsBusy Then
                    Try
                        .Stop()
                    Catch ex As Exception
                    End Try
                End If
                .DocumentText = CurrHTMLPage.Html
            End With
            Try
                Me.Text = "Online Tracking"
                UpdatePageDisplayInfoLabel()
            Catch ex As Exception
            End Try
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ViewLast(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            'Get the page to display
            Dim page As HTMLPage = MyHistory.GetLastPage(CurrHTMLPage)
            If page Is Nothing Then Exit Sub
            'Update window attributes
            MyHistory.DontResetDisplayIndex = True
            CurrHTMLPage = page
            CurrStockItem = TryCast(page.Tag, STOCKRecord)
            With wbBrowser1
                If .IsBusy Then
                    Try
                        .Stop()
                    Catch ex As Exception
                    End Try
                End If
                .DocumentText = CurrHTMLPage.Html
            End With
            Try
                Me.Text = "Online Tracking"
                UpdatePageDisplayInfoLabel()
            Catch ex As Exception
            End Try
        Catch ex As Exception

        End Try
    End Sub
#End Region

#End Region

#Region "Webbrowser's DocumentCompleted event"
    'This is the current document for the current webbrowser control
    Private Sub wbBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbBrowser1.DocumentCompleted
        ' Runs once the document has finished loading. It keeps the new document and applies the
        ' chosen font size, because each DocumentText load replaces the body.
        CurrDoc = wbBrowser1.Document
        CurrDoc.Body.Style = FontStyleString
        ' Inspect stock is enabled only when a page is shown and it carries a stock record. Its
        ' menu twin follows through CentralEnabledChangedHandler.
        tsbInspectStock.Enabled = False
        If CurrHTMLPage IsNot Nothing Then
            tsbInspectStock.Enabled = (CurrStockItem IsNot Nothing)
            MyHistory.AddToDisplayTableDictionary(CurrHTMLPage)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Catches every navigation from the page. about:inspect and about:back run built-in actions
    ''' and are cancelled; about:blank, which DocumentText loads, is let through; any other link is
    ''' treated as a tracking request.
    ''' </summary>
    Private Sub wbBrowser1_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles wbBrowser1.Navigating
        ' Static, so it survives across calls. While one navigation is being handled, any nested
        ' Navigating event is ignored and not cancelled.
        Static locked As Boolean = False
        If Not locked Then
            locked = True
            Try
                Dim s As String = e.Url.AbsoluteUri
                Dim blank As New Uri("about:blank")
                Dim inspect As New Uri("about:inspect")
                Dim back As New Uri("about:back")
                If s = inspect.AbsoluteUri Then
                    LaunchStockInspect(CurrStockItem)
                    e.Cancel = True
                    locked = False
                    Exit Sub
                ElseIf s = back.AbsoluteUri Then
                    ViewPrevious(sender, e)
                    e.Cancel = True
                    locked = False
                    Exit Sub
                ElseIf s = blank.AbsoluteUri Then
                    locked = False
                    Exit Sub
                Else
                    'Prep everything needed to get the HTML tracking record
                    If Not String.IsNullOrEmpty(s) Then
                        ' Only the text after the first "#" is used as the request key; for
                        ' example "about:blank#key" becomes "key". Without a "#", the whole URI is
                        ' used.
                        Dim i As Integer = s.IndexOf("#")
                        If i >= 0 Then
                            s = s.Substring(i + 1)
                        End If
                    End If

                    Dim tranDetailsParms As New StockTrackingTransactionDetailsSearchParms(s)

                    ' The template is chosen from the request's TRXKey, and the page is fetched
                    ' through the shared socket proxy.
                    Dim tmpl As HTMLTemplate = HTMLTemplate.GetHTMLTemplateFromHyperlinkTRXCode(tranDetailsParms.TRXKey)
                    Dim tracking As HTMLPage = GetTransactionDetailInfo(EntryPoint._MySocketProxy, tranDetailsParms, tmpl)
                    ' If the reply is blank or has no template, grid output is disabled and the
                    ' page shows the default content for the current stock item instead.
                    If tracking.IsBlankPage OrElse tracking.Template Is Nothing Then
                        EnableDisableGridOutput(False)
                        tracking.Html = ucStockTracking.GetDefaultHTMLContent(CurrStockItem)
                    End If
                    Try
                        ' The fetched page goes through LoadHTML, so it joins the history like any
                        ' other page. The link's own navigation is not cancelled; the DocumentText
                        ' load inside LoadHTML replaces the document.
                        LoadHTML(tracking)
                        locked = False
                    Catch ex As Exception
                    End Try
                End If
            Catch ex As Exception
            Finally
                ' Finally releases the guard on every path, including exceptions that were
                ' swallowed.
                locked = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Maps a history menu item to a history index by its position in mnuViews. The first eight
    ''' drop-down entries are treated as non-history items, so the entry at position 10 asks for
    ''' page 2.
    ''' </summary>
    Private Sub HandleHistoryItemsClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If sender Is Nothing Then Return
            Dim i As Integer = mnuViews.DropDownItems.IndexOf(CType(sender, ToolStripItem)) - 8
            Dim page As HTMLPage = MyHistory.GetPage(i)
            If page Is Nothing Then Return
            ViewPage(page)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' One handler for the click of every toolbar button and menu item, so each twin pair runs the
    ''' same action.
    ''' </summary>
    Private Sub CentralMenuClickHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrintScreen.Click, tsmFontSmaller.Click, tsmFontLarger.Click, tsmExit.Click, tsmViewFirst.Click, tsmViewPrevious.Click, tsmViewNext.Click, tsmViewLast.Click, tsmCloseCurrent.Click, tsmCloseAll.Click, tsmPageFirst.Click, tsmPagePrevious.Click, tsmPageNext.Click, tsmPageLast.Click, tsmGridOutput.Click, tsbPrintScreen.Click, tsbFontSmaller.Click, tsbFontLarger.Click, tsbViewFirst.Click, tsbViewPrevious.Click, tsbViewNext.Click, tsbViewLast.Click, tsbCloseCurrent.Click, tsbCloseAll.Click, tsbPageFirst.Click, tsbPagePrevious.Click, tsbPageNext.Click, tsbPageLast.Click, tsbGridOutput.Click, tsmPrintWebpage.Click, tsbPrintWebpage.Click, tsbInspectStock.Click, tsmInspectStock.Click
        HandleMenuItemClick(sender, e)
    End Sub

    ''' <summary>
    ''' Keeps each menu item's Enabled state equal to its toolbar twin. The name is swapped from
    ''' "tsb…" to "tsm…" (tsbViewNext becomes tsmViewNext), and that key is looked up in every
    ''' top-level menu's drop-down.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintScreen.EnabledChanged, tsbFontSmaller.EnabledChanged, tsbFontLarger.EnabledChanged, tsbViewFirst.EnabledChanged, tsbViewPrevious.EnabledChanged, tsbViewNext.EnabledChanged, tsbViewLast.EnabledChanged, tsbCloseCurrent.EnabledChanged, tsbCloseAll.EnabledChanged, tsbPageFirst.EnabledChanged, tsbPagePrevious.EnabledChanged, tsbPageNext.EnabledChanged, tsbPageLast.EnabledChanged, tsbGridOutput.EnabledChanged, tsbPrintWebpage.EnabledChanged, tsbInspectStock.EnabledChanged
        If sender IsNot Nothing Then
            Dim tsItem As ToolStripButton = CType(sender, ToolStripButton)
            Dim mname As String = "tsm" & tsItem.Name.Substring(3)
            Dim tsMenu As ToolStripMenuItem = Nothing
            For i As Integer = 0 To mnuMain.Items.Count - 1
                Try
                    ' A top-level item that is not a ToolStripMenuItem, or a match of another
                    ' type, fails the cast and is skipped. A menu without the key gives Nothing
                    ' and is skipped too.
                    tsMenu = CType(CType(mnuMain.Items(i), ToolStripMenuItem).DropDownItems(mname), ToolStripMenuItem)
                Catch ex As Exception
                    Continue For
                End Try
                If tsMenu Is Nothing Then Continue For
                tsMenu.Enabled = tsItem.Enabled
            Next
        End If
    End Sub

    ''' <summary>
    ''' Chooses the action by substrings of the item name, so tsm and tsb twins behave the same.
    ''' Names with PageFirst, PagePrevious, PageNext or PageLast fall through with no action.
    ''' </summary>
    Private Sub HandleMenuItemClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender IsNot Nothing Then
            Dim tsItem As ToolStripItem = TryCast(sender, ToolStripItem)
            If tsItem IsNot Nothing Then
                Dim itemName As String = tsItem.Name
                ' These names share no substrings, so the order of the tests only matters for how
                ' the Page* names are excluded.
                If itemName.Contains("GridOutput") Then
                    GridOutput(sender, e)
                ElseIf itemName.Contains("FontSmaller") Then
                    DecreaseFont()
                ElseIf itemName.Contains("FontLarger") Then
                    IncreaseFont()
                ElseIf itemName.Contains("ViewFirst") Then
                    ViewFirst(sender, e)
                ElseIf itemName.Contains("ViewPrevious") Then
                    ViewPrevious(sender, e)
                ElseIf itemName.Contains("ViewNext") Then
                    ViewNext(sender, e)
                ElseIf itemName.Contains("ViewLast") Then
                    ViewLast(sender, e)
                ElseIf Not itemName.Contains("PageFirst") AndAlso Not itemName.Contains("PagePrevious") AndAlso Not itemName.Contains("PageNext") AndAlso Not itemName.Contains("PageLast") Then
                    If itemName.Contains("PrintScreen") Then
                        TELTANORFormPrinter.PrintForm(Me, True, True)
                    ElseIf itemName.Contains("PrintWebpage") Then
                        wbBrowser1.Print()
                    ElseIf itemName.Contains("Exit") Then
                        Me.Close()
                    ElseIf itemName.Contains("CloseCurrent") Then
                        CloseCurrentPage()
                    ElseIf itemName.Contains("CloseAll") Then
                        CloseAllPages()
                    ElseIf itemName.Contains("InspectStock") Then
                        InspectStockItem(sender, e)
                    ElseIf itemName.Contains("ShowStatus") Then
                        TELTANORGlobal.ShowStatus("Client-Server Status")
                    End If
                End If
            End If
        End If
    End Sub

#Region "Grid output"
    ''' <summary>
    ''' Fetches tab-separated data for the current page and shows it in the grid manager's grid. It
    ''' runs only when the page has a template; when that template's GridFlag is off, the user is
    ''' told there is no grid support.
    ''' </summary>
    Private Sub GridOutput(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If CurrHTMLPage IsNot Nothing AndAlso CurrHTMLPage.Template IsNot Nothing Then
            If CurrHTMLPage.Template.GridFlag Then
                ' Proceed to output grid data
                DisplayStatus("Launching grid output. Please wait...")
                ' Lets the status message paint before the blocking fetch through the socket
                ' proxy.
                Application.DoEvents()

                Dim gm As StockTrackingGridManager = GetTransactionDetailInfoForGridOutput(EntryPoint._MySocketProxy, CurrHTMLPage)

                If gm IsNot Nothing Then
                    Try
                        ' The raw buffer pieces are joined with spaces, and each "<EOL>" marker
                        ' becomes a line break. For example "A\tB<EOL>1\t2\t3" yields the header
                        ' A, B and one row 1, 2.
                        Dim gridInfo As String = Join(gm.RawBuffer, " ")
                        If String.IsNullOrEmpty(gridInfo) Then
                            MsgBox("Unable to retrieve grid data", MsgBoxStyle.Critical, "Grid output")
                            Exit Sub
                        End If
                        gridInfo = gridInfo.Replace("<EOL>", vbCrLf)
                        With gm.DataGrid
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .AllowUserToAddRows = False
                            Dim str() As String = Split(gridInfo, vbCrLf)
                            If str Is Nothing Then
                                MsgBox("Unable to retrieve grid data", MsgBoxStyle.Critical, "Grid output")
                                Exit Sub
                            End If
                            ' The first line gives the column headers, one per tab-separated
                            ' field, trimmed; the columns are read-only.
                            Dim hdr() As String = Split(str(0), vbTab)
                            If hdr Is Nothing Then
                                MsgBox("Unable to retrieve grid data", MsgBoxStyle.Critical, "Grid output")
                                Exit Sub
                            End If
                            Dim cols(hdr.Length - 1) As DataGridViewTextBoxColumn
                            .Columns.Clear()
                            Dim i As Integer = 0
                            For Each s As String In hdr
                                cols(i) = New DataGridViewTextBoxColumn
                                With cols(i)
                                    .HeaderText = Trim(s)
                                    .ReadOnly = True
                                End With
                                i += 1
                            Next
                            .Columns.AddRange(cols)
                            .ClearGrid()
                            Dim rowIdx As Integer = 0
                            ' Each later non-blank line becomes one row. Cells beyond the header's
                            ' column count are dropped, as the 3 is in the example above, and
                            ' short rows leave their last cells empty.
                            For j As Integer = 1 To str.Length - 1
                                Dim cell() As String = Split(str(j), vbTab)
                                If cell Is Nothing OrElse String.IsNullOrEmpty(Trim(str(j))) Then
                                    Continue For
                                End If
                                .AddRow()
                                Dim k As Integer = 0
                                For Each c As String In cell
                                    If k >= cols.Length Then Exit For
                                    .SetCellValue(k, rowIdx, Trim(c))
                                    k += 1
                                Next
                                rowIdx += 1
                            Next
                            .AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
                            .OutputGrid()
                        End With
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Grid output")
                    Finally
                        ' The status message is cleared whether the grid worked or not. Errors are
                        ' reported to the user with their message text.
                        DisplayStatus(Nothing)
                    End Try
                Else
                    DisplayStatus(Nothing)
                    MsgBox("Unable to retrieve grid data", MsgBoxStyle.Critical, "Grid output")
                End If
            Else
                MsgBox("No grid output support")
            End If
        End If
    End Sub

#End Region

End Class

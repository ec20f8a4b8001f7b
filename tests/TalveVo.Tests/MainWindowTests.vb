Imports System.IO
Imports System.Reflection
Imports TELTANORSystem.GUI.Controls

''' <summary>The main window: start-up, the application tree, the search workspace, favourites and the common dialogs.</summary>
<Collection("Program")>
Public Class MainWindowTests

    Private Shared Function StatusText(ByVal f As Form, ByVal panel As String) As String
        ' StatusText reads one named panel of the form's status strip, such as sspUser or
        ' sspMessage.
        Return App.Find(Of StatusStrip)(f, "ssStatus").Items(panel).Text
    End Function

    ''' <summary>Runs the UI until cond holds (a background worker or a posted answer), at most 5 seconds.</summary>
    Private Shared Sub WaitFor(ByVal cond As Func(Of Boolean))
        ' The deadline bounds the wait; when it passes, the loop simply stops and the caller's
        ' next check reports the failure.
        Dim until As Date = Now.AddSeconds(5)
        Do Until cond() OrElse Now > until
            ' DoEvents lets the UI thread handle posted messages and completion callbacks while
            ' the test itself runs on that thread.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>The open framework lookup window: picks the row starting with key and presses Select.</summary>
    Private Shared Function ChooseInLookup(ByVal title As String, ByVal key As String) As Integer
        ' Last takes the most recently opened visible form with this title, so an older window
        ' with the same title is passed over.
        Dim lookup As Form = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.Text = title AndAlso f.Visible)
        Dim lv As ListView = lookup.Controls.OfType(Of ListView)().First()
        ' First throws if no row has the key, which fails the test at this point.
        lv.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = key).Selected = True
        lookup.Controls.OfType(Of Button)().First(Function(b) b.Text = "&Select").PerformClick()
        ' The number of rows the lookup listed is returned for the caller to check.
        Return lv.Items.Count
    End Function

    ''' <summary>Opens the stock activity lookup from the main toolbar and views the tracking of each stock item of warehouse 01; returns the browser.</summary>
    Private Shared Function TrackStock(ParamArray stockNos() As String) As TalveVo.frmBrowser
        ' The tracking window stays open, and each tsbView loads another stock item into the same
        ' browser, which builds its history.
        App.Click(App.Main, "tsbTrackStock")
        Dim t As TalveVo.frmStockTracking = App.OpenForm(Of TalveVo.frmStockTracking)()
        For Each stock As String In stockNos
            App.Type(App.Find(Of Control)(t, "txtWH"), "01")
            App.Type(App.Find(Of Control)(t, "txtStockNo"), stock)
            App.Click(t, "tsbView")
        Next
        ' The one browser holds every stock item viewed, in the order viewed.
        Return App.OpenForm(Of TalveVo.frmBrowser)()
    End Function

    <Fact>
    Public Sub StartShowsSessionAndTree()
        Dim s As String = App.Run(Function()
                                      ' The top node "Masterfiles" is found by its trimmed text,
                                      ' and its first three children are compared in order.
                                      Dim tree As TreeView = App.Find(Of TreeView)(App.Main, "treeAP")
                                      Dim mf As TreeNode = tree.Nodes.Cast(Of TreeNode)().First(Function(n) Trim(n.Text) = "Masterfiles")
                                      Return StatusText(App.Main, "sspUser") & "|" & String.Join(",", mf.Nodes.Cast(Of TreeNode)().Take(3).Select(Function(n) Trim(n.Text)))
                                  End Function)
        Assert.Equal("ROOT  DI 001  FY 27|Warehouses,Warehouse Locators,Warehouse Sites", s)
    End Sub

    ''' <summary>
    ''' The program started afresh, in an application domain of its own, with a report request on
    ''' the command line as the README shows: the report form alone, with the session's lists, submits.
    ''' </summary>
    <Fact>
    Public Sub CommandLineReportHasTheSession()
        ' A new domain built from the current setup gives the entry point its own static state, so
        ' the main window already running in the test domain is untouched.
        Dim domain As AppDomain = AppDomain.CreateDomain("command line", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            ' CommandLineStart derives from MarshalByRefObject, so SubmitReport runs inside the
            ' new domain through a proxy.
            Dim start As CommandLineStart = CType(domain.CreateInstanceAndUnwrap(GetType(CommandLineStart).Assembly.FullName, GetType(CommandLineStart).FullName), CommandLineStart)
            ' The pattern wants warehouse 01 and a nonzero count of stock classes, then a last
            ' job-log line that starts with six digits, names RequestReport and has SK1200ST
            ' eleven characters after the following bar.
            Assert.Matches("^01 [1-9]\d* \d{6}\|.*\|RequestReport\|.{11}SK1200ST", start.SubmitReport(App.DataFolder, "SK1200"))
        Finally
            ' Unloading the domain also ends its background UI thread.
            AppDomain.Unload(domain)
        End Try
    End Sub

    ''' <summary>Runs the program's entry point on a UI thread of its domain; SubmitReport answers with the report form's warehouse, its count of stock classes and the job-log line of Submit job.</summary>
    Public Class CommandLineStart
        Inherits MarshalByRefObject

        Public Function SubmitReport(ByVal dataFolder As String, ByVal code As String) As String
            ' The entry point gets two arguments: a module request carrying the report code and a
            ' trailing comma, and the data folder.
            Dim ui As New Threading.Thread(Sub() GetType(TalveVo.frmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {"modid=QSTORES " & code & ",", "DATA=" & dataFolder}}))
            ' Windows Forms needs a single-threaded apartment on its UI thread.
            ui.SetApartmentState(Threading.ApartmentState.STA)
            ' As a background thread, it does not keep the process alive if the form never closes.
            ui.IsBackground = True
            ui.Start()
            Dim f As Form = Nothing
            Dim until As Date = Now.AddSeconds(60)
            ' The loop polls for up to 60 seconds for the report form to appear and become
            ' visible; if it never does, f stays Nothing and the Invoke below throws.
            Do While (f Is Nothing OrElse Not f.Visible) AndAlso Now < until
                Threading.Thread.Sleep(200)
                f = Application.OpenForms.OfType(Of TalveVo.VirtualReportForm)().FirstOrDefault()
            Loop
            ' Invoke runs the reads and the click on the form's own thread, and Finally closes the
            ' form even if a read fails.
            Return CStr(f.Invoke(Function()
                                     Try
                                         Dim r As String = App.Find(Of Control)(f, "txtWarehouse").Text & " " & App.Find(Of ComboBox)(f, "cmbStockClassFrom").Items.Count & " "
                                         App.Click(f, "tsbSubmitJob")
                                         ' The last line of the log is the one Submit job has just
                                         ' written.
                                         Return r & File.ReadAllLines(Path.Combine(dataFolder, "JOBLOG.txt")).Last()
                                     Finally
                                         f.Close()
                                     End Try
                                 End Function))
        End Function
    End Class

    <Fact>
    Public Sub SecurityRefusesOrLimitsATask()
        Dim secFile As String = Path.Combine(App.DataFolder, "SECURITY.txt")
        ' The security file is kept so that Finally can restore it and the change does not reach
        ' other tests.
        Dim original As String = File.ReadAllText(secFile)
        Dim reload As Action = Sub()
                                   ' reload requests the module's security again and rebuilds the
                                   ' tree through its non-public method, so the edited file takes
                                   ' effect at once.
                                   TELTANORSystem.TELTANORNetBase.QSSXDSProxy.SecurityRequestForModule("QSTORES", "STORES")
                                   GetType(TalveVo.frmMain).GetMethod("LoadApplicationTree", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(App.Main, Nothing)
                               End Sub
        Dim s As String
        Try
            ' Two lines are placed ahead of the original rights: WLUPDT with N and W, and SIUPDT
            ' with Y and R.
            File.WriteAllText(secFile, "QSTORES|WLUPDT|N|W" & vbLf & "QSTORES|SIUPDT|Y|R" & vbLf & original)
            s = App.Run(Function()
                            reload()
                            ' WHUPDT is opened first so that a refused WLUPDT leaves a known
                            ' control visible.
                            App.OpenTask("WHUPDT")
                            App.OpenTask("WLUPDT")
                            Dim r As String = App.Main.CurrVisibleSearchControl.GetType().Name & " " & StatusText(App.Main, "sspMessage") & " | "
                            App.OpenTask("SIUPDT")
                            Return r & App.Main.CurrVisibleSearchControl.GetType().Name & " " & App.Find(Of ToolStripItem)(App.Main, "tsbAdd").Enabled & " " & App.Find(Of ToolStripItem)(App.Main, "tsbSearch").Enabled
                        End Function)
        Finally
            ' The file is restored and reloaded even when the run fails.
            File.WriteAllText(secFile, original)
            App.Run(reload)
        End Try
        Assert.Equal("ucWarehouseSearch You do not have access to Warehouse Locators | ucSiteSearch False True", s)
    End Sub

    ''' <summary>Without the stock-item add right (USERSEC SKUPDT byte 2 "1") the main toolbar neither adds nor changes a stock item.</summary>
    <Fact>
    Public Sub StockItemToolbarFollowsTheStockItemRights()
        ' Parse is non-public and static, so it is reached through reflection.
        Dim parse As MethodInfo = GetType(TalveVo.UserSecurityManager.USERSEC_SKUPDT).GetMethod("Parse", BindingFlags.NonPublic Or BindingFlags.Static)
        ' The current buffer is kept so that Finally can parse it again.
        Dim original As String = App.Run(Function() TalveVo.UserSecurityManager.USERSEC_SKUPDT.Buffer)
        Dim s As String
        Try
            s = App.Run(Function()
                            ' Only the first two characters are replaced, with "Y" and "1"; the
                            ' rest of the rights stay as they were.
                            parse.Invoke(Nothing, New Object() {"Y1" & original.Substring(2)})
                            App.OpenTask("WHUPDT")
                            App.OpenTask("SKUPDT")
                            ' The stock-item form already shown is held so it can be compared
                            ' after Add.
                            Dim before As Form = App.OpenForm(Of TalveVo.frmStockItemInfo)()
                            App.Click(App.Main, "tsbAdd")
                            ' The last term is True when Add opened no new stock-item form.
                            Return App.Find(Of ToolStripItem)(App.Main, "tsbAdd").Enabled & " " & App.Find(Of ToolStripItem)(App.Main, "tsbChange").Enabled & " " & (App.OpenForm(Of TalveVo.frmStockItemInfo)() Is before)
                        End Function)
        Finally
            App.Run(Sub()
                        parse.Invoke(Nothing, New Object() {original})
                        ' After the rights are restored, WHUPDT is opened so the stock-item screen
                        ' is no longer current.
                        App.OpenTask("WHUPDT")
                    End Sub)
        End Try
        Assert.Equal("False False True", s)
    End Sub

    <Fact>
    Public Sub ExpandCollapseFollowsTheVisibleControl()
        Dim s As String = App.Run(Function()
                                      App.OpenTask("SKUPDT")
                                      ' The stock-number range group belongs to the stock-item
                                      ' search control, so its Visible flag shows the effect of
                                      ' the toggle.
                                      Dim grp As Control = App.Find(Of Control)(App.Main.CurrVisibleSearchControl, "grpStockNoRange")
                                      Dim before As Boolean = grp.Visible
                                      App.Click(App.Main, "tsmExpandCollapse")
                                      ' This is True when the menu toggle changed the group's
                                      ' visibility.
                                      Dim r As String = (grp.Visible <> before) & " "
                                      Dim menuText As String = App.Find(Of ToolStripItem)(App.Main, "tsmExpandCollapse").Text
                                      App.OpenTask("WHUPDT")
                                      ' On the warehouse search control, the toolbar toggle is
                                      ' expected to be disabled.
                                      r &= App.Find(Of ToolStripItem)(App.Main, "tsbExpandCollapse").Enabled & " "
                                      App.OpenTask("SKUPDT")
                                      ' Back on SKUPDT, the menu text must match its earlier
                                      ' value, so the toggle state was kept across the switch.
                                      r &= (App.Find(Of ToolStripItem)(App.Main, "tsmExpandCollapse").Text = menuText) & " "
                                      App.Click(App.Main, "tsbExpandCollapse")
                                      ' The toolbar button toggles back, so the group returns to
                                      ' its first visibility.
                                      Return r & (grp.Visible = before)
                                  End Function)
        Assert.Equal("True False True True", s)
    End Sub

    <Fact>
    Public Sub FavouritesAreSavedAndLoadedAgain()
        Dim s As String = App.Run(Function()
                                      Dim fm As TalveVo.FavoritesManager = TalveVo.FavoritesManager.GlobalFavoritesManager
                                      ' The list is cleared first so that it depends only on the
                                      ' adds below.
                                      App.Click(App.Main, "tsmClearFavorites")
                                      For Each task As String In New String() {"WHUPDT", "SIUPDT", "SCUPDT"}
                                          App.OpenTask(task)
                                          App.Click(App.Main, "tsmAddToFavorites")
                                      Next
                                      ' Move-to-top acts on the current task, SCUPDT, the last one
                                      ' opened.
                                      App.Click(App.Main, "tsmMoveFavoriteTop")
                                      App.OpenTask("SIUPDT")
                                      ' Removing SIUPDT leaves SCUPDT followed by WHUPDT.
                                      App.Click(App.Main, "tsmRemoveFromFavorites")
                                      Dim menu As ToolStripMenuItem = App.Find(Of ToolStripMenuItem)(App.Main, "tsmFavorites")
                                      ' The last two menu entries are the favourites' texts, in
                                      ' list order.
                                      Dim r As String = String.Join(",", menu.DropDownItems.Cast(Of ToolStripItem)().Skip(menu.DropDownItems.Count - 2).Select(Function(i) i.Text)) & " | "
                                      ' Clicking the second-last entry, Stock Classes, opens its
                                      ' search control.
                                      menu.DropDownItems(menu.DropDownItems.Count - 2).PerformClick()
                                      r &= App.Main.CurrVisibleSearchControl.GetType().Name & " | "
                                      ' Save, clear and load show that the list survives a round
                                      ' trip; SETTINGS.txt must also hold a GENERAL|FAVMANLENGTH|
                                      ' line.
                                      fm.SaveFavorites()
                                      fm.ClearAll()
                                      fm.LoadFavorites()
                                      Return r & String.Join(",", TalveVo.FavoritesManager.GlobalFavoritesManager.FavoritesLinkList.Select(Function(n) Trim(n.ModuleOrTaskName))) & " " &
                                             File.ReadAllLines(Path.Combine(App.DataFolder, "SETTINGS.txt")).Any(Function(l) l.StartsWith("GENERAL|FAVMANLENGTH|"))
                                  End Function)
        Assert.Equal("Stock Classes,Warehouses | ucStockClassSearch | SCUPDT,WHUPDT True", s)
    End Sub

    <Fact>
    Public Sub ApprovalPasswordsAreChecked()
        Dim s As String = App.Run(Function()
                                      Dim pv As New TalveVo.frmIA1200Login.PasswordValidation
                                      ' Levels 1 and 3 are requested, and their passwords are
                                      ' typed into the two password boxes.
                                      pv.AddLevelRequest(1)
                                      pv.AddLevelRequest(3)
                                      Dim f As New TalveVo.frmIA1200Login
                                      f.ValidatePasswords(App.Main, EventArgs.Empty, pv, False)
                                      f.Show()
                                      App.Find(Of Control)(f, "txtPass_1").Text = "LEVEL1"
                                      App.Find(Of Control)(f, "txtPass_2").Text = "LEVEL2"
                                      ' The second box holds LEVEL2 for level 3, so OK reports
                                      ' level 3 as invalid and the form stays open.
                                      App.Find(Of Button)(f, "btnOK").PerformClick()
                                      Dim r As String = App.Find(Of Label)(f, "lblError").Text & " " & f.IsDisposed & " | "
                                      App.Find(Of Control)(f, "txtPass_2").Text = "LEVEL3"
                                      ' With LEVEL3 the form closes and IsAllOK becomes True.
                                      App.Find(Of Button)(f, "btnOK").PerformClick()
                                      Return r & f.IsDisposed & " " & f.CurrPasswordValidation.IsAllOK
                                  End Function)
        Assert.Equal("Password(s) for level(s) 3 are not valid. False | True True", s)
    End Sub

    <Fact>
    Public Sub LookupsReturnTheChosenAccountAndVendor()
        Dim s As String = App.Run(Function()
                                      App.OpenTask("SCUPDT")
                                      App.Click(App.Main, "tsbAdd")
                                      Dim f As TalveVo.frmStockClassInfo = App.OpenForm(Of TalveVo.frmStockClassInfo)()
                                      ' The button opens the account lookup; ChooseInLookup picks
                                      ' the account and returns the count listed, 8.
                                      App.Find(Of Button)(f, "btnWHOverrideSCLU").PerformClick()
                                      Dim r As String = ChooseInLookup("Account Lookup", "100-000-4910-00") & " "
                                      Dim acct As Control = App.Find(Of Control)(f, "acctWHOverrideSC")
                                      ' The chosen account reaches the field after posted messages
                                      ' run, so the test waits for it.
                                      WaitFor(Function() acct.Text.Contains("4910"))
                                      r &= acct.Text & " | "
                                      ' IsDirty is cleared so Close asks nothing about unsaved
                                      ' changes.
                                      f.IsDirty = False
                                      f.Close()
                                      App.OpenTask("SOUPDT")
                                      App.Click(App.Main, "tsbAdd")
                                      Dim h As TalveVo.frmAddOrderHeader = App.OpenForm(Of TalveVo.frmAddOrderHeader)()
                                      App.Find(Of Button)(h, "btnVLU").PerformClick()
                                      ' Vendor 000102 is chosen from the 3 vendors listed.
                                      r &= ChooseInLookup("Vendor Lookup", "000102") & " "
                                      Dim vendor As Control = App.Find(Of Control)(h, "txtVendorNo")
                                      WaitFor(Function() vendor.Text.Contains("102"))
                                      r &= vendor.Text & " " & App.Find(Of Control)(h, "lblVendorName").Text
                                      h.Close()
                                      Return r
                                  End Function)
        Assert.Equal("8 100-000-4910-00 | 3 000102 NORTHSIDE PAPER COMPANY", s)
    End Sub

    <Fact>
    Public Sub AttachmentsOpenForTheRecord()
        Dim s As String = App.Run(Function()
                                      ' From the tracking of stock 000103, the inspect button
                                      ' opens the stock-item form.
                                      Dim b As TalveVo.frmBrowser = TrackStock("000103")
                                      App.Click(b, "tsbInspectStock")
                                      Dim f As TalveVo.frmStockItemInfo = App.OpenForm(Of TalveVo.frmStockItemInfo)()
                                      App.Click(f, "tsbAttachments")
                                      ' The attachments window may appear after a delay, so
                                      ' WaitFor polls the open forms for up to 5 seconds.
                                      WaitFor(Function() Application.OpenForms.Cast(Of Form)().Any(Function(x) x.Text.StartsWith("Attachments")))
                                      Dim a As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Text.StartsWith("Attachments"))
                                      ' A missing window gives readable text in the result instead
                                      ' of a null error.
                                      Dim r As String = If(a Is Nothing, "no attachments window", a.Text)
                                      If a IsNot Nothing Then a.Close()
                                      f.Close()
                                      b.Close()
                                      ' The tracking window stays open after TrackStock, so it is
                                      ' closed here.
                                      App.OpenForm(Of TalveVo.frmStockTracking)().Close()
                                      Return r
                                  End Function)
        Assert.Equal("Attachments - STKIT 000103", s)
    End Sub

    <Fact>
    Public Sub TrackingBrowserKeepsItsHistory()
        Dim s As String = App.Run(Function()
                                      Dim b As TalveVo.frmBrowser = TrackStock("000101", "000102")
                                      ' Viewing two stock items gives two history pages, and the
                                      ' current item is the last one viewed.
                                      Dim r As String = b.MyHistory.PageCount & " " & Trim(b.CurrStockItem.DisplayDesc) & " "
                                      App.Click(b, "tsbViewPrevious")
                                      ' Previous returns to the first item, and the history menu
                                      ' still holds two entries.
                                      r &= Trim(b.CurrStockItem.DisplayDesc) & " " & b.CurrHistoryMenuItemsDictionary.Count
                                      b.Close()
                                      App.OpenForm(Of TalveVo.frmStockTracking)().Close()
                                      Return r
                                  End Function)
        Assert.Equal("2 000102 - PENCIL NO 2 YELLOW 000101 - COPY PAPER 8.5X11 WHITE 20LB 2", s)
    End Sub

    <Fact>
    Public Sub GridOutputWritesTheSearchResults()
        Dim s As String = App.Run(Function()
                                      App.OpenTask("WHUPDT")
                                      App.Click(App.Main, "tsbSearch")
                                      Dim g As TELTANORGridNET = App.Find(Of TELTANORGridNET)(App.Main.CurrVisibleSearchControl, "grdSearchResults")
                                      ' The start time is set one second back, so a file written
                                      ' within the same second still passes the timestamp filter.
                                      Dim started As Date = Now.AddSeconds(-1)
                                      App.Click(App.Main, "tsbOutputGrid")
                                      ' The save location uses backslashes, which are changed to
                                      ' the host's separator so the folder is found on other
                                      ' systems.
                                      Dim folder As String = g.FileSaveLocation.Replace("\"c, Path.DirectorySeparatorChar)
                                      ' The newest csv file written since the start is taken as
                                      ' the output.
                                      Dim written As String = Directory.GetFiles(folder, "*.csv").Where(Function(f) File.GetLastWriteTime(f) >= started).OrderBy(Function(f) File.GetLastWriteTime(f)).LastOrDefault()
                                      Dim lines() As String = File.ReadAllLines(written)
                                      ' The result is the header line, the start of the first row,
                                      ' and whether the file has exactly one line per grid row
                                      ' after the header.
                                      Return lines(0) & " | " & lines(1).Substring(0, 21) & " " & (lines.Length - 1 = g.Rows.Count)
                                  End Function)
        Assert.Equal("WH,WH Name,Added by,Add date,Changed by,Change date,Time | 01,""CENTRAL WAREHOUSE True", s)
    End Sub

    <Fact>
    Public Sub WarehouseWithoutParametersIsRefused()
        Dim s As String = App.Run(Function()
                                      App.ClearMessages()
                                      App.OpenTask("SAUPDT")
                                      App.Click(App.Main, "tsbAdd")
                                      Dim f As TalveVo.frmAdjustmentInfo = App.OpenForm(Of TalveVo.frmAdjustmentInfo)()
                                      Dim wh As Control = App.Find(Of Control)(f, "txtWH")
                                      ' Typing warehouse 05 raises the validation messages, and
                                      ' the field goes back to 01.
                                      App.Type(wh, "05")
                                      ' The messages are split on CR and LF with empty parts
                                      ' dropped, so the two message lines are read separately.
                                      Dim lines() As String = App.AllMessages().Split(New Char() {ChrW(13), ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
                                      Dim r As String = lines(0) & " " & lines(1) & " | " & wh.Text
                                      f.IsDirty = False
                                      f.Close()
                                      Return r
                                  End Function)
        Assert.Equal("The following account object(s) failed validation: 1) Warehouse Parameters Record | 01", s)
    End Sub
End Class

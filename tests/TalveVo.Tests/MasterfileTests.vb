Imports System.IO
Imports System.Reflection
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

''' <summary>The masterfile searches and maintenance screens, driven from the main window.</summary>
<Collection("Program")>
Public Class MasterfileTests

    ''' <summary>Opens the task's search control and searches with the given fields typed in; returns the grid.</summary>
    Private Shared Function Search(ByVal task As String, ParamArray fields() As String) As TELTANORGridNET
        ' Selecting the task first makes its search control the one the main window shows, so the
        ' controls below are looked up inside that control.
        OpenTask(task)
        Dim ctrl As Control = CType(App.Main.CurrVisibleSearchControl, Control)
        ' Fields come as name/value pairs. Stepping by two up to Length - 2 stops at the last full
        ' pair, so a trailing name without a value is skipped. An empty list types nothing and
        ' searches with whatever the screen already holds.
        For i As Integer = 0 To fields.Length - 2 Step 2
            App.Type(App.Find(Of Control)(ctrl, fields(i)), fields(i + 1))
        Next
        ' Search is pressed on the main window's toolbar, not on the search control. The results
        ' grid is then found by name inside the same search control.
        App.Click(App.Main, "tsbSearch")
        Return App.Find(Of TELTANORGridNET)(ctrl, "grdSearchResults")
    End Function

    ''' <summary>Selects a task's tree node, letting the tree finish loading first when the program has just started.</summary>
    Private Shared Sub OpenTask(ByVal task As String, Optional ByVal doubleClick As Boolean = False)
        ' The 30-second deadline is checked only in the Catch filter. Once it has passed, the
        ' ArgumentException is no longer caught and reaches the test, so a task name that never
        ' appears fails after about 30 seconds rather than looping forever.
        Dim until As Date = Now.AddSeconds(30)
        Do
            Try
                ' Exit Sub leaves the loop on the first call that does not throw. An
                ' ArgumentException is taken to mean the task's node is not yet in the tree.
                App.OpenTask(task, doubleClick)
                Exit Sub
            Catch ex As ArgumentException When Now < until
                ' DoEvents lets the main window handle pending messages so the tree can go on
                ' loading. The short sleep keeps the retry from spinning.
                Application.DoEvents()
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    ''' <summary>The cell texts of a grid column.</summary>
    Private Shared Function Column(ByVal grid As TELTANORGridNET, ByVal col As Integer) As List(Of String)
        Dim list As New List(Of String)
        ' An empty grid gives the single entry "nothing". This keeps an empty result visible in
        ' the joined strings the tests compare, instead of an empty string.
        If grid.Rows.Count = 0 Then list.Add("nothing")
        For Each r As DataGridViewRow In grid.Rows
            ' CStr of an empty cell gives Nothing, and Trim turns that into an empty string.
            ' Padding from the server's fixed-width fields is removed, so "TEST WAREHOUSE   "
            ' compares as "TEST WAREHOUSE".
            list.Add(Trim(CStr(r.Cells(col).Value)))
        Next
        Return list
    End Function

    ''' <summary>Types the given fields (name, value pairs) on a form or control.</summary>
    Private Shared Sub Fill(ByVal root As Control, ParamArray fields() As String)
        ' Pairs are read the same way as in Search; an odd last name is ignored.
        For i As Integer = 0 To fields.Length - 2 Step 2
            Dim c As Control = App.Find(Of Control)(root, fields(i))
            ' A check box is ticked only for the value "Y". Any other value, including an empty
            ' one, clears it, as "chkSurcharge", "Y" does in the stock class tests.
            If TypeOf c Is CheckBox Then
                CType(c, CheckBox).Checked = (fields(i + 1) = "Y")
            ElseIf TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then
                ' A drop-down list cannot be typed into, so the exact item text is looked up
                ' instead. FindStringExact gives -1 when no item matches, and an index of -1
                ' leaves nothing selected. "Closed" and "X - Expend immediately" therefore have to
                ' match an item exactly.
                CType(c, ComboBox).SelectedIndex = CType(c, ComboBox).FindStringExact(fields(i + 1))
            Else
                ' Text boxes, editable combo boxes and other controls, such as the account boxes,
                ' get the value typed through the harness.
                App.Type(c, fields(i + 1))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the lines of a table's data file under the program's data folder, with lines
    ''' starting with "#" dropped.
    ''' </summary>
    Private Shared Function DataLines(ByVal table As String) As String()
        ' The file is read afresh on every call, so each check sees what the last save or delete
        ' wrote. Keys are matched with StartsWith on these lines.
        Return File.ReadAllLines(Path.Combine(App.DataFolder, "STRSYS." & table & ".dat")).Where(Function(l) Not l.StartsWith("#")).ToArray()
    End Function

    ''' <summary>"closed" when a maintenance screen closed, else "open:" and its status line.</summary>
    Private Shared Function Closed(ByVal f As TalveVo.frmMasterfileMaintenanceFormBase) As String
        ' After Save and Return or Delete, a disposed form means the screen accepted the action
        ' and closed. A form still open reports its status line, which is where refusals such as
        ' "Record already on file" appear.
        Return If(f.IsDisposed, "closed", "open: " & f.GetStatus())
    End Function

    ''' <summary>
    ''' A maintenance job as a user does it: Add on the main toolbar, the fields typed, Save and return;
    ''' a search; Change, the change fields typed, Save and return; Change again and Delete on the
    ''' screen's toolbar; a search after each step. Returns what the user saw at each step, and after
    ''' the change the data-file line of table that starts with key, when given.
    ''' </summary>
    Private Shared Function AddChangeDelete(Of T As TalveVo.frmMasterfileMaintenanceFormBase)(ByVal task As String, ByVal searchFields() As String, ByVal col As Integer, ByVal addFields() As String, ByVal changeFields() As String, Optional ByVal table As String = Nothing, Optional ByVal key As String = Nothing) As String
        ' Every step appends what the user would see to r, so one string comparison in the test
        ' checks the whole job. The " | " separators split the add, change and delete phases.
        Return App.Run(Function()
                           ' Messages from earlier tests are cleared so that App.AllMessages at
                           ' the end holds only this job's messages, such as the delete prompt and
                           ' the success message.
                           App.ClearMessages()
                           OpenTask(task)
                           App.Click(App.Main, "tsbAdd")
                           ' Add on the main toolbar is expected to open a maintenance screen of
                           ' type T. The form is fetched by type rather than by name.
                           Dim f As T = App.OpenForm(Of T)()
                           Fill(f, addFields)
                           App.Click(f, "tsbSaveAndReturn")
                           ' "added closed" means Save and Return succeeded. "added open: ..."
                           ' would carry the screen's complaint.
                           Dim r As String = "added " & Closed(f)
                           ' The search finds the new record; col chooses which grid column goes
                           ' into the string. For the warehouse test that is column 2, the name,
                           ' giving "found TEST WAREHOUSE".
                           Dim g As TELTANORGridNET = Search(task, searchFields)
                           r &= " found " & String.Join(",", Column(g, col))
                           ' Change works on the row the search left current. Mode must then be
                           ' DATA_CHANGE, shown as "change True".
                           f = Change(Of T)()
                           r &= " | change " & (f.Mode = DATA_FORM_MODE.DATA_CHANGE)
                           Fill(f, changeFields)
                           App.Click(f, "tsbSaveAndReturn")
                           ' g is still the grid from the search before the change. Its text is
                           ' read again after the save, so "grid RENAMED WAREHOUSE" shows the
                           ' results grid was refreshed without a new search.
                           r &= " saved " & Closed(f) & " grid " & String.Join(",", Column(g, col))
                           ' When a table is given, the file line whose start is key is found, and
                           ' the 48 characters following the key are trimmed and added. For the
                           ' warehouse site test the key "00102270001" is built from "001",
                           ' warehouse 02, FY 27 and site 0001. The text after it shows the typed
                           ' objects 4100–4199 and 4300–4399 and the chosen modes.
                           If table IsNot Nothing Then r &= " on file " & DataLines(table).FirstOrDefault(Function(l) l.StartsWith(key)).Substring(key.Length, 48).Trim()
                           ' A fresh search after the change checks that the saved value also
                           ' comes back from the server, not only in the grid that was refreshed.
                           g = Search(task, searchFields)
                           r &= " found " & String.Join(",", Column(g, col))
                           f = Change(Of T)()
                           ' Delete is pressed on the maintenance screen's own toolbar. The
                           ' confirmation prompt goes into the harness messages, which is why the
                           ' expected strings contain the Deleted text.
                           App.Click(f, "tsbDelete")
                           ' The old grid's row count is read before any new search, so "grid 0"
                           ' shows the deleted row was also removed from the results on screen.
                           r &= " | deleted " & Closed(f) & " grid " & g.Rows.Count
                           g = Search(task, searchFields)
                           ' AllMessages follows the last search. The expected tail is the delete
                           ' prompt and then "<TABLE> record deleted successfully", joined by " |
                           ' ".
                           r &= " found " & g.Rows.Count & " | " & App.AllMessages()
                           ' If the delete left the screen open, it is closed here so the next
                           ' test starts with no maintenance screen showing.
                           If Not f.IsDisposed Then f.Close()
                           Return r
                       End Function)
    End Function

    ''' <summary>Inspect on the main toolbar, then Change on the screen's own toolbar.</summary>
    Private Shared Function Change(Of T As TalveVo.frmMasterfileMaintenanceFormBase)() As T
        ' Inspect opens the screen for the current search row in inspect mode. Change then
        ' switches that same screen to change mode, so a search must have left a row current
        ' first.
        App.Click(App.Main, "tsbInspect")
        Dim f As T = App.OpenForm(Of T)()
        App.Click(f, "tsbChange")
        Return f
    End Function

    ''' <summary>
    ''' The delete confirmation prompt as it shows among the messages. It sits between the final
    ''' "found 0" and the table's success message in each expected string.
    ''' </summary>
    Private Const Deleted As String = " | Are you sure you want to delete this record? | "

    <Fact>
    Public Sub WarehouseAddChangeDelete()
        ' Warehouse 9 is searched as 09 to 09, so the From/To boxes take the padded two-digit key.
        ' Column 2 holds the name.
        Dim s As String = AddChangeDelete(Of TalveVo.frmWarehouseInfo)("WHUPDT", {"txtFrom", "09", "txtTo", "09"}, 2, {"txtNo", "9", "txtName", "TEST WAREHOUSE", "txtAbbrev", "TESTWH"}, {"txtName", "RENAMED WAREHOUSE"})
        Assert.Equal("added closed found TEST WAREHOUSE | change True saved closed grid RENAMED WAREHOUSE found RENAMED WAREHOUSE | deleted closed grid 0 found 0" & Deleted & "WAREHOUSE record deleted successfully", s)
    End Sub

    <Fact>
    Public Sub LocatorAddChangeDelete()
        ' The locator search is given only a From of Z-99 in warehouse 01. The grid is expected to
        ' list just the new bin in column 1.
        Dim s As String = AddChangeDelete(Of TalveVo.frmWarehouseLocatorInfo)("WLUPDT", {"txtWarehouse", "01", "txtFrom", "Z-99"}, 1, {"txtWH", "01", "txtNo", "Z-99", "txtName", "TEST BIN", "txtAbbrev", "TB"}, {"txtName", "RENAMED BIN"})
        Assert.Equal("added closed found TEST BIN | change True saved closed grid RENAMED BIN found RENAMED BIN | deleted closed grid 0 found 0" & Deleted & "WHOUSE_LOCATOR record deleted successfully", s)
    End Sub

    <Fact>
    Public Sub WarehouseSiteAddChangeDelete()
        ' Column 3 shows the site's name, ADMINISTRATION CENTER, which stays the same through the
        ' change. The change is checked on file instead: objects 4300–4399, GL mode X and the
        ' level-1 box ticked.
        Dim s As String = AddChangeDelete(Of TalveVo.frmWarehouseSiteInfo)("WSUPDT", {"txtWarehouse", "02", "txtFY", "27", "txtFrom", "0001", "txtTo", "0001"}, 3, {"txtWH", "02", "txtFY", "27", "txtSiteNo", "1", "txtFrObject_1", "4100", "txtToObject_1", "4199"}, {"txtFrObject_2", "4300", "txtToObject_2", "4399", "cmbGLMode", "X - Expend immediately", "chkLevel_1", "Y"}, "WHOUSE_SITE", "00102270001")
        Assert.Equal("added closed found ADMINISTRATION CENTER | change True saved closed grid ADMINISTRATION CENTER on file XYNN4100    4300            4199    4399 found ADMINISTRATION CENTER | deleted closed grid 0 found 0" & Deleted & "WHOUSE_SITE record deleted successfully", s)
    End Sub

    <Fact>
    Public Sub SiteAddChangeDelete()
        ' Site 999 is searched as 0999, the four-digit form the site search pads to.
        Dim s As String = AddChangeDelete(Of TalveVo.frmSiteInfo)("SIUPDT", {"txtFrom", "0999", "txtTo", "0999"}, 2, {"txtNo", "999", "txtName", "TEST SCHOOL", "txtAbbrev", "TEST"}, {"txtName", "RENAMED SCHOOL"})
        Assert.Equal("added closed found TEST SCHOOL | change True saved closed grid RENAMED SCHOOL found RENAMED SCHOOL | deleted closed grid 0 found 0" & Deleted & "SITE record deleted successfully", s)
    End Sub

    <Fact>
    Public Sub StockClassAddChangeDelete()
        ' The change sets the surcharge from 5 to 7.5. On file the percent shows after the "Y"
        ' flag as 0075000, which is 7.5 written with four implied decimal places in seven digits.
        Dim s As String = AddChangeDelete(Of TalveVo.frmStockClassInfo)("SCUPDT", {"txtWarehouse", "01", "txtFrom", "99", "txtTo", "99"}, 1, {"txtWH", "01", "txtNo", "99", "txtName", "TEST CLASS", "txtAbbrev", "TC", "chkSurcharge", "Y", "txtSurchargePct", "5"}, {"txtName", "RENAMED CLASS", "txtSurchargePct", "7.5"}, "STOCK_CLASS", "0010010199")
        Assert.Equal("added closed found TEST CLASS | change True saved closed grid RENAMED CLASS on file RENAMED CLASS                 TC        Y0075000 found RENAMED CLASS | deleted closed grid 0 found 0" & Deleted & "STOCK_CLASS record deleted successfully", s)
    End Sub

    ''' <summary>A stock class's override account typed as a pseudo code (F7 in the box) is shown and saved as its account.</summary>
    <Fact>
    Public Sub StockClassOverrideAccountByPseudoCode()
        ' Reflection calls Control.OnKeyDown, which is protected, on the account box. This sends
        ' F7 as though pressed there, putting the box into pseudo-code entry before "SUPPLY" is
        ' typed.
        Dim s As String = App.Run(Function()
                                      OpenTask("SCUPDT")
                                      App.Click(App.Main, "tsbAdd")
                                      Dim f As TalveVo.frmStockClassInfo = App.OpenForm(Of TalveVo.frmStockClassInfo)()
                                      Fill(f, "txtWH", "01", "txtNo", "97", "txtName", "PSEUDO CLASS", "txtAbbrev", "PC")
                                      Dim acct As TELTANORAccountClass = App.Find(Of TELTANORAccountClass)(f, "acctWHOverrideSC")
                                      acct.Focus()
                                      GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(acct, New Object() {New KeyEventArgs(Keys.F7)})
                                      App.Type(acct, "SUPPLY")
                                      ' After typing, the box is expected to show the resolved
                                      ' account 100-110-4100-00 with PseudoMode back to False.
                                      ' Both are captured before saving.
                                      Dim r As String = acct.Text & " " & acct.PseudoMode & " "
                                      App.Click(f, "tsbSaveAndReturn")
                                      ' In the saved stock class line for key 0010010197, twelve
                                      ' characters from offset 59 hold the override account
                                      ' without dashes, 100110410000.
                                      Return r & Closed(f) & " " & DataLines("STOCK_CLASS").First(Function(l) l.StartsWith("0010010197")).Substring(59, 12)
                                  End Function)
        Assert.Equal("100-110-4100-00 False closed 100110410000", s)
    End Sub

    <Fact>
    Public Sub StockSiteAddChangeDelete()
        ' The change list is empty, so this job saves with no edits. Stock 103 is searched as
        ' 000103 and site 201 as 0201, and column 4 shows the site number.
        Dim s As String = AddChangeDelete(Of TalveVo.frmStockSiteInfo)("SSUPDT", {"txtWarehouse", "01", "txtFY", "27", "txtStockNo", "000103", "txtFrom", "0201", "txtTo", "0201"}, 4, {"txtWH", "01", "txtFY", "27", "txtStockNo", "103", "txtSiteNo", "201"}, {})
        Assert.Equal("added closed found 0201 | change True saved closed grid 0201 found 0201 | deleted closed grid 0 found 0" & Deleted & "STOCK_SITE record deleted successfully", s)
    End Sub

    ''' <summary>FY control of WH 01 FY 28: added open, closed after the status dialog (the years around it shown), deleted.</summary>
    <Fact>
    Public Sub FYControlAddChangeDelete()
        ' dlg collects what the status dialog showed. The handler fills it on the UI side while
        ' AddChangeDelete runs.
        Dim dlg As String = ""
        ' Returning True tells the harness the dialog was handled. Returning False leaves any
        ' other dialog to the harness's default, which cancels it.
        App.DialogHandler = Function(d As Form)
                                If TypeOf d Is TalveVo.dlgFYStatus Then
                                    ' Rows 2 and 3 of the status dialog show the year before and
                                    ' the year being changed. Joined, they give "2027 :Open, 2028
                                    ' :Open -> Closed (requested)".
                                    dlg = App.Find(Of Label)(d, "lblFY_2").Text & App.Find(Of Label)(d, "lblStatus_2").Text & ", " & App.Find(Of Label)(d, "lblFY_3").Text & App.Find(Of Label)(d, "lblStatus_3").Text
                                    ' Setting DialogResult to OK confirms the requested status
                                    ' change, so the save carries on and the screen closes.
                                    d.DialogResult = DialogResult.OK
                                    Return True
                                End If
                                Return False
                            End Function
        Dim s As String
        Try
            s = AddChangeDelete(Of TalveVo.frmFYControlInfo)("FCUPDT", {"txtFY", "28", "txtFrom", "01", "txtTo", "01"}, 3, {"txtFY", "28"}, {"cmbStatus", "Closed"})
        Finally
            ' The handler is removed even when the job throws, so later tests get the default
            ' cancel behaviour again.
            App.DialogHandler = Nothing
        End Try
        ' A new FY control record starts as Open. Choosing Closed in cmbStatus, confirmed through
        ' the dialog above, shows as Closed in both the refreshed grid and the new search.
        Assert.Equal("added closed found Open | change True saved closed grid Closed found Closed | deleted closed grid 0 found 0" & Deleted & "FY_CONTROL record deleted successfully", s)
        Assert.Equal("2027 :Open, 2028 :Open -> Closed (requested)", dlg)
    End Sub

    ''' <summary>Warehouse parameters of WH 02 FY 27: changed, refused as a second add, deleted and added again.</summary>
    <Fact>
    Public Sub WarehouseParmsChangeDeleteAdd()
        Dim s As String = App.Run(Function()
                                      App.ClearMessages()
                                      ' WH 02 FY 27 is searched several times, so the search
                                      ' fields are kept in one array.
                                      Dim find() As String = {"txtFY", "27", "txtFrom", "02", "txtTo", "02"}
                                      Dim g As TELTANORGridNET = Search("WPUPDT", find)
                                      Dim r As String = "found " & String.Join(",", Column(g, 1))
                                      Dim f As TalveVo.frmStoresSystemInfo = Change(Of TalveVo.frmStoresSystemInfo)()
                                      Fill(f, "txtDefaultPurchaseTax", "7.25")
                                      App.Click(f, "tsbSaveAndReturn")
                                      ' In the parameters line, eight characters from offset 74
                                      ' hold the default purchase tax. Typing 7.25 stores
                                      ' 0072500+, a signed figure with four implied decimals.
                                      r &= " | changed " & Closed(f) & " " & WHParms("02").Substring(74, 8)
                                      App.Click(App.Main, "tsbAdd")
                                      f = App.OpenForm(Of TalveVo.frmStoresSystemInfo)()
                                      Fill(f, "txtWH", "02", "txtFY", "27")
                                      ' Save and Stay keeps the screen open, so its status can be
                                      ' read. Adding WH 02 FY 27 again must be refused, because
                                      ' that record already exists.
                                      App.Click(f, "tsbSaveAndStay")
                                      r &= " | second add: " & f.GetStatus()
                                      ' The dirty flag is cleared before Close so the refused add
                                      ' is dropped without asking about unsaved changes.
                                      f.ClearDirtyFlag()
                                      f.Close()
                                      ' Change opens on the search row that is still current from
                                      ' the first search.
                                      f = Change(Of TalveVo.frmStoresSystemInfo)()
                                      App.Click(f, "tsbDelete")
                                      ' After the delete, a new search finds 0 rows and WHParms
                                      ' finds no line, so the record is gone from both the server
                                      ' and the file.
                                      r &= " | deleted " & Closed(f) & " " & Search("WPUPDT", find).Rows.Count & " " & (WHParms("02") Is Nothing)
                                      App.Click(App.Main, "tsbAdd")
                                      f = App.OpenForm(Of TalveVo.frmStoresSystemInfo)()
                                      ' The add supplies every field needed to rebuild the record,
                                      ' including the GL offsets and the eight accounts. With only
                                      ' the keys the save would not restore a usable parameter
                                      ' record; tax 6.5 becomes 0065000+.
                                      Fill(f, "txtWH", "02", "txtFY", "27", "txtSurchargePct", "3", "txtDefaultPurchaseTax", "6.5", "txtDaysAllowed", "30",
                                           "txtAdjGLOffset", "1400", "txtRctGLOffset", "1400", "txtNsiGLOffset", "4920",
                                           "acctWHAS", "100-000-1400-00", "acctWHSC", "100-000-4900-00", "acctWHRF", "100-000-4910-00", "acctWHRV", "100-000-4920-00",
                                           "acctSCSC", "100-000-4900-00", "acctSCRF", "100-000-4910-00", "acctSISC", "100-000-4900-00", "acctSIRF", "100-000-4910-00")
                                      App.Click(f, "tsbSaveAndReturn")
                                      ' Re-adding must give exactly one row again, and the new
                                      ' line must carry the tax just typed.
                                      r &= " | added " & Closed(f) & " " & Search("WPUPDT", find).Rows.Count & " " & WHParms("02").Substring(74, 8)
                                      Return r & " | " & App.AllMessages()
                                  End Function)
        Assert.Equal("found 02 | changed closed 0072500+ | second add: A record already exists for this Warehouse/FY | deleted closed 0 True | added closed 1 0065000+" & Deleted & "STORES_SYSTEM record deleted successfully", s)
    End Sub

    ''' <summary>Warehouse parameters of WH 01 FY 27 saved with nothing changed: the record stays as it was (but its change stamps), and an issue can be added after.</summary>
    <Fact>
    Public Sub WarehouseParmsSavedUnchangedStayAsTheyWere()
        ' Snapshots are taken in separate App.Run calls before and after, so the file is read
        ' outside the UI steps being checked.
        Dim before As String = App.Run(Function() WHParms("01"))
        Dim s As String = App.Run(Function()
                                      App.ClearMessages()
                                      Search("WPUPDT", "txtFY", "27", "txtFrom", "01", "txtTo", "01")
                                      Dim f As TalveVo.frmStoresSystemInfo = Change(Of TalveVo.frmStoresSystemInfo)()
                                      ' Saved straight after Change, with no field edited.
                                      App.Click(f, "tsbSaveAndReturn")
                                      Dim r As String = Closed(f)
                                      ' Starting an issue add after the save checks that the
                                      ' parameters still work for issues. "closed | " means the
                                      ' save closed the screen and no message was raised,
                                      ' including by the issue screen.
                                      OpenTask("ISUPDT")
                                      App.Click(App.Main, "tsbAdd")
                                      Dim iss As TalveVo.frmIssuesInfo = App.OpenForm(Of TalveVo.frmIssuesInfo)()
                                      ' Set so the issue screen closes without asking about saving
                                      ' the add it was opened for.
                                      iss.SkipAskingForSavedChanges = True
                                      iss.Close()
                                      Return r & " | " & App.AllMessages()
                                  End Function)
        Dim after As String = App.Run(Function() WHParms("01"))
        Assert.Equal("closed | ", s)
        ' Everything but the last 24 characters of the line must match. Only that tail, the change
        ' stamps, may differ after a save with no changes.
        Assert.Equal(before.Substring(0, before.Length - 24), after.Substring(0, after.Length - 24))
    End Sub

    ''' <summary>The data-file line of a warehouse's FY 27 parameters, or Nothing.</summary>
    Private Shared Function WHParms(ByVal wh As String) As String
        ' The key is "001", the warehouse and the year 27. FirstOrDefault gives Nothing when the
        ' warehouse has no FY 27 line, which the delete step relies on.
        Return DataLines("STORES_SYSTEM").FirstOrDefault(Function(l) l.StartsWith("001" & wh & "27"))
    End Function

    ''' <summary>Program options and odometers: the pick-list odometer changed (and put back), a new year's odometers added, a year on file refused.</summary>
    <Fact>
    Public Sub OdometersChangeAndAdd()
        Dim s As String = App.Run(Function()
                                      App.ClearMessages()
                                      ' The odometer screen is opened by double-clicking its task
                                      ' node rather than through Add. The screen opens showing the
                                      ' current year.
                                      OpenTask("STPROD", True)
                                      Dim f As TalveVo.frmStprodInfo = App.OpenForm(Of TalveVo.frmStprodInfo)()
                                      Dim was As String = App.Find(Of Control)(f, "txtPLUPDT_OD").Text
                                      ' Odometer lines are "001", the two-digit year, a two-letter
                                      ' kind and the six-digit value. "00127PL" & was therefore
                                      ' checks that the pick-list value on screen is the one on
                                      ' file.
                                      Dim r As String = App.Find(Of Control)(f, "txtFY").Text & " " & DataLines("ODOMETER").Contains("00127PL" & was)
                                      App.Click(f, "tsbChange")
                                      Fill(f, "txtPLUPDT_OD", "000123")
                                      ' Save and Stay writes 000123 while keeping the screen open.
                                      ' The value shown first is then typed back and saved, so the
                                      ' shared data is left as it was.
                                      App.Click(f, "tsbSaveAndStay")
                                      r &= " | changed " & String.Join(",", DataLines("ODOMETER").Where(Function(l) l.StartsWith("00127PL")))
                                      Fill(f, "txtPLUPDT_OD", was)
                                      App.Click(f, "tsbSaveAndReturn")
                                      r &= " " & Closed(f) & " " & DataLines("ODOMETER").Contains("00127PL" & was)
                                      OpenTask("STPROD", True)
                                      f = App.OpenForm(Of TalveVo.frmStprodInfo)()
                                      ' Add on the screen's own toolbar; typing year 27 is refused
                                      ' at once in the status line, because that year already has
                                      ' odometers.
                                      App.Click(f, "tsbAdd")
                                      Fill(f, "txtFY", "27")
                                      r &= " | add 27: " & f.GetStatus()
                                      ' Year 28 gets one line for each odometer: IS, PL and SO
                                      ' with the given values, read back in file order.
                                      Fill(f, "txtFY", "28", "txtISUPDT_OD", "000500", "txtPLUPDT_OD", "000600", "txtSOUPDT_OD", "000700")
                                      App.Click(f, "tsbSaveAndReturn")
                                      r &= " | added " & Closed(f) & " " & String.Join(",", DataLines("ODOMETER").Where(Function(l) l.StartsWith("00128")))
                                      If Not f.IsDisposed Then f.Close()
                                      Return r & " | " & App.AllMessages()
                                  End Function)
        Assert.Equal("27 True | changed 00127PL000123 closed True | add 27: This FY already has odometer data | added closed 00128IS000500,00128PL000600,00128SO000700 | ", s)
    End Sub

    ''' <summary>A new year's odometers with the issue odometer left blank: the other two are added.</summary>
    <Fact>
    Public Sub OdometersAddWithTheFirstOneBlank()
        Dim s As String = App.Run(Function()
                                      OpenTask("STPROD", True)
                                      Dim f As TalveVo.frmStprodInfo = App.OpenForm(Of TalveVo.frmStprodInfo)()
                                      App.Click(f, "tsbAdd")
                                      ' The issue odometer is typed as an empty string. Only the
                                      ' PL and SO lines for year 33 are expected, so a blank value
                                      ' writes no line and does not block the others.
                                      Fill(f, "txtFY", "33", "txtISUPDT_OD", "", "txtPLUPDT_OD", "000610", "txtSOUPDT_OD", "000710")
                                      App.Click(f, "tsbSaveAndReturn")
                                      Dim r As String = Closed(f) & " " & String.Join(",", DataLines("ODOMETER").Where(Function(l) l.StartsWith("00133")))
                                      If Not f.IsDisposed Then f.Close()
                                      Return r
                                  End Function)
        Assert.Equal("closed 00133PL000610,00133SO000710", s)
    End Sub

    ''' <summary>A From/To search returns just the records in the key range, in key order.</summary>
    <Fact>
    Public Sub SearchReturnsTheKeyRangeInKeyOrder()
        ' From 1 to 101 gives sites 0001 and 0101, and 101 to 201 gives 0101 and 0201. Short
        ' entries are padded to the four-digit key, and both ends of the range are included.
        Dim s As String = App.Run(Function() String.Join(",", Column(Search("SIUPDT", "txtFrom", "1", "txtTo", "101"), 1)) & " | " &
                                             String.Join(",", Column(Search("SIUPDT", "txtFrom", "101", "txtTo", "201"), 1)))
        Assert.Equal("0001,0101 | 0101,0201", s)
    End Sub

    ''' <summary>Search pressed again while the warehouses still load: the grid shows the new results once, with no empty or stale rows.</summary>
    <Fact>
    Public Sub SearchPressedAgainWhileLoadingShowsTheResultsOnce()
        Dim s As String = App.Run(Function()
                                      ' Empty From and To give the full warehouse list. This first
                                      ' complete result is the reference for the grid after the
                                      ' second press.
                                      Dim g As TELTANORGridNET = Search("WHUPDT", "txtFrom", "", "txtTo", "")
                                      Dim expected As String = String.Join(",", Column(g, 1))
                                      Dim status As ToolStripItem = App.Find(Of StatusStrip)(App.Main, "ssStatus").Items("sspMessage")
                                      Dim pressed As Boolean = False
                                      ' The status line's text changes as rows load. When it first
                                      ' reads "Displaying 2 of", loading is under way, and a
                                      ' second Search click is queued once.
                                      Dim again As EventHandler = Sub(sender, e)
                                                                      If Not pressed AndAlso status.Text.StartsWith("Displaying 2 of") Then
                                                                          pressed = True
                                                                          ' BeginInvoke queues the click rather than running
                                                                          ' it inside the TextChanged event, so it happens
                                                                          ' while the first search is still loading.
                                                                          App.Main.BeginInvoke(New MethodInvoker(Sub() App.Click(App.Main, "tsbSearch")))
                                                                      End If
                                                                  End Sub
                                      AddHandler status.TextChanged, again
                                      Try
                                          App.Click(App.Main, "tsbSearch")
                                      Finally
                                          RemoveHandler status.TextChanged, again
                                      End Try
                                      ' Every row must carry a Tag, and the names must equal the
                                      ' reference list. An empty or leftover row from the
                                      ' interrupted load would break one of the two checks.
                                      Dim tagged As Integer = g.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Tag IsNot Nothing)
                                      Return pressed & " " & (String.Join(",", Column(g, 1)) = expected) & " " & (tagged = g.Rows.Count)
                                  End Function)
        Assert.Equal("True True True", s)
    End Sub

    ''' <summary>Inspect from the main toolbar, then the screen's own First/Next/Last buttons walk the search results.</summary>
    <Fact>
    Public Sub MaintenanceScreenWalksTheSearchResults()
        Dim s As String = App.Run(Function()
                                      Search("SIUPDT", "txtFrom", "", "txtTo", "")
                                      ' Inspect opens the current search row, the first site, in
                                      ' inspect mode. Save and Return is disabled there, shown as
                                      ' "True False".
                                      App.Click(App.Main, "tsbInspect")
                                      Dim f As TalveVo.frmSiteInfo = App.OpenForm(Of TalveVo.frmSiteInfo)()
                                      Dim name As Control = App.Find(Of Control)(f, "txtName")
                                      Dim r As String = (f.Mode = DATA_FORM_MODE.DATA_INSPECT) & " " & App.Find(Of ToolStripItem)(f, "tsbSaveAndReturn").Enabled & " " & name.Text
                                      ' Next, Last and First walk the same search results: first
                                      ' site, second, last, then back to the first.
                                      App.Click(f, "tsbNext")
                                      r &= ", " & name.Text
                                      App.Click(f, "tsbLast")
                                      r &= ", " & name.Text
                                      App.Click(f, "tsbFirst")
                                      r &= ", " & name.Text
                                      f.Close()
                                      Return r
                                  End Function)
        Assert.Equal("True False ADMINISTRATION CENTER, LINCOLN ELEMENTARY SCHOOL, WASHINGTON HIGH SCHOOL, ADMINISTRATION CENTER", s)
    End Sub

    ''' <summary>Saves refused: a surcharge over 100 %, a warehouse already on file, a status change not confirmed.</summary>
    <Fact>
    Public Sub MaintenanceSavesRefused()
        Dim s As String = App.Run(Function()
                                      App.ClearMessages()
                                      OpenTask("SCUPDT")
                                      App.Click(App.Main, "tsbAdd")
                                      Dim sc As TalveVo.frmStockClassInfo = App.OpenForm(Of TalveVo.frmStockClassInfo)()
                                      ' A 150 percent surcharge is refused as it is typed. The
                                      ' status reports the over-100 rule and the box is left
                                      ' empty, shown as "[]".
                                      Fill(sc, "txtWH", "01", "txtNo", "98", "txtName", "TOO DEAR", "txtAbbrev", "TD", "chkSurcharge", "Y", "txtSurchargePct", "150")
                                      Dim r As String = sc.GetStatus() & " [" & App.Find(Of Control)(sc, "txtSurchargePct").Text & "] "
                                      ' Saving with the percentage empty is refused as well, this
                                      ' time with the message asking for the percentage.
                                      App.Click(sc, "tsbSaveAndReturn")
                                      r &= Closed(sc)
                                      sc.ClearDirtyFlag()
                                      sc.Close()
                                      OpenTask("WHUPDT")
                                      App.Click(App.Main, "tsbAdd")
                                      Dim wh As TalveVo.frmWarehouseInfo = App.OpenForm(Of TalveVo.frmWarehouseInfo)()
                                      ' Warehouse 1 is already on file, so the add is refused and
                                      ' the screen stays open with the server's message.
                                      Fill(wh, "txtNo", "1", "txtName", "SECOND CENTRAL", "txtAbbrev", "CENTRAL2")
                                      App.Click(wh, "tsbSaveAndReturn")
                                      r &= " | " & Closed(wh)
                                      wh.ClearDirtyFlag()
                                      wh.Close()
                                      ' The status dialog is cancelled (the harness cancels dialogs nobody handles).
                                      Search("FCUPDT", "txtFY", "26", "txtFrom", "01", "txtTo", "01")
                                      Dim fc As TalveVo.frmFYControlInfo = Change(Of TalveVo.frmFYControlInfo)()
                                      ' Changing FY 26 of WH 01 to Open raises the status dialog.
                                      ' The harness cancels it, so the save stops and the screen
                                      ' stays open.
                                      Fill(fc, "cmbStatus", "Open")
                                      App.Click(fc, "tsbSaveAndReturn")
                                      ' Offset 7 of the FY control line, after the seven-character
                                      ' key "0010126", holds the status. It is still "C", so the
                                      ' cancelled change was not written.
                                      r &= " | " & Closed(fc) & " " & DataLines("FY_CONTROL").First(Function(l) l.StartsWith("0010126")).Substring(7, 1)
                                      fc.ClearDirtyFlag()
                                      fc.Close()
                                      Return r
                                  End Function)
        Assert.Equal("Percent value can't be greater than 100 [] open: Please specify the surcharge percentage | open: Failed to add WAREHOUSE record. Record already on file | open: The status change was cancelled C", s)
    End Sub

    ''' <summary>
    ''' A second request started by a UI event while a request waits for its answer: the waiting request
    ''' still returns its own answer (a credit search, an order change, a stock change, a receipt search).
    ''' </summary>
    <Fact>
    Public Sub ARequestStartedWhileAnotherWaitsKeepsTheAnswersApart()
        Dim s As String = App.Run(Function()
                                      Dim nested As String = Nothing
                                      ' whileWaiting queues second on the main window with
                                      ' BeginInvoke, then runs first. The expected answers show
                                      ' second running while first waits. Each call must still get
                                      ' its own answer, with second's shown in parentheses.
                                      Dim whileWaiting As Func(Of Func(Of String), Func(Of String), String) =
                                          Function(first, second)
                                              App.Main.BeginInvoke(New MethodInvoker(Sub() nested = second()))
                                              Return first() & " (" & nested & ")"
                                          End Function
                                      Dim credits As Func(Of String, String) =
                                          Function(issueNo)
                                              ' Credits for an issue in WH 01 FY 27. No records
                                              ' gives "none", and otherwise the count, so the
                                              ' issue made below shows "1 credit" and issue 999999
                                              ' shows "none".
                                              Dim r() As TalveVo.MasterfileBroker.CREDITRecord = TalveVo.MasterfileBroker.GetCreditRecordsForIssue(App.SocketProxy, New TalveVo.MasterfileBroker.MasterfileGetParms.CreditsGetParms("001", "01", "27", issueNo, Nothing, Nothing, Nothing))
                                              Return If(r Is Nothing, "none", r.Length & " credit")
                                          End Function
                                      ' Deleting order 999997 is the nested request in two of the
                                      ' checks. Its server message is expected to report the order
                                      ' as not on file.
                                      Dim deleteOrder As Func(Of String) = Function() TalveVo.MasterfileBroker.DeleteOrderRecord(App.SocketProxy, New TalveVo.MasterfileBroker.DeleteOrderRequestParms("001", "01", "27", "999997")).ServerMessage
                                      ' An issue of its own with a credit on its line.
                                      Dim iss As New TELTANORSystem.Databases.STRSYS.ISSUE(App.SocketProxy.ServerDataType)
                                      ' No is left empty on the new issue, and the number is read
                                      ' back from the add's result on the next lines.
                                      iss.DiNo = "001" : iss.WhNo = "01" : iss.YrNo = "27" : iss.No = "" : iss.SiteNo = "0201" : iss.SiDist = "001"
                                      iss.Desc = "NESTED REQUESTS" : iss.DateStamp = Date.Today : iss.GlMode = "X" : iss.AcctControl = "3"
                                      Dim it As New TELTANORSystem.Databases.STRSYS.ISSUE_ITEM(App.SocketProxy.ServerDataType)
                                      it.DiNo = "001" : it.WhNo = "01" : it.YrNo = "27" : it.LineNo = "0001" : it.SkNo = "000101" : it.SiteNo = "0201"
                                      it.OrderAmt = 2 : it.UnitPrice = 1.25 : it.Status = "X" : it.Acctclass = "100120410000"
                                      Dim rec As New TalveVo.MasterfileBroker.ISSUERecord(iss)
                                      rec.ItemRecords = {New TalveVo.MasterfileBroker.ISSUE_ITEMRecord(it)}
                                      ' The issue and its one line are added in one call. The new
                                      ' issue number from the returned record is used for the
                                      ' credit and for the credit search.
                                      Dim no As String = CType(TalveVo.MasterfileBroker.AddChangeIssueRecord(App.SocketProxy, rec, New TalveVo.MasterfileBroker.ISSUERecord(), TalveVo.MasterfileBroker.MasterfileCommitOperation.Add).UpdatedOrAddedOrDeletedRecord, TalveVo.MasterfileBroker.ISSUERecord).IssueNo
                                      Dim cr As New TalveVo.MasterfileBroker.CREDITRecord() With {.Dist = "001", .WH = "01", .FY = "27", .IssueNo = no, .LineNo = "0001", .SkNo = "000101", .SiteNo = "0201", .QtyOrdered = 1, .CreditDate = Date.Today}
                                      Dim added As String = TalveVo.MasterfileBroker.AddChangeCreditRecord(App.SocketProxy, cr, New TalveVo.MasterfileBroker.CREDITRecord(), TalveVo.MasterfileBroker.MasterfileCommitOperation.Add).SaveResult.IsSuccessful & " | "
                                      Dim order As New TalveVo.MasterfileBroker.STORES_ORDERRecord() With {.OrderNo = "999998"}
                                      Dim receipts As Func(Of String) = Function() TalveVo.MasterfileBroker.GetReceiptRecords(App.SocketProxy, New TalveVo.MasterfileBroker.MasterfileGetParms.ReceiptDetailsGetParms("001", "01", "27", "000001", "0001")).Length & " receipt"
                                      Return added & whileWaiting(Function() credits(no), Function() credits("999999")) & " | " &
                                             whileWaiting(Function() TalveVo.MasterfileBroker.AddChangeOrderHeaderRecord(App.SocketProxy, New TalveVo.MasterfileBroker.MasterfileAddChangeDeleteRequestParms(order), New TalveVo.MasterfileBroker.STORES_ORDERRecord(), TalveVo.MasterfileBroker.MasterfileCommitOperation.Change).ServerMessage, deleteOrder) & " | " &
                                             whileWaiting(Function() TalveVo.MasterfileBroker.AddChangeStockRecord(App.SocketProxy, New TalveVo.MasterfileBroker.MasterfileAddChangeDeleteRequestParms(New TalveVo.MasterfileBroker.STOCKRecord()), False, New TalveVo.MasterfileBroker.STOCKRecord(), TalveVo.MasterfileBroker.MasterfileCommitOperation.Change).ServerMessage, deleteOrder) & " | " &
                                             whileWaiting(receipts, Function() If(TalveVo.MasterfileBroker.GetReceiptDetails(App.SocketProxy, New TalveVo.MasterfileBroker.ReceiptDetailsGetParms("001", "01", "27", "999999", "0001")) Is Nothing, "none", "found"))
                                  End Function)
        Assert.Equal("True | 1 credit (none) | Order 999998 not on file (Order 999997 not on file) | Stock number missing (Order 999997 not on file) | 1 receipt (none)", s)
    End Sub

End Class

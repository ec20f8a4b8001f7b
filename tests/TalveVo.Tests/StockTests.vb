Imports TELTANORSystem.GUI.Controls

''' <summary>The stock jobs: stock item maintenance, stock lookup, stock tracking, adjustments and transfers.</summary>
<Collection("Program")>
Public Class StockTests

#Region "Helpers"

    ''' <summary>Opens the stock item search (SKUPDT) and searches for one stock number; returns the search control.</summary>
    Private Shared Function SearchStock(ByVal stockNo As String, Optional ByVal status As Integer = 0) As Control
        ' The search control belongs to the main window and keeps its field values between calls.
        ' Fields this helper does not set, such as description or warehouse, still apply from
        ' earlier use.
        App.OpenTask("SKUPDT")
        Dim ctrl As Control = CType(App.Main.CurrVisibleSearchControl, Control)
        ' From and to are set to the same number, so the search covers that one stock number. The
        ' text is assigned directly instead of typed.
        App.Find(Of TextBox)(ctrl, "txtStockNoFrom_1").Text = stockNo
        App.Find(Of TextBox)(ctrl, "txtStockNoTo_1").Text = stockNo
        ' Index 0 finds active items. The deactivation test shows that index 1 finds an item once
        ' it is deactivated.
        App.Find(Of ComboBox)(ctrl, "cmbStatus").SelectedIndex = status
        ' Search is clicked on the main toolbar. Callers then use the main toolbar's Inspect or
        ' Change, which act on the result of this search.
        App.Click(App.Main, "tsbSearch")
        Return ctrl
    End Function

    Private Shared Function Grid(ByVal ctrl As Control) As TELTANORGridNET
        Return App.Find(Of TELTANORGridNET)(ctrl, "grdSearchResults")
    End Function

    ''' <summary>Adds a stock item through the stock item screen (class 01, locator A-01-01, UOO/UOI EA 1:1).</summary>
    Private Shared Function AddStockItem(ByVal stockNo As String, ByVal desc As String, ByVal begInventory As String, ByVal begAup As String) As TalveVo.frmStockItemInfo
        App.OpenTask("SKUPDT")
        App.Click(App.Main, "tsbAdd")
        ' The Add button opens a new stock item form, which is picked up as an open form.
        Dim f As TalveVo.frmStockItemInfo = App.OpenForm(Of TalveVo.frmStockItemInfo)()
        App.Type(App.Find(Of Control)(f, "txtSCNo"), "01")
        App.Type(App.Find(Of Control)(f, "txtStockNo"), stockNo)
        App.Type(App.Find(Of Control)(f, "txtDescription"), desc)
        App.Type(App.Find(Of Control)(f, "txtPrimaryWHLoc_1"), "A-01-01")
        App.Type(App.Find(Of Control)(f, "txtUnitOrderDesc"), "EA")
        App.Type(App.Find(Of Control)(f, "txtRatioUOO"), "1")
        App.Type(App.Find(Of Control)(f, "txtToUOI"), "1")
        App.Type(App.Find(Of Control)(f, "txtBegInventory"), begInventory)
        App.Type(App.Find(Of Control)(f, "txtBegAUP"), begAup)
        ' The form is returned unsaved and still open. Callers fill in more fields and then click
        ' tsbSaveAndReturn or tsbSaveAndStay.
        Return f
    End Function

    ''' <summary>The cells of each grid row, trimmed and joined by commas.</summary>
    Private Shared Function Rows(ByVal g As DataGridView) As List(Of String)
        ' Convert.ToString turns an empty cell's Nothing into "". Because every cell is trimmed
        ' and joined with commas, assertions such as ",000903,TEST FOLDER RED," match whole cells.
        Return g.Rows.Cast(Of DataGridViewRow)().Select(Function(x) String.Join(",", x.Cells.Cast(Of DataGridViewCell)().Select(Function(c) Convert.ToString(c.Value).Trim()))).ToList()
    End Function

    Private Shared Function Text(ByVal root As Object, ByVal name As String) As String
        ' Values are trimmed so padded fields compare equal to the plain text.
        Return App.Find(Of Control)(root, name).Text.Trim()
    End Function

#End Region

#Region "Stock item maintenance (SKUPDT)"

    <Fact>
    Public Sub StockItemAddedWithLongDescriptionLocatorsAndCatalogFlagIsShownAgain()
        Dim shown As String = App.Run(Function()
                                          ' The item starts with 10 on hand and an AUP of 2.5.
                                          Dim f As TalveVo.frmStockItemInfo = AddStockItem("000901", "TEST STAPLER", "10", "2.5")
                                          ' The expanded description is typed as two lines
                                          ' separated by a line break.
                                          App.Type(App.Find(Of Control)(f, "txtExpandedDesc"), "HEAVY DUTY" & vbCrLf & "20 SHEETS")
                                          App.Type(App.Find(Of Control)(f, "txtAWL_1"), "A-01-02")
                                          App.Find(Of CheckBox)(f, "chkInclude").Checked = True
                                          App.Click(f, "tsbSaveAndReturn")
                                          Dim ctrl As Control = SearchStock("000901")
                                          Dim g As TELTANORGridNET = Grid(ctrl)
                                          ' A wrong row count becomes the returned value, so it
                                          ' shows in the assertion message instead of inspecting
                                          ' the wrong row.
                                          If g.Rows.Count <> 1 Then Return g.Rows.Count & " rows"
                                          App.Click(App.Main, "tsbInspect")
                                          f = App.OpenForm(Of TalveVo.frmStockItemInfo)()
                                          ' The checkbox state is formatted as "True" or "False"
                                          ' by String.Join.
                                          Dim r As String = String.Join("|", Text(f, "txtDescription"), Text(f, "txtExpandedDesc"), Text(f, "txtAWL_1"),
                                                                        App.Find(Of CheckBox)(f, "chkInclude").Checked, Text(f, "txtAUP"))
                                          f.Close()
                                          Return r
                                      End Function)
        ' The two typed lines come back as one line, with the first padded by spaces and no line
        ' break. The AUP of 2.5 is shown with four decimals as "2.5000".
        Assert.Equal("TEST STAPLER|HEAVY DUTY                    20 SHEETS|A-01-02|True|2.5000", shown)
    End Sub

    ''' <summary>An expanded description of more than 96 lines keeps its first 96 lines.</summary>
    <Fact>
    Public Sub StockItemLongExpandedDescriptionKeepsItsFirst96Lines()
        Dim n As Integer = App.Run(Function()
                                       Dim f As TalveVo.frmStockItemInfo = AddStockItem("000961", "TEST MANY LINES", "0", "1")
                                       App.Type(App.Find(Of Control)(f, "txtExpandedDesc"), String.Join(vbCrLf, Enumerable.Range(1, 97).Select(Function(i) "LINE " & i)))
                                       App.Click(f, "tsbSaveAndReturn")
                                       ' Save and return may already have closed the form, so it
                                       ' is closed only if still open.
                                       If Not f.IsDisposed Then f.Close()
                                       ' The count is the number of STOCK_DESC lines whose key
                                       ' starts with district 001, warehouse 01 and stock 000961.
                                       Return IO.File.ReadAllLines(IO.Path.Combine(App.DataFolder, "STRSYS.STOCK_DESC.dat")).Count(Function(l) l.StartsWith("00101000961"))
                                   End Function)
        Assert.Equal(96, n)
    End Sub

    <Fact>
    Public Sub StockItemBeginningInventoryKeepsItsDecimals()
        Dim shown As String = App.Run(Function()
                                          Dim f As TalveVo.frmStockItemInfo = AddStockItem("000962", "TEST RIBBON", "7.75", "2")
                                          ' The beginning value is computed on the form before
                                          ' saving: 7.75 × 2 = 15.50.
                                          Dim typed As String = Text(f, "txtBegInventory") & "|" & Text(f, "txtBegValue")
                                          App.Click(f, "tsbSaveAndReturn")
                                          SearchStock("000962")
                                          App.Click(App.Main, "tsbInspect")
                                          f = App.OpenForm(Of TalveVo.frmStockItemInfo)()
                                          ' After saving and inspecting again, the beginning
                                          ' inventory still shows 7.75 rather than a rounded
                                          ' value.
                                          Dim r As String = typed & "|" & Text(f, "txtBegInventory")
                                          f.Close()
                                          Return r
                                      End Function)
        Assert.Equal("7.75|15.50|7.75", shown)
    End Sub

    <Fact>
    Public Sub StockItemChangeIsSaved()
        Dim row As String = App.Run(Function()
                                        App.Click(AddStockItem("000903", "TEST FOLDER", "0", "1"), "tsbSaveAndReturn")
                                        SearchStock("000903")
                                        ' Messages are cleared here so that AllMessages holds only
                                        ' what the change raises.
                                        App.ClearMessages()
                                        App.Click(App.Main, "tsbChange")
                                        Dim f As TalveVo.frmStockItemInfo = App.OpenForm(Of TalveVo.frmStockItemInfo)()
                                        ' The form's own Change button is clicked before the
                                        ' description is edited.
                                        App.Click(f, "tsbChange")
                                        App.Type(App.Find(Of Control)(f, "txtDescription"), "TEST FOLDER RED")
                                        App.Click(f, "tsbSaveAndReturn")
                                        ' Single throws unless the new search finds exactly one
                                        ' row.
                                        Return App.AllMessages() & "|" & Rows(Grid(SearchStock("000903"))).Single()
                                    End Function)
        ' A result starting with "|" means the change raised no messages.
        Assert.StartsWith("|", row)
        Assert.Contains(",000903,TEST FOLDER RED,", row)
    End Sub

    <Fact>
    Public Sub StockItemDeactivatesOnlyWithoutStockAndReactivates()
        Dim r As String = App.Run(Function()
                                      ' Item 000904 has 5 on hand and is expected to refuse
                                      ' deactivation. Item 000905 has 0 and is expected to accept
                                      ' it.
                                      App.Click(AddStockItem("000904", "TEST GLUE STICK", "5", "1"), "tsbSaveAndReturn")
                                      App.Click(AddStockItem("000905", "TEST TAPE", "0", "1"), "tsbSaveAndReturn")
                                      Dim said As New List(Of String)
                                      For Each stockNo As String In {"000904", "000905"}
                                          SearchStock(stockNo)
                                          App.Click(App.Main, "tsbChange")
                                          Dim f As TalveVo.frmStockItemInfo = App.OpenForm(Of TalveVo.frmStockItemInfo)()
                                          ' The same Delete button deactivates an active item and,
                                          ' further down, reactivates an inactive one.
                                          App.Click(f, "tsbDelete")
                                          said.Add(f.GetStatus())
                                          f.Close()
                                      Next
                                      ' The expressions are evaluated left to right. The default
                                      ' search finds 0 rows and the status-1 search finds 1.
                                      ' Because the status-1 search runs last, it is the result
                                      ' the next Change acts on.
                                      said.Add(Grid(SearchStock("000905")).Rows.Count & "/" & Grid(SearchStock("000905", 1)).Rows.Count)
                                      App.Click(App.Main, "tsbChange")
                                      Dim g As TalveVo.frmStockItemInfo = App.OpenForm(Of TalveVo.frmStockItemInfo)()
                                      ' Delete on the deactivated item reactivates it.
                                      App.Click(g, "tsbDelete")
                                      said.Add(g.GetStatus())
                                      g.Close()
                                      ' After reactivation the item is back in the default active
                                      ' search.
                                      said.Add(Grid(SearchStock("000905")).Rows.Count.ToString())
                                      Return String.Join(" | ", said)
                                  End Function)
        Assert.Equal("You can't deactivate this stock because either 'Stock On hand' or 'Stock On Shelf' is not 0. | " &
                     "This Stock item has been successfully deactivated | 0/1 | This Stock item has been successfully activated | 1", r)
    End Sub

    <Fact>
    Public Sub StockItemAddRefusesBadRatiosAndATakenNumber()
        Dim r As String = App.Run(Function()
                                      Dim f As TalveVo.frmStockItemInfo = AddStockItem("000910", "TEST CLIPS", "0", "1")
                                      App.Type(App.Find(Of Control)(f, "txtRatioUOO"), "12")
                                      App.Type(App.Find(Of Control)(f, "txtToUOI"), "2")
                                      ' Ratios of 12 to 2 are refused because neither side is 1.
                                      App.Click(f, "tsbSaveAndStay")
                                      Dim said As String = f.GetStatus()
                                      App.Type(App.Find(Of Control)(f, "txtToUOI"), "1")
                                      ' The ratio is fixed and the number is switched to the
                                      ' existing 000101, so the second save meets the duplicate
                                      ' check instead.
                                      App.Type(App.Find(Of Control)(f, "txtStockNo"), "000101")
                                      App.ClearMessages()
                                      App.Click(f, "tsbSaveAndStay")
                                      ' The GL question shows up among the messages of the second
                                      ' save, even though that add then fails.
                                      said &= " | " & f.GetStatus() & " | " & App.AllMessages()
                                      ' Skipping the prompt lets Close go through without asking
                                      ' about unsaved changes.
                                      f.SkipAskingForSavedChanges = True
                                      f.Close()
                                      ' Zero rows shows that 000910 was not saved by either
                                      ' attempt.
                                      Return said & " | " & Grid(SearchStock("000910")).Rows.Count
                                  End Function)
        Assert.Equal("Either ratio UOO or UOI should be 1 | Failed to add STOCK record. Stock item 000101 already on file | Affect GL with this transaction? | 0", r)
    End Sub

    <Fact>
    Public Sub StockSearchFindsByLongDescriptionAndCatalogFlag()
        Dim r As String = App.Run(Function()
                                      Dim f As TalveVo.frmStockItemInfo = AddStockItem("000913", "TEST MARKER SET", "0", "1")
                                      App.Type(App.Find(Of Control)(f, "txtExpandedDesc"), "ZEBRA STRIPES")
                                      App.Find(Of CheckBox)(f, "chkInclude").Checked = True
                                      App.Click(f, "tsbSaveAndReturn")
                                      App.OpenTask("SKUPDT")
                                      Dim ctrl As Control = CType(App.Main.CurrVisibleSearchControl, Control)
                                      ' Clear removes criteria left on the shared search control
                                      ' by earlier searches, which would otherwise narrow these
                                      ' results.
                                      App.Click(App.Main, "tsbClear")
                                      ' The lowercase "zebra" is matched against the uppercase
                                      ' "ZEBRA STRIPES" that was saved.
                                      App.Find(Of TextBox)(ctrl, "txtDescription").Text = "zebra"
                                      Dim counts As New List(Of Integer)
                                      ' Four searches run, covering both long-description settings
                                      ' and catalog indexes 1 and 2, in that nesting order.
                                      For Each inLong As Boolean In {False, True}
                                          App.Find(Of CheckBox)(ctrl, "chkExtDesc").Checked = inLong
                                          For Each cat As Integer In {1, 2}
                                              App.Find(Of ComboBox)(ctrl, "cmbCatFlag").SelectedIndex = cat
                                              App.Click(App.Main, "tsbSearch")
                                              counts.Add(Grid(ctrl).Rows.Count)
                                          Next
                                      Next
                                      ' The control is cleared again so the description filter
                                      ' does not carry over into later SearchStock calls, which
                                      ' set only the stock range and status.
                                      App.Click(App.Main, "tsbClear")
                                      Return String.Join(",", counts)
                                  End Function)
        ' Only the third search finds the item: long description on, catalog index 1. The short
        ' description "TEST MARKER SET" never matches, and index 2 excludes an item saved with
        ' chkInclude ticked.
        Assert.Equal("0,0,1,0", r)
    End Sub

#End Region

#Region "Adjustments (SAUPDT)"

    ''' <summary>Opens the add-adjustment screen from the adjustments search and loads the stock item.</summary>
    Private Shared Function NewAdjustment(ByVal stockNo As String) As TalveVo.frmAdjustmentInfo
        App.OpenTask("SAUPDT")
        App.Click(App.Main, "tsbAdd")
        Dim f As TalveVo.frmAdjustmentInfo = App.OpenForm(Of TalveVo.frmAdjustmentInfo)()
        ' Typing the stock number loads that item's on-shelf figures into the form.
        App.Type(App.Find(Of Control)(f, "txtStockNo"), stockNo)
        Return f
    End Function

    ''' <summary>Adds a quantity adjustment through the add-adjustment screen and closes it.</summary>
    Private Shared Sub Adjust(ByVal stockNo As String, ByVal qty As String, ByVal desc As String)
        Dim f As TalveVo.frmAdjustmentInfo = NewAdjustment(stockNo)
        App.Type(App.Find(Of Control)(f, "txtAdjSoS"), qty)
        App.Type(App.Find(Of Control)(f, "txtAdjDescription"), desc)
        ' The save's outcome is not checked here. Callers verify it through the adjustments
        ' search.
        App.Click(f, "tsbSaveAndStay")
        f.Close()
    End Sub

    ''' <summary>Searches the adjustments (or, with task SKTFRS, the transfers) of one stock item.</summary>
    Private Shared Function SearchAdjustments(ByVal stockNo As String, Optional ByVal task As String = "SAUPDT") As Control
        ' The transfer task's search shares the txtStockNo_1 field, so the same steps list its
        ' rows.
        App.OpenTask(task)
        Dim ctrl As Control = CType(App.Main.CurrVisibleSearchControl, Control)
        ' Only the stock number is set. Any other filters keep whatever values they last had.
        App.Find(Of TextBox)(ctrl, "txtStockNo_1").Text = stockNo
        App.Click(App.Main, "tsbSearch")
        Return ctrl
    End Function

    <Fact>
    Public Sub QuantityAdjustmentIsComputedSavedAndListed()
        Dim r As String = App.Run(Function()
                                      ' The item starts with 10 on shelf at an AUP of 2, a value
                                      ' of 20.
                                      App.Click(AddStockItem("000902", "TEST BINDER", "10", "2"), "tsbSaveAndReturn")
                                      Dim f As TalveVo.frmAdjustmentInfo = NewAdjustment("000902")
                                      App.Type(App.Find(Of Control)(f, "txtAdjSoS"), "5")
                                      App.Type(App.Find(Of Control)(f, "txtAdjDescription"), "FOUND IN BACK ROOM")
                                      ' Before saving: 10 on shelf, 10 + 5 = 15 after, an after
                                      ' value of 15 × 2 = 30, and an adjustment value of 5 × 2 =
                                      ' 10.
                                      Dim before As String = String.Join("|", Text(f, "lblSkSoS"), Text(f, "lblAfterSoS"), Text(f, "lblAfterValue"), Text(f, "lblAdjValue"))
                                      App.Click(f, "tsbSaveAndStay")
                                      f.Close()
                                      ' Single fails unless exactly one adjustment row exists for
                                      ' the item.
                                      Return before & " " & Rows(Grid(SearchAdjustments("000902"))).Single()
                                  End Function)
        Assert.StartsWith("10.00|15.00|30.00|10.00 27,AD,000902,TEST BINDER,5,", r)
        Assert.Contains(",01,--,10.00,FOUND IN BACK ROOM,", r)
    End Sub

    <Fact>
    Public Sub AdjustmentDescriptionChangeIsSaved()
        Dim r As String = App.Run(Function()
                                      App.Click(AddStockItem("000906", "TEST RULER", "10", "1"), "tsbSaveAndReturn")
                                      Adjust("000906", "-2", "BROKEN")
                                      Dim ctrl As Control = SearchAdjustments("000906")
                                      ' The handler answers only the change-description dialog. It
                                      ' sets the new text and confirms.
                                      App.DialogHandler = Function(d)
                                                              If Not TypeOf d Is TalveVo.dlgChangeAdjustmentDescription Then Return False
                                                              App.Find(Of Control)(d, "txtAdjDescription").Text = "BROKEN IN TRANSIT"
                                                              App.Find(Of Button)(d, "OK_Button").PerformClick()
                                                              Return True
                                                          End Function
                                      Try
                                          App.Click(ctrl, "tsmChangeDescription")
                                      Finally
                                          ' The handler is cleared in Finally so later dialogs are
                                          ' not answered by it.
                                          App.DialogHandler = Nothing
                                      End Try
                                      ' Searching again reads the description back from the data
                                      ' rather than from the edited row.
                                      Return Rows(Grid(SearchAdjustments("000906"))).Single()
                                  End Function)
        Assert.Contains(",BROKEN IN TRANSIT,", r)
    End Sub

    <Fact>
    Public Sub AdjustmentSearchKeepsDescriptionWhenAdjustmentsOnlyIsChosen()
        Dim r As String = App.Run(Function()
                                      App.Click(AddStockItem("000947", "TEST BINDER CLIPS", "10", "1"), "tsbSaveAndReturn")
                                      Adjust("000947", "3", "FOUND IN DRAWER")
                                      Adjust("000947", "-1", "LOST")
                                      App.OpenTask("SAUPDT")
                                      Dim ctrl As Control = CType(App.Main.CurrVisibleSearchControl, Control)
                                      Dim type As ComboBox = App.Find(Of ComboBox)(ctrl, "cmbAdjustmentType")
                                      Dim desc As TextBox = App.Find(Of TextBox)(ctrl, "txtDescription")
                                      ' The type selection is saved so the Finally block can put
                                      ' it back.
                                      Dim oldType As Integer = type.SelectedIndex
                                      Try
                                          App.Find(Of TextBox)(ctrl, "txtStockNo_1").Text = "000947"
                                          ' The type is set to 0, the description is typed, and
                                          ' then the type is set to 1. This checks that changing
                                          ' the type does not clear the description filter.
                                          type.SelectedIndex = 0
                                          desc.Text = "LOST"
                                          type.SelectedIndex = 1
                                          App.Click(App.Main, "tsbSearch")
                                          Return String.Join("|", Rows(Grid(ctrl)))
                                      Finally
                                          ' The filter is restored so later SAUPDT searches are
                                          ' not narrowed to "LOST" or to this type.
                                          desc.Text = ""
                                          type.SelectedIndex = oldType
                                      End Try
                                  End Function)
        Assert.Contains(",LOST,", r)
        ' The other adjustment of the same item must be filtered out by the description.
        Assert.DoesNotContain("FOUND IN DRAWER", r)
    End Sub

    <Fact>
    Public Sub ReplacementWithNewValueSetsOnHandAupAndCup()
        Dim r As String = App.Run(Function()
                                      ' The item starts with 10 on shelf at 2, a value of 20.
                                      App.Click(AddStockItem("000907", "TEST STAPLES", "10", "2"), "tsbSaveAndReturn")
                                      Dim f As TalveVo.frmAdjustmentInfo = NewAdjustment("000907")
                                      ' Index 1 makes the typed quantity and value new totals
                                      ' instead of changes: a typed 20 gives an adjustment
                                      ' quantity of 10 below.
                                      App.Find(Of ComboBox)(f, "cmbAdjRep").SelectedIndex = 1
                                      Dim cup As ComboBox = App.Find(Of ComboBox)(f, "cmbCalcCUP")
                                      ' The auto-calculate entry is found by its text instead of a
                                      ' fixed index. FindIndex returns -1 when no entry matches,
                                      ' which leaves nothing selected.
                                      cup.SelectedIndex = cup.Items.Cast(Of Object)().ToList().FindIndex(Function(x) x.ToString().StartsWith("Auto-calculate"))
                                      App.Type(App.Find(Of Control)(f, "txtAdjSoS"), "20")
                                      App.Type(App.Find(Of Control)(f, "txtAdjValue"), "60")
                                      ' Adjustment quantity 20 - 10 = 10, new AUP 60 / 20 =
                                      ' 3.0000, and adjustment value 60 - 20 = 40.00.
                                      Dim computed As String = String.Join("|", Text(f, "lblAdjQty"), Text(f, "lblAfterAUP"), Text(f, "lblAdjValue"))
                                      App.Click(f, "tsbSaveAndStay")
                                      f.Close()
                                      SearchStock("000907")
                                      App.Click(App.Main, "tsbInspect")
                                      Dim sk As TalveVo.frmStockItemInfo = App.OpenForm(Of TalveVo.frmStockItemInfo)()
                                      ' On file afterwards: 20 on hand, AUP 3.0000, a value of
                                      ' 60.00, and the CUP the job stored.
                                      Dim onFile As String = String.Join("|", Text(sk, "lblSoH"), Text(sk, "txtAUP"), Text(sk, "txtCurrVal"), Text(sk, "txtCUP"))
                                      sk.Close()
                                      Return computed & " " & onFile
                                  End Function)
        Assert.Equal("10.00|3.0000|40.00 Stock on Hand : 20.00|3.0000|60.00|3.1500", r)
    End Sub

    <Fact>
    Public Sub AdjustmentRowInspectsAndTracksItsStockItem()
        Dim r As String = App.Run(Function()
                                      App.Click(AddStockItem("000911", "TEST PUSHPINS", "4", "1"), "tsbSaveAndReturn")
                                      ' An empty description is accepted for the adjustment.
                                      Adjust("000911", "1", "")
                                      Dim ctrl As Control = SearchAdjustments("000911")
                                      ' Inspect and Track are context-menu items of the
                                      ' adjustments search, and both act on its single row.
                                      App.Click(ctrl, "tsmInspect")
                                      Dim sk As TalveVo.frmStockItemInfo = App.OpenForm(Of TalveVo.frmStockItemInfo)()
                                      ' Inspecting from an adjustment opens the stock item for
                                      ' look-up only.
                                      Dim shown As String = sk.LookUpOnly & "|" & Text(sk, "txtStockNo") & "|" & Text(sk, "txtDescription")
                                      sk.Close()
                                      App.Click(ctrl, "tsmTrack")
                                      Dim t As TalveVo.frmStockTracking = App.OpenForm(Of TalveVo.frmStockTracking)()
                                      ' The tracking form opens with the adjustment's stock number
                                      ' and the item's description already filled in.
                                      shown &= " " & Text(t.CtrlTrackingSearch, "txtStockNo") & "|" & Text(t.CtrlTrackingSearch, "lblStockDescription")
                                      t.Close()
                                      Return shown
                                  End Function)
        Assert.Equal("True|000911|TEST PUSHPINS 000911|TEST PUSHPINS", r)
    End Sub

    <Fact>
    Public Sub NewAupRevaluesTheStockOnHand()
        Dim r As String = App.Run(Function()
                                      ' The item starts with 8 on hand at 1.5, a value of 12.
                                      App.Click(AddStockItem("000915", "TEST CRAYONS", "8", "1.5"), "tsbSaveAndReturn")
                                      Dim f As TalveVo.frmAdjustmentInfo = NewAdjustment("000915")
                                      App.Type(App.Find(Of Control)(f, "txtAdjSoS"), "0")
                                      ' A quantity of 0 with a new AUP of 2 revalues the stock
                                      ' without moving it.
                                      App.Type(App.Find(Of Control)(f, "txtAdjAUP"), "2")
                                      ' After: 8 on shelf, 8 × 2 = 16 in value, and an adjustment
                                      ' value of 16 - 12 = 4.
                                      Dim computed As String = String.Join("|", Text(f, "lblAfterSoS"), Text(f, "lblAfterValue"), Text(f, "lblAdjValue"))
                                      App.Click(f, "tsbSaveAndStay")
                                      f.Close()
                                      SearchStock("000915")
                                      App.Click(App.Main, "tsbInspect")
                                      Dim sk As TalveVo.frmStockItemInfo = App.OpenForm(Of TalveVo.frmStockItemInfo)()
                                      Dim onFile As String = String.Join("|", Text(sk, "txtAUP"), Text(sk, "txtCurrVal"))
                                      sk.Close()
                                      Return computed & " " & onFile
                                  End Function)
        Assert.Equal("8.00|16.00|4.00 2.0000|16.00", r)
    End Sub

    <Fact>
    Public Sub AdjustmentBelowZeroOnShelfAsksFirst()
        Dim r As String = App.Run(Function()
                                      App.Click(AddStockItem("000914", "TEST CHALK", "10", "1"), "tsbSaveAndReturn")
                                      ' Messages are cleared so the negative-stock question is the
                                      ' first message recorded.
                                      App.ClearMessages()
                                      ' 10 - 12 leaves -2 on shelf, which triggers the question.
                                      Adjust("000914", "-12", "")
                                      Return App.AllMessages() & " | " & Rows(Grid(SearchAdjustments("000914"))).Single()
                                  End Function)
        Assert.StartsWith("This adjustment will cause the 'After on-shelf quantity' for this stock item to be negative. Continue?", r)
        ' The adjustment row shows -12 afterwards, so the question did not stop the save.
        Assert.Contains(" | 27,AD,000914,TEST CHALK,-12,", r)
    End Sub

#End Region

#Region "Stock tracking (SKTRCK)"

    <Fact>
    Public Sub StockTrackingShowsTheItemsAdjustment()
        Dim r As String = App.Run(Function()
                                      App.Click(AddStockItem("000908", "TEST ERASER", "10", "1"), "tsbSaveAndReturn")
                                      Adjust("000908", "7", "RECOUNT")
                                      ' Passing Nothing leaves site selection untouched.
                                      Return TrackingPage("000908", Nothing)
                                  End Function)
        Assert.Contains("TEST ERASER", r)
        Assert.Contains("7.00", r)
        Assert.Contains("RECOUNT", r)
    End Sub

    ''' <summary>Including site 0201 keeps the order and the receipt of stock 000104, which carry no site, and drops its issue at site 0101.</summary>
    <Fact>
    Public Sub StockTrackingSiteSelectionKeepsOrdersAndReceipts()
        ' Stock 000104 and its order, receipt and issue already exist in the data; this test adds
        ' nothing.
        Dim r As String = App.Run(Function() TrackingPage("000104", "0201"))
        Assert.Contains("<td>Stores order</td>", r)
        Assert.Contains("<td>Stores receipt</td>", r)
        ' The issue row at site 0101 must be absent once only site 0201 is included.
        Assert.DoesNotContain("<td>0101</td>", r)
    End Sub

    ''' <summary>The tracking page of a stock item, with site selection Include site when one is given.</summary>
    Private Shared Function TrackingPage(ByVal stockNo As String, ByVal site As String) As String
        App.OpenTask("SKTRCK", True)
        Dim f As TalveVo.frmStockTracking = App.OpenForm(Of TalveVo.frmStockTracking)()
        App.Type(App.Find(Of Control)(f.CtrlTrackingSearch, "txtStockNo"), stockNo)
        ' Index 1 together with a typed site is the Include site selection this helper offers.
        If site IsNot Nothing Then
            App.Find(Of ComboBox)(f.CtrlTrackingSearch, "cmbSiteSelection").SelectedIndex = 1
            App.Type(App.Find(Of Control)(f.CtrlTrackingSearch, "txtSite_1"), site)
        End If
        ' View opens a browser form whose HTML page is returned as a string for the assertions.
        App.Click(f, "tsbView")
        Dim b As TalveVo.frmBrowser = App.OpenForm(Of TalveVo.frmBrowser)()
        Dim page As String = b.CurrHTMLPage.Html
        ' Both forms are closed before returning, so the next OpenForm finds new ones.
        b.Close()
        f.Close()
        Return page
    End Function

#End Region

#Region "Stock lookup (dlgStockLookup)"

    <Fact>
    Public Sub StockLookupReturnsTheChosenItemToTheIssueScreen()
        Dim r As String = App.Run(Function()
                                      App.Click(AddStockItem("000909", "TEST PROTRACTOR", "3", "1"), "tsbSaveAndReturn")
                                      App.OpenTask("ISUPDT")
                                      App.Click(App.Main, "tsbAdd")
                                      Dim f As TalveVo.frmIssuesInfo = App.OpenForm(Of TalveVo.frmIssuesInfo)()
                                      ' The lookup dialog is opened from a new issue so that the
                                      ' returned choice has a form to land in.
                                      App.Find(Of Button)(f, "btnStockLookup").PerformClick()
                                      Dim d As TalveVo.dlgStockLookup = App.OpenForm(Of TalveVo.dlgStockLookup)()
                                      App.Find(Of TextBox)(d, "txtDescription").Text = "PROTRACTOR"
                                      App.Click(d, "tsbSearch")
                                      ' Rows are joined with ";", so a second match would put a
                                      ' ";" into the result.
                                      Dim found As String = String.Join(";", Rows(App.Find(Of DataGridView)(d, "grdSearchResults")))
                                      ' Return selected writes the chosen stock number into the
                                      ' issue form's stock number box.
                                      App.Click(d, "tsbReturnSelected")
                                      Dim chosen As String = Text(f, "txtStockNo")
                                      d.Close()
                                      ' Skipping the prompt lets the unsaved issue close without
                                      ' asking.
                                      f.SkipAskingForSavedChanges = True
                                      f.Close()
                                      Return chosen & " " & found
                                  End Function)
        Assert.StartsWith("000909 ", r)
        Assert.Contains(",000909,TEST PROTRACTOR,", r)
        ' Together with the Contains above, the absence of ";" means exactly one row matched
        ' "PROTRACTOR".
        Assert.DoesNotContain(";", r)
    End Sub

#End Region

#Region "Transfers (SKTFRS)"

    <Fact>
    Public Sub TransferMovesOnHandToTheOtherWarehouse()
        Dim r As String = App.Run(Function()
                                      ' The item starts with 10 on hand in warehouse 01 at 2.
                                      App.Click(AddStockItem("000912", "TEST SCISSORS", "10", "2"), "tsbSaveAndReturn")
                                      App.OpenTask("SKTFRS")
                                      App.Click(App.Main, "tsbAdd")
                                      Dim f As TalveVo.frmTransferInfo = App.OpenForm(Of TalveVo.frmTransferInfo)()
                                      App.Type(App.Find(Of Control)(f, "txtStockNo"), "000912")
                                      App.Type(App.Find(Of Control)(f, "txtXferWH"), "02")
                                      App.Type(App.Find(Of Control)(f, "txtQty"), "2.5")
                                      App.Type(App.Find(Of Control)(f, "txtAdjDescription_1"), "TO MAINTENANCE")
                                      App.Click(f, "tsbSaveAndStay")
                                      ' The status is read before the form closes.
                                      Dim said As String = f.GetStatus()
                                      f.Close()
                                      Dim listed As String = Rows(Grid(SearchAdjustments("000912", "SKTFRS"))).Single()
                                      Dim onHand As New List(Of String)
                                      ' Warehouse 02 is checked before 01. SearchStock does not
                                      ' reset txtWarehouse, so ending on 01 leaves the shared
                                      ' field on the warehouse the item started in.
                                      For Each wh As String In {"02", "01"}
                                          Dim sc As Control = SearchStock("000912")
                                          ' Because SearchStock already searched once, the
                                          ' warehouse is set and the search is run again.
                                          App.Find(Of TextBox)(sc, "txtWarehouse").Text = wh
                                          App.Click(App.Main, "tsbSearch")
                                          App.Click(App.Main, "tsbInspect")
                                          Dim sk As TalveVo.frmStockItemInfo = App.OpenForm(Of TalveVo.frmStockItemInfo)()
                                          onHand.Add(Text(sk, "lblSoH"))
                                          sk.Close()
                                      Next
                                      Return said & " | " & String.Join(" | ", onHand) & " | " & listed
                                  End Function)
        ' 2.5 moved out: 02 now holds 2.50 and 01 holds 10 - 2.5 = 7.50. The row lists -2.5 for
        ' the source warehouse.
        Assert.StartsWith("ADJUSTMENT record added successfully | Stock on Hand : 2.50 | Stock on Hand : 7.50 | 27,TF*,000912,TEST SCISSORS,-2.5,", r)
        ' The row reads from 01 to 02 with a value of -5.00, which is 2.5 × the AUP of 2.
        Assert.Contains(",01,02,-5.00,TO MAINTENANCE,", r)
    End Sub

    <Fact>
    Public Sub TransferRefusesMoreThanOnShelfAndItsOwnWarehouse()
        Dim r As String = App.Run(Function()
                                      ' Only 3 are on shelf, so a transfer of 5 must be refused.
                                      App.Click(AddStockItem("000916", "TEST STENCILS", "3", "1"), "tsbSaveAndReturn")
                                      App.OpenTask("SKTFRS")
                                      App.Click(App.Main, "tsbAdd")
                                      Dim f As TalveVo.frmTransferInfo = App.OpenForm(Of TalveVo.frmTransferInfo)()
                                      App.Type(App.Find(Of Control)(f, "txtStockNo"), "000916")
                                      Dim said As New List(Of String)
                                      ' The first attempt moves 5 to 02, more than the 3 on shelf.
                                      ' The second moves 1 to 01, the item's own warehouse.
                                      For Each attempt As String() In {New String() {"02", "5"}, New String() {"01", "1"}}
                                          App.Type(App.Find(Of Control)(f, "txtXferWH"), attempt(0))
                                          App.Type(App.Find(Of Control)(f, "txtQty"), attempt(1))
                                          App.Click(f, "tsbSaveAndStay")
                                          said.Add(f.GetStatus())
                                      Next
                                      ' Skipping the prompt lets the refused, unsaved form close.
                                      f.SkipAskingForSavedChanges = True
                                      f.Close()
                                      ' Zero transfer rows shows that neither attempt was saved.
                                      said.Add(Grid(SearchAdjustments("000916", "SKTFRS")).Rows.Count.ToString())
                                      Return String.Join(" | ", said)
                                  End Function)
        Assert.Equal("The quantity to transfer exceeds the stock on shelf (3.00) | Stock can't be transferred to the warehouse it is in | 0", r)
    End Sub

#End Region

End Class

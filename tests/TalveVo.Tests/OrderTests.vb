Imports System.Text.RegularExpressions
Imports TalveVo
Imports TalveVo.MasterfileBroker

''' <summary>Stores orders and receipts (and the stock quantities they move), driven from the main window.</summary>
<Collection("Program")>
Public Class OrderTests

#Region "Helpers"

    ''' <summary>Selects a task in the tree; returns its search control.</summary>
    Private Shared Function OpenTask(ByVal task As String) As Control
        ' App.Run hands back whatever the lambda returns. The search control is read only after
        ' App.OpenTask, so the control returned is the one the main window shows once the task is
        ' open. Callers that ignore it still rely on the task being open before their own App.Run
        ' steps.
        Return App.Run(Function()
                           App.OpenTask(task)
                           Return CType(App.Main.CurrVisibleSearchControl, Control)
                       End Function)
    End Function

    ''' <summary>FY 27, warehouse 01: the year and warehouse of every order here (other tests may move the user's warehouse).</summary>
    Private Shared Sub Key(ByVal c As Control)
        ' Any control passed here must hold both txtFY and txtWH text boxes. It is used on the
        ' order and receipt search controls and on the order header, so every search and every new
        ' order runs against the same year and warehouse.
        App.Type(App.Find(Of TextBox)(c, "txtFY"), "27")
        App.Type(App.Find(Of TextBox)(c, "txtWH"), "01")
    End Sub

    ''' <summary>The lines of an order as the order search shows them (order, line, stock, ordered, cancelled, received, on order, back-ordered), or the order label when none.</summary>
    Private Shared Function SearchOrder(ByVal orderNo As String) As String
        ' The task is opened in its own App.Run before this one. That way the control found here
        ' is already the order search when the year, warehouse and order number are typed into it.
        Dim ctrl As Control = OpenTask("SOUPDT")
        Return App.Run(Function()
                           Key(ctrl)
                           App.Type(App.Find(Of TextBox)(ctrl, "txtOrderNo"), orderNo)
                           App.Click(App.Main, "tsbSearch")
                           Dim g As DataGridView = App.Find(Of DataGridView)(ctrl, "grdSearchResults")
                           ' An empty result grid means no order matched. The description label is
                           ' returned instead, so DeleteOrderTakesItOffOrder can compare it with
                           ' "<ORDER NOT ON FILE>".
                           If g.Rows.Count = 0 Then Return App.Find(Of Label)(ctrl, "lblOrderDescription").Text
                           ' Eight fixed cell indexes are joined with spaces and rows with " / ",
                           ' giving text such as "000001 0001 000101 20.00 …". Every expected
                           ' string in this class depends on these indexes. Moving a grid column
                           ' breaks all of them at once.
                           Return String.Join(" / ", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells(2).FormattedValue, r.Cells(8).FormattedValue, r.Cells(9).FormattedValue, r.Cells(12).FormattedValue, r.Cells(14).FormattedValue, r.Cells(15).FormattedValue, r.Cells(16).FormattedValue, r.Cells(17).FormattedValue)))
                       End Function)
    End Function

    ''' <summary>
    ''' Nothing is saved here: the line is only entered on the form. Callers click tsbSaveAndStay
    ''' afterwards, which lets several lines go in with one save, as the batch and extend tests do.
    ''' </summary>
    Private Shared Sub AddLine(ByVal f As Form, ByVal stockNo As String, ByVal qty As String, ByVal price As String)
        App.Type(App.Find(Of TextBox)(f, "txtStockNo"), stockNo)
        App.Type(App.Find(Of TextBox)(f, "txtQtyOrdered"), qty)
        App.Type(App.Find(Of TextBox)(f, "txtUnitPrice"), price)
        App.Click(f, "tsbAddItem")
    End Sub

    ''' <summary>Adds an order (vendor 000101) with one line through the order screens; returns its number.</summary>
    Private Shared Function AddOrder(ByVal desc As String, ByVal stockNo As String, ByVal qty As String, ByVal price As String, Optional ByVal poNo As String = "", Optional ByVal taxPct As String = "", Optional ByVal handling As String = "") As String
        ' The returned control is not needed, because the Add button clicked below sits on the
        ' main window's toolbar, not on the search control.
        OpenTask("SOUPDT")
        Return App.Run(Function()
                           ' Messages are cleared first so the regex below sees only this add. A
                           ' leftover message from an earlier order could otherwise match and
                           ' return the wrong number.
                           App.ClearMessages()
                           App.Click(App.Main, "tsbAdd")
                           Dim h As frmAddOrderHeader = App.OpenForm(Of frmAddOrderHeader)()
                           Key(h)
                           ' The vendor is typed without its leading zeros, in the same way stock
                           ' "102" is typed here and shows as 000102 in the order search.
                           App.Type(App.Find(Of TextBox)(h, "txtVendorNo"), "101")
                           App.Type(App.Find(Of TextBox)(h, "txtName"), desc)
                           ' The PO number is always typed, so the default of "" leaves the field
                           ' empty. Tax and handling are typed only when given, so otherwise the
                           ' header keeps whatever the screen fills in.
                           App.Type(App.Find(Of TextBox)(h, "txtPONo"), poNo)
                           If taxPct <> "" Then App.Type(App.Find(Of TextBox)(h, "txtOrderTaxPct"), taxPct)
                           If handling <> "" Then App.Type(App.Find(Of TextBox)(h, "txtHandlingCharges"), handling)
                           ' Saving the header with save-and-stay is what brings up frmOrdersInfo.
                           ' OpenForm then picks that window up for the line entry.
                           App.Click(h, "tsbSaveAndStay")
                           Dim f As frmOrdersInfo = App.OpenForm(Of frmOrdersInfo)()
                           AddLine(f, stockNo, qty, price)
                           App.Click(f, "tsbSaveAndStay")
                           ' The parentheses are escaped to match the screen's literal "items(s)"
                           ' text. Because the pattern requires "1 items(s)", it only matches an
                           ' order saved with exactly one line.
                           Dim m As Match = Regex.Match(App.AllMessages(), "Order No (\d+) and 1 items\(s\) have been added successfully")
                           ' The full message text is the failure message, so a refused save shows
                           ' why the number could not be read.
                           Assert.True(m.Success, App.AllMessages())
                           Return m.Groups(1).Value
                       End Function)
    End Function

    ''' <summary>On shelf, on order, on back order, the AUP, the value and the CUP of a stock item of WH 01, FY 2027, as the program reads them.</summary>
    Private Shared Function Stock(ByVal stockNo As String) As Double()
        ' Index 0 is on shelf, 1 on order, 2 on back order, 3 the AUP, 4 the value and 5 the CUP;
        ' the tests index the array this way. The quantity call takes a four-digit year and the
        ' stock record call a two-digit one. Callers must pass the full stock number, e.g.
        ' "000102", not the short form typed on the screens.
        Return App.Run(Function()
                           Dim q As StockQuantityInfo = GetStockQuantityInfo(App.SocketProxy, New StockQuantityGetParms("001", "01", stockNo, "2027", "0000", True))
                           Dim sk As STOCKRecord = GetStockRecord(App.SocketProxy, New MasterfileGetParms.STOCKGetParms("001", "01", "27", stockNo))
                           Return New Double() {q.StockOnShelf, q.OnOrder, q.OnBackOrder, CType(sk.Value, TELTANORSystem.Databases.STRSYS.STOCK).AvgUnitPrice, q.CurrentValue, CType(sk.Value, TELTANORSystem.Databases.STRSYS.STOCK).ChgUnitPrice}
                       End Function)
    End Function

    ''' <summary>Runs a step on the order search control, after searching the order.</summary>
    Private Shared Function OnOrderSearch(Of T)(ByVal orderNo As String, ByVal f As Func(Of ucOrdersSearch, T)) As T
        ' SearchOrder is called only for its side effect of leaving the order search showing this
        ' order; its text is discarded. The step then runs on App.Main.CtrlOrdersSearch, which is
        ' taken to be that same control.
        SearchOrder(orderNo)
        Return App.Run(Function()
                           Dim result As T = f(App.Main.CtrlOrdersSearch)
                           ' Forms the step opened are closed before returning, so the next search
                           ' or dialog starts with only the main window open.
                           CloseForms()
                           Return result
                       End Function)
    End Function

    ''' <summary>Answers the next modal dialog of type T: fills it (fill) and clicks its OK button.</summary>
    Private Shared Sub AnswerDialog(Of T As Form)(ByVal fill As Action(Of T))
        ' This replaces any handler already set. It must be in place before the step that opens
        ' the dialog, and callers set App.DialogHandler back to Nothing afterwards so it cannot
        ' answer a later test's dialogs.
        App.DialogHandler = Function(d As Form)
                                ' Returning False for other dialog types leaves those dialogs
                                ' unanswered by this handler.
                                If Not TypeOf d Is T Then Return False
                                fill(CType(d, T))
                                ' OK is pressed only after fill has run, so the dialog is accepted
                                ' with the values the test typed.
                                App.Find(Of Button)(d, "OK_Button").PerformClick()
                                Return True
                            End Function
    End Sub

    ''' <summary>Runs a step on the receipts search control, after searching the order there.</summary>
    Private Shared Function OnReceiptSearch(Of T)(ByVal orderNo As String, ByVal f As Func(Of ucReceiptsSearch, T)) As T
        ' An empty orderNo is allowed. InstaOrderAddsAnOrderAndReceivesIt passes one, so the
        ' search runs without an order before its step adds a new order.
        Dim ctrl As Control = OpenTask("SRUPDT")
        Return App.Run(Function()
                           Key(ctrl)
                           App.Type(App.Find(Of TextBox)(ctrl, "txtOrderNo"), orderNo)
                           App.Click(App.Main, "tsbSearch")
                           ' The task's control is cast to the receipts search type, so opening
                           ' SRUPDT must yield a ucReceiptsSearch or this cast throws.
                           Dim result As T = f(CType(ctrl, ucReceiptsSearch))
                           CloseForms()
                           Return result
                       End Function)
    End Function

    ''' <summary>Closes the windows a step left open (the receipts summary the search opens, a batch screen opened again after a save).</summary>
    Private Shared Sub CloseForms()
        ' ToList takes a snapshot because closing a form removes it from Application.OpenForms.
        ' Looping over the live collection while closing would throw for a modified collection.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Only the main window survives, so each helper leaves the application in the same
            ' state it found it.
            If Not TypeOf f Is frmMain Then f.Close()
        Next
    End Sub

    ''' <summary>Receives qty on the first line of an order through the receipts search and the add-receipt screen; returns the screen's status.</summary>
    Private Shared Function Receive(ByVal orderNo As String, ByVal qty As String) As String
        ' Add on the receipts search opens the receipt screen for the order's first line. The
        ' quantity is the only field typed, so every other field keeps the screen's defaults.
        Return OnReceiptSearch(orderNo, Function(ctrl)
                                            App.Click(App.Main, "tsbAdd")
                                            Dim r As frmReceiptsInfo = App.OpenForm(Of frmReceiptsInfo)()
                                            App.Type(App.Find(Of TextBox)(r, "txtQtyRcvd"), qty)
                                            App.Click(r, "tsbSaveAndStay")
                                            ' The status is read before Close, while the form
                                            ' still exists, and handed back for the caller to
                                            ' check.
                                            Dim s As String = r.GetStatus()
                                            r.Close()
                                            Return s
                                        End Function)
    End Function

#End Region

    <Fact>
    Public Sub ReceiptRaisesStockOnShelfAndMovesTheAUP()
        ' The PO number is given so the receipt record written to PORECEIPTS.txt can be found by
        ' it further down.
        Dim no As String = AddOrder("RECEIPT ADD TEST", "102", "10", "3.00", "700101")
        Dim before As Double() = Stock("000102")
        ' 4 of the 10 ordered cases are received. The status must report success before the stock
        ' figures are compared.
        Assert.Contains("added successfully", Receive(no, "4"))
        Dim after As Double() = Stock("000102")
        ' 4 cases of 12 boxes at 3.00 a case: 48 boxes worth 12.00 more.
        Assert.Equal(before(0) + 48, after(0))
        ' The new AUP is the old value plus 12.00, divided by the old shelf count plus 48, rounded
        ' to four places. For example, a value of 100.00 on 52 boxes becomes 112.00 on 100, an AUP
        ' of 1.12.
        Assert.Equal(Math.Round((before(4) + 12) / (before(0) + 48), 4), after(3))
        ' Ordered 10 and received 4 leaves 6 on order, with nothing cancelled or back-ordered.
        Assert.Equal(no & " 0001 000102 10.00 0.00 4.00 6.00 0.00", SearchOrder(no))
        ' The receipt is written as a pipe-delimited record that carries the PO number and then
        ' the order line.
        Assert.Contains("|700101|0001|", IO.File.ReadAllText(IO.Path.Combine(App.DataFolder, "PORECEIPTS.txt")))
        ' The receipts summary of the line lists the receipt.
        Dim summary As String = OnReceiptSearch(no, Function(ctrl)
                                                        ' Inspect opens frmReceiptsSummary. Each of its rows
                                                        ' is flattened to cells joined by "|", and rows are
                                                        ' joined by " / ".
                                                        App.Click(App.Main, "tsbInspect")
                                                        Dim g As DataGridView = App.Find(Of DataGridView)(App.OpenForm(Of frmReceiptsSummary)(), "grdReceipts")
                                                        Return String.Join(" / ", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.FormattedValue)))))
                                                    End Function)
        ' The 12.00 in the summary row is the receipt's worth, 4 cases at 3.00.
        Assert.Contains("|0001|000102|PENCILS #2|10.00|0.00|4.00|0|12.00|", summary)
    End Sub

    ''' <summary>The receipt screen offers the user the "before" CUP only: a receipt that moves the AUP leaves the CUP as it was.</summary>
    <Fact>
    Public Sub AReceiptOnTheBeforeCUPKeepsTheCUP()
        ' 2 cases are received at 30.00. The test needs the receipt to move the AUP, so it relies
        ' on this price differing from the stock's current average.
        Dim no As String = AddOrder("RECEIPT CUP TEST", "102", "5", "30.00")
        Dim before As Double() = Stock("000102")
        Assert.Contains("added successfully", Receive(no, "2"))
        Dim after As Double() = Stock("000102")
        ' Index 3 is the AUP and must change; index 5 is the CUP and must not.
        Assert.NotEqual(before(3), after(3))
        Assert.Equal(before(5), after(5))
    End Sub

    <Fact>
    Public Sub ReceiptTakesItsShareOfTheOrdersTaxAndHandling()
        ' 10 cases at 3.00 with 10% tax and 5.00 handling: 4 cases carry 1.20 tax and 2.00 handling.
        Dim no As String = AddOrder("RECEIPT TAX TEST", "102", "10", "3.00", "", "10", "5.00")
        ' The stock figures are taken after the order is added but before the receipt, so the AUP
        ' check at the end measures the receipt alone.
        Dim before As Double() = Stock("000102")
        ' Changing the quantity asks whether to recalculate: the tax only.
        App.DialogHandler = Function(d As Form)
                                If Not TypeOf d Is dlgChangeHandlingAndTax Then Return False
                                App.Find(Of CheckBox)(d, "chkRecalculateTax").Checked = True
                                App.Find(Of Button)(d, "OK_Button").PerformClick()
                                Return True
                            End Function
        Dim shown As String = OnReceiptSearch(no, Function(ctrl)
                                                      App.Click(App.Main, "tsbAdd")
                                                      Dim r As frmReceiptsInfo = App.OpenForm(Of frmReceiptsInfo)()
                                                      ' This lambda reads both boxes each time it is
                                                      ' called, so it captures the amounts shown after
                                                      ' each quantity change.
                                                      Dim amounts As Func(Of String) = Function() App.Find(Of TextBox)(r, "txtTax").Text & " " & App.Find(Of TextBox)(r, "txtHandlingCharge").Text
                                                      App.Type(App.Find(Of TextBox)(r, "txtQtyRcvd"), "4")
                                                      ' At 4 cases, tax is 10% of 12.00 = 1.20, handling
                                                      ' is 5.00 × 4/10 = 2.00, and the net value is 12.00
                                                      ' + 1.20 + 2.00 = 15.20.
                                                      Dim s As String = amounts() & " " & App.Find(Of Label)(r, "lblNetValue").Text
                                                      ' Changing the quantity again raises
                                                      ' dlgChangeHandlingAndTax, which the handler above
                                                      ' answers.
                                                      App.Type(App.Find(Of TextBox)(r, "txtQtyRcvd"), "5")
                                                      ' After the change, tax follows the new 15.00 to
                                                      ' 1.50, while handling stays at 2.00 rather than
                                                      ' 2.50 because only tax was recalculated.
                                                      s &= " / " & amounts()
                                                      App.Click(r, "tsbSaveAndStay")
                                                      Return s
                                                  End Function)
        ' The handler is cleared before the assertions, so a failing assertion does not leave it
        ' set for the next test.
        App.DialogHandler = Nothing
        ' The expected text is the amounts at 4 cases with their net, then at 5 cases. The stock's
        ' AUP then takes 15.00 + 1.50 + 2.00 = 18.50 over 60 boxes.
        Assert.Equal("1.20 2.00 15.20 / 1.50 2.00", shown)
        ' 5 cases of 12 boxes worth 15.00 + 1.50 + 2.00.
        Assert.Equal(Math.Round((before(4) + 18.5) / (before(0) + 60), 4), Stock("000102")(3))
    End Sub

    <Fact>
    Public Sub AReceiptCanPutTheRestOnBackOrder()
        Dim no As String = AddOrder("RECEIPT BO TEST", "104", "10", "2.00")
        Dim before As Double() = Stock("000104")
        Dim status As String = OnReceiptSearch(no, Function(ctrl)
                                                       App.Click(App.Main, "tsbAdd")
                                                       Dim r As frmReceiptsInfo = App.OpenForm(Of frmReceiptsInfo)()
                                                       App.Type(App.Find(Of TextBox)(r, "txtQtyRcvd"), "4")
                                                       ' The 6 not received are put on back order on the
                                                       ' same screen as the receipt.
                                                       App.Type(App.Find(Of TextBox)(r, "txtQtyBOrdered"), "6")
                                                       App.Click(r, "tsbSaveAndStay")
                                                       Return r.GetStatus()
                                                   End Function)
        Assert.Contains("added successfully", status)
        ' The 6 back-ordered still count as on order: the line shows on order 6 and back-ordered
        ' 6.
        Assert.Equal(no & " 0001 000104 10.00 0.00 4.00 6.00 6.00", SearchOrder(no))
        ' Index 2 is the stock's back-order figure, which rises by the same 6.
        Assert.Equal(before(2) + 6, Stock("000104")(2))
    End Sub

    <Fact>
    Public Sub DeleteReceiptsTakesThemOffTheShelfAgain()
        Dim no As String = AddOrder("RECEIPT DELETE TEST", "101", "5", "40.00")
        Dim before As Double() = Stock("000101")
        ' The receipt's status is not checked here; the delete below only needs a receipt to
        ' exist.
        Receive(no, "2")
        ' The confirmation dialog is accepted without change, so the delete goes ahead.
        App.DialogHandler = Function(d As Form)
                                If Not TypeOf d Is frmDeleteReceiptsConfirmation Then Return False
                                App.Find(Of Button)(d, "OK_Button").PerformClick()
                                Return True
                            End Function
        Dim msg As String = OnReceiptSearch(no, Function(ctrl)
                                                    App.ClearMessages()
                                                    App.Click(App.Main, "tsbDelete")
                                                    Dim d As frmDeleteReceipts = App.OpenForm(Of frmDeleteReceipts)()
                                                    ' Ticking select-all marks every receipt of the
                                                    ' order for deletion, which here is the single one
                                                    ' made above.
                                                    App.Find(Of CheckBox)(d, "chkSelectAll").Checked = True
                                                    App.Click(d, "tsbDelete")
                                                    Return App.AllMessages()
                                                End Function)
        App.DialogHandler = Nothing
        Assert.Contains("Selected items deleted successfully", msg)
        Dim after As Double() = Stock("000101")
        ' Removing the receipt takes the 2 cases back off the shelf, so the shelf count returns
        ' exactly to its earlier value.
        Assert.Equal(before(0), after(0))
        ' The third argument compares to 3 decimal places, so the AUP only has to come back to
        ' within rounding of its earlier value.
        Assert.Equal(before(3), after(3), 3)
        ' With the receipt gone, received is 0 again and all 5 are back on order.
        Assert.Equal(no & " 0001 000101 5.00 0.00 0.00 5.00 0.00", SearchOrder(no))
    End Sub

    <Fact>
    Public Sub InstaOrderAddsAnOrderAndReceivesIt()
        Dim before As Double() = Stock("000103")
        ' No order number is given, because the insta-order creates the order inside the step.
        Dim msg As String = OnReceiptSearch("", Function(ctrl)
                                                    App.ClearMessages()
                                                    App.Find(Of ToolStripItem)(ctrl, "tsmInstaOrder").PerformClick()
                                                    Dim h As frmAddOrderHeader = App.OpenForm(Of frmAddOrderHeader)()
                                                    Key(h)
                           App.Type(App.Find(Of TextBox)(h, "txtVendorNo"), "101")
                                                    App.Type(App.Find(Of TextBox)(h, "txtName"), "INSTA ORDER TEST")
                                                    App.Click(h, "tsbSaveAndStay")
                                                    ' Saving the insta-order header opens the receipt
                                                    ' screen directly, not the order line screen that a
                                                    ' normal add opens.
                                                    Dim r As frmReceiptsInfo = App.OpenForm(Of frmReceiptsInfo)()
                                                    App.Type(App.Find(Of TextBox)(r, "txtStockNo"), "103")
                                                    App.Type(App.Find(Of TextBox)(r, "txtQtyRcvd"), "2")
                                                    App.Type(App.Find(Of TextBox)(r, "txtUnitPrice"), "24")
                                                    App.Click(r, "tsbSaveAndStay")
                                                    ' A second line goes on the same order as its next line.
                                                    App.Type(App.Find(Of TextBox)(r, "txtStockNo"), "104")
                                                    App.Type(App.Find(Of TextBox)(r, "txtQtyRcvd"), "1")
                                                    App.Type(App.Find(Of TextBox)(r, "txtUnitPrice"), "2")
                                                    App.Click(r, "tsbSaveAndStay")
                                                    ' The status is appended after " | " so the
                                                    ' assertion below can take the text after the last
                                                    ' "|" as the status alone.
                                                    Dim s As String = App.AllMessages() & " | " & r.GetStatus()
                                                    r.Close()
                                                    Return s
                                                End Function)
        ' The new order's number is taken from the message, since this flow never returns it.
        Dim m As Text.RegularExpressions.Match = Regex.Match(msg, "Order No (\d+) has been added")
        Assert.True(m.Success, msg)
        Assert.Contains("added successfully", msg.Substring(msg.LastIndexOf("|")))
        ' Both lines are fully received: each shows its ordered quantity as received and nothing
        ' on order. They are numbered 0001 and 0002.
        Assert.Equal(m.Groups(1).Value & " 0001 000103 2.00 0.00 2.00 0.00 0.00 / " & m.Groups(1).Value & " 0002 000104 1.00 0.00 1.00 0.00 0.00", SearchOrder(m.Groups(1).Value))
        ' 2 received raise the shelf by 24, a factor of 12 per unit received.
        Assert.Equal(before(0) + 24, Stock("000103")(0))
    End Sub

    <Fact>
    Public Sub BatchReceiptsReceiveEveryLineOfAnOrderButASkippedOne()
        Dim no As String = AddOrder("BATCH RECEIPT TEST", "104", "3", "2.00")
        ' The order is extended to three lines before the batch runs: 104 × 3, 103 × 1 and 102 ×
        ' 2.
        OnOrderSearch(no, Function(ctrl)
                              App.Click(App.Main, "tsbExtend")
                              Dim f As frmOrdersInfo = App.OpenForm(Of frmOrdersInfo)()
                              AddLine(f, "103", "1", "24.00")
                              AddLine(f, "102", "2", "3.00")
                              App.Click(f, "tsbSaveAndStay")
                              f.Close()
                              Return True
                          End Function)
        ' The verification dialog needs no input, so the fill does nothing and the dialog is
        ' simply accepted.
        AnswerDialog(Of dlgBatchReceiptsVerification)(Sub(d)
                                                      End Sub)
        Dim msg As String = OnReceiptSearch(no, Function(ctrl)
                                                    App.ClearMessages()
                                                    App.Click(App.Main, "tsbAddBatch")
                                                    Dim b As frmAddReceiptsBatch = App.OpenForm(Of frmAddReceiptsBatch)()
                                                    ' Receive All fills in a received quantity for every
                                                    ' line; the skip cell below then excludes one of
                                                    ' them.
                                                    App.Click(b, "tsmReceiveAll")
                                                    ' Line 3 is skipped.
                                                    App.Find(Of DataGridView)(b, "grdOrderItems").Item(11, 2).Value = True
                                                    App.Click(b, "tsbSaveAndStay")
                                                    Return App.AllMessages()
                                                End Function)
        App.DialogHandler = Nothing
        Assert.Contains("The Receipt records were added successfully.", msg)
        ' The first two lines are fully received. The skipped line keeps its 2 on order with
        ' nothing received.
        Assert.Equal(no & " 0001 000104 3.00 0.00 3.00 0.00 0.00 / " & no & " 0002 000103 1.00 0.00 1.00 0.00 0.00 / " & no & " 0003 000102 2.00 0.00 0.00 2.00 0.00", SearchOrder(no))
    End Sub

    ''' <summary>A batch receipt of 2 of 3 with 1 back-ordered leaves the line open, so purchasing gets it as partial (P).</summary>
    <Fact>
    Public Sub BatchReceiptThatBackOrdersPartOfALineIsPostedAsPartial()
        ' The PO number lets the receipt record be found in PORECEIPTS.txt afterwards.
        Dim no As String = AddOrder("BATCH PARTIAL TEST", "104", "3", "2.00", "700104")
        AnswerDialog(Of dlgBatchReceiptsVerification)(Sub(d)
                                                      End Sub)
        Dim msg As String = OnReceiptSearch(no, Function(ctrl)
                                                    App.ClearMessages()
                                                    App.Click(App.Main, "tsbAddBatch")
                                                    Dim b As frmAddReceiptsBatch = App.OpenForm(Of frmAddReceiptsBatch)()
                                                    Dim g As DataGridView = App.Find(Of DataGridView)(b, "grdOrderItems")
                                                    ' Column 14 of the first row takes the received
                                                    ' quantity and column 22 the back-ordered one: 2
                                                    ' received and 1 back-ordered out of 3.
                                                    g.Item(14, 0).Value = "2"
                                                    g.Item(22, 0).Value = "1"
                                                    App.Click(b, "tsbSaveAndStay")
                                                    Return App.AllMessages()
                                                End Function)
        App.DialogHandler = Nothing
        Assert.Contains("The Receipt records were added successfully.", msg)
        ' The pattern finds the record by PO and line, checks the received 2.00, skips two fields
        ' and expects P. The pipes are escaped because "|" would otherwise mean alternation.
        Assert.Matches("\|700104\|0001\|[^|]*\|2\.00\|[^|]*\|[^|]*\|P\|", IO.File.ReadAllText(IO.Path.Combine(App.DataFolder, "PORECEIPTS.txt")))
    End Sub

    <Fact>
    Public Sub AddOrderPutsItsLineOnOrder()
        ' Index 1 is the on-order figure, read before the order exists.
        Dim before As Double = Stock("000103")(1)
        Dim no As String = AddOrder("ORDER ADD TEST", "103", "5", "1.25")
        Assert.Equal(no & " 0001 000103 5.00 0.00 0.00 5.00 0.00", SearchOrder(no))
        ' Adding a 5-case line raises the stock's on-order figure by exactly 5.
        Assert.Equal(before + 5, Stock("000103")(1))
    End Sub

    ''' <summary>10 at 13.00 with 10% tax and 3.00 handling: the order search shows the items' cost, the tax and handling as the additional cost, and their total.</summary>
    <Fact>
    Public Sub OrderSearchShowsItsCostAndAdditionalCost()
        ' The items cost 10 × 13.00 = 130.00. Tax is 10% of that, 13.00, which with 3.00 handling
        ' makes 16.00 additional cost, for a total of 146.00.
        Dim no As String = AddOrder("ORDER COST TEST", "103", "10", "13.00", "", "10", "3.00")
        ' The three labels are read by name and joined with spaces in a fixed order: cost,
        ' additional cost, total.
        Dim shown As String = OnOrderSearch(no, Function(ctrl) String.Join(" ", {"lblOrderCost", "lblTotalAddtlCost", "lblOrderTotal"}.Select(Function(n) App.Find(Of Label)(ctrl, n).Text)))
        Assert.Equal("130.00 16.00 146.00", shown)
    End Sub

    <Fact>
    Public Sub ExtendOrderAddsALine()
        Dim no As String = AddOrder("ORDER EXTEND TEST", "103", "2", "1.00")
        Dim msg As String = OnOrderSearch(no, Function(ctrl)
                                                  App.ClearMessages()
                                                  App.Click(App.Main, "tsbExtend")
                                                  Dim f As frmOrdersInfo = App.OpenForm(Of frmOrdersInfo)()
                                                  AddLine(f, "102", "3", "2.00")
                                                  App.Click(f, "tsbSaveAndStay")
                                                  f.Close()
                                                  Return App.AllMessages()
                                              End Function)
        ' The message counts only the line added by the extend, not the order's existing one.
        Assert.Contains("1 items(s) have been added successfully", msg)
        ' The extended line gets the next line number, 0002, and goes fully on order.
        Assert.Equal(no & " 0001 000103 2.00 0.00 0.00 2.00 0.00 / " & no & " 0002 000102 3.00 0.00 0.00 3.00 0.00", SearchOrder(no))
    End Sub

    <Fact>
    Public Sub ModifyOrderHeaderChangesItsDescription()
        Dim no As String = AddOrder("ORDER MODIFY TEST", "103", "1", "1.00")
        OnOrderSearch(no, Function(ctrl)
                              App.Click(App.Main, "tsbModifyHeader")
                              Dim h As frmAddOrderHeader = App.OpenForm(Of frmAddOrderHeader)()
                              App.Type(App.Find(Of TextBox)(h, "txtName"), "HEADER CHANGED")
                              ' Save-and-stay keeps the header open, so it is closed here;
                              ' CloseForms would also catch it.
                              App.Click(h, "tsbSaveAndStay")
                              h.Close()
                              Return True
                          End Function)
        ' The order is searched again so the label reflects the saved header rather than anything
        ' still held on the open form.
        Assert.Equal("HEADER CHANGED", OnOrderSearch(no, Function(ctrl) App.Find(Of Label)(ctrl, "lblOrderDescription").Text))
    End Sub

    <Fact>
    Public Sub ChangeOrderItemChangesItsQuantityAndPrice()
        Dim before As Double = Stock("000104")(1)
        Dim no As String = AddOrder("ORDER CHANGE TEST", "104", "3", "1.00")
        ' Dialog3 is answered with the new quantity and price before the menu item below opens it.
        AnswerDialog(Of Dialog3)(Sub(d)
                                     App.Type(App.Find(Of TextBox)(d, "txtQtyOrdered"), "7")
                                     App.Type(App.Find(Of TextBox)(d, "txtUnitPrice"), "2.5")
                                 End Sub)
        Dim msg As String = OnOrderSearch(no, Function(ctrl)
                                                  App.ClearMessages()
                                                  App.Find(Of ToolStripItem)(ctrl, "tsmChangeOrderItem").PerformClick()
                                                  Return App.AllMessages()
                                              End Function)
        App.DialogHandler = Nothing
        Assert.Contains("Order item changed successfully", msg)
        Assert.Equal(no & " 0001 000104 7.00 0.00 0.00 7.00 0.00", SearchOrder(no))
        ' Cell 13 is not among the cells SearchOrder reads. It shows the line's extended cost, 7 ×
        ' 2.50 = 17.50.
        Assert.Equal("17.50", OnOrderSearch(no, Function(ctrl) App.Find(Of DataGridView)(ctrl, "grdSearchResults").Rows(0).Cells(13).FormattedValue))
        ' On order rises by 7 in all, not 3 + 7, so the change replaces the line's quantity rather
        ' than adding to it.
        Assert.Equal(before + 7, Stock("000104")(1))
    End Sub

    <Fact>
    Public Sub DeleteOrderTakesItOffOrder()
        Dim before As Double = Stock("000103")(1)
        Dim no As String = AddOrder("ORDER DELETE TEST", "103", "4", "1.00")
        Dim msg As String = OnOrderSearch(no, Function(ctrl)
                                                  App.ClearMessages()
                                                  App.Click(App.Main, "tsbDelete")
                                                  ' Delete on the main toolbar opens the order in
                                                  ' frmOrdersInfo. The deletion itself happens through
                                                  ' that form's own Delete button.
                                                  App.Click(App.OpenForm(Of frmOrdersInfo)(), "tsbDelete")
                                                  Return App.AllMessages()
                                              End Function)
        Assert.Contains("Order No: " & no & " has been deleted successfully", msg)
        ' With the order gone, the search grid is empty and SearchOrder returns the description
        ' label text.
        Assert.Equal("<ORDER NOT ON FILE>", SearchOrder(no))
        ' Deleting the order returns the on-order figure to its value before the order was added.
        Assert.Equal(before, Stock("000103")(1))
    End Sub

    <Fact>
    Public Sub AnOrderWithReceiptsIsNotDeleted()
        ' Order 1 is expected to already exist with receipts before any test runs; the search
        ' shows it as 000001.
        Dim status As String = OnOrderSearch("1", Function(ctrl)
                                                      App.Click(App.Main, "tsbDelete")
                                                      Dim f As frmOrdersInfo = App.OpenForm(Of frmOrdersInfo)()
                                                      App.Click(f, "tsbDelete")
                                                      ' The refusal is read from the form's status and not
                                                      ' from the message list, before the form is closed.
                                                      Dim s As String = f.GetStatus()
                                                      f.Close()
                                                      Return s
                                                  End Function)
        Assert.Contains("Order could not be deleted", status)
        ' The order is still on file with its first line and 20.00 ordered.
        Assert.StartsWith("000001 0001 000101 20.00", SearchOrder("1"))
    End Sub

    <Fact>
    Public Sub CancelOrderItemLowersWhatIsOnOrder()
        Dim before As Double = Stock("000104")(1)
        Dim no As String = AddOrder("ORDER CANCEL TEST", "104", "6", "1.00")
        ' Dialog2 is answered with 2 cancelled out of the 6 ordered.
        AnswerDialog(Of Dialog2)(Sub(d) App.Type(App.Find(Of TextBox)(d, "txtQtyCancelled"), "2"))
        OnOrderSearch(no, Function(ctrl)
                              App.Find(Of ToolStripItem)(ctrl, "tsmCancelItem").PerformClick()
                              Return True
                          End Function)
        App.DialogHandler = Nothing
        ' Ordered stays 6, cancelled shows 2, and on order drops to 6 − 2 = 4.
        Assert.Equal(no & " 0001 000104 6.00 2.00 0.00 4.00 0.00", SearchOrder(no))
        ' Only the 4 still open count toward the stock's on-order figure.
        Assert.Equal(before + 4, Stock("000104")(1))
    End Sub

    <Fact>
    Public Sub BackOrderAdjustmentPlacesAndRemovesABackOrder()
        Dim no As String = AddOrder("ORDER BO TEST", "104", "5", "1.00")
        AnswerDialog(Of Dialog4)(Sub(d)
                                     ' Placing 3 on back order raises the back-ordered figure
                                     ' without changing what is on order.
                                     App.Find(Of RadioButton)(d, "rbPlaceOnBO").Checked = True
                                     App.Type(App.Find(Of TextBox)(d, "txtQtyAdjusted"), "3")
                                 End Sub)
        OnOrderSearch(no, Function(ctrl)
                              App.Find(Of ToolStripItem)(ctrl, "tsmBackorderAdjustment").PerformClick()
                              Return True
                          End Function)
        ' The line shows 3 back-ordered while on order stays at 5.
        Assert.Equal(no & " 0001 000104 5.00 0.00 0.00 5.00 3.00", SearchOrder(no))
        ' A second handler replaces the first. This one removes 1 from back order, so 3 − 1 = 2
        ' should remain.
        AnswerDialog(Of Dialog4)(Sub(d)
                                     App.Find(Of RadioButton)(d, "rbRemoveFromBO").Checked = True
                                     App.Type(App.Find(Of TextBox)(d, "txtQtyAdjusted"), "1")
                                 End Sub)
        OnOrderSearch(no, Function(ctrl)
                              App.Find(Of ToolStripItem)(ctrl, "tsmBackorderAdjustment").PerformClick()
                              Return True
                          End Function)
        App.DialogHandler = Nothing
        Assert.Equal(no & " 0001 000104 5.00 0.00 0.00 5.00 2.00", SearchOrder(no))
    End Sub

    ''' <summary>A line the server refuses (a quantity too long for its field reaches it as 0) leaves the new order open in change mode: the line is taken out and entered again, and the second save adds it to the same order.</summary>
    <Fact>
    Public Sub AddOrderWithARefusedLineStaysOpenToCorrectIt()
        OpenTask("SOUPDT")
        Dim no As String = App.Run(Function()
                                       App.ClearMessages()
                                       App.Click(App.Main, "tsbAdd")
                                       Dim h As frmAddOrderHeader = App.OpenForm(Of frmAddOrderHeader)()
                                       Key(h)
                                       App.Type(App.Find(Of TextBox)(h, "txtVendorNo"), "101")
                                       App.Type(App.Find(Of TextBox)(h, "txtName"), "ORDER REFUSED LINE TEST")
                                       App.Click(h, "tsbSaveAndStay")
                                       Dim f As frmOrdersInfo = App.OpenForm(Of frmOrdersInfo)()
                                       AddLine(f, "103", "2", "1.00")
                                       ' This quantity is accepted on the screen, but the server
                                       ' refuses it when the order is saved.
                                       AddLine(f, "104", "1000000000", "1.00")
                                       App.Click(f, "tsbSaveAndStay")
                                       ' The message names the refused line by its number, 0002.
                                       Assert.Contains("The following lines could not be saved:" & vbCrLf & "0002 - ", App.AllMessages())
                                       ' The form must still be open after the refused save, which
                                       ' is what lets the line be corrected.
                                       Assert.False(f.IsDisposed, App.AllMessages())
                                       Dim g As DataGridView = App.Find(Of DataGridView)(f, "grdSearchResults")
                                       ' The current cell is moved to the second row so the remove
                                       ' button below acts on the refused line.
                                       g.CurrentCell = g.Rows(1).Cells(9)
                                       App.Click(f, "tsbRemoveIssueOrOrderItemLine")
                                       AddLine(f, "104", "1", "1.00")
                                       ' Messages are cleared so the check below sees only the
                                       ' second save's result.
                                       App.ClearMessages()
                                       App.Click(f, "tsbSaveAndStay")
                                       ' Only the re-entered line is reported as added, since the
                                       ' first line was already saved.
                                       Assert.Contains("1 items(s) have been added successfully", App.AllMessages())
                                       f.Close()
                                       ' The order number is read from the form's record, because
                                       ' this flow's messages are not parsed for it.
                                       Return f.CurrOrderRecord.OrderNo
                                   End Function)
        Assert.Equal(no & " 0001 000103 2.00 0.00 0.00 2.00 0.00 / " & no & " 0002 000104 1.00 0.00 0.00 1.00 0.00", SearchOrder(no))
    End Sub

End Class

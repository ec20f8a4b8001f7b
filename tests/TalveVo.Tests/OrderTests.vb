Imports System.Text.RegularExpressions
Imports TalveVo
Imports TalveVo.MasterfileBroker

''' <summary>Stores orders and receipts (and the stock quantities they move), driven from the main window.</summary>
Public Class OrderTests

#Region "Helpers"

    ''' <summary>Types a value into a box and leaves it: its Validating and Validated handlers run (the members App.Type calls are not in Mono's Control).</summary>
    Private Shared Sub TypeIn(ByVal box As Control, ByVal value As String)
        box.Focus()
        box.Text = value
        Dim e As New System.ComponentModel.CancelEventArgs
        GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, New Object() {e})
        If Not e.Cancel Then GetType(Control).GetMethod("OnValidated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Selects a task in the tree once the main window has loaded it (the harness may start before the tree is in).</summary>
    Private Shared Function OpenTask(ByVal task As String) As Control
        Dim until As Date = Now.AddSeconds(60)
        Do
            Try
                Return App.Run(Function()
                                   App.OpenTask(task)
                                   Return CType(App.Main.CurrVisibleSearchControl, Control)
                               End Function)
            Catch ex As Exception When Now < until
                Threading.Thread.Sleep(300)
            End Try
        Loop
    End Function

    ''' <summary>The lines of an order as the order search shows them (order, line, stock, ordered, cancelled, received, on order, back-ordered), or the order label when none.</summary>
    Private Shared Function SearchOrder(ByVal orderNo As String) As String
        Dim ctrl As Control = OpenTask("SOUPDT")
        Return App.Run(Function()
                           TypeIn(App.Find(Of TextBox)(ctrl, "txtOrderNo"), orderNo)
                           App.Click(App.Main, "tsbSearch")
                           Dim g As DataGridView = App.Find(Of DataGridView)(ctrl, "grdSearchResults")
                           If g.Rows.Count = 0 Then Return App.Find(Of Label)(ctrl, "lblOrderDescription").Text
                           Return String.Join(" / ", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells(2).FormattedValue, r.Cells(8).FormattedValue, r.Cells(9).FormattedValue, r.Cells(12).FormattedValue, r.Cells(14).FormattedValue, r.Cells(15).FormattedValue, r.Cells(16).FormattedValue, r.Cells(17).FormattedValue)))
                       End Function)
    End Function

    Private Shared Sub AddLine(ByVal f As Form, ByVal stockNo As String, ByVal qty As String, ByVal price As String)
        TypeIn(App.Find(Of TextBox)(f, "txtStockNo"), stockNo)
        TypeIn(App.Find(Of TextBox)(f, "txtQtyOrdered"), qty)
        TypeIn(App.Find(Of TextBox)(f, "txtUnitPrice"), price)
        App.Click(f, "tsbAddItem")
    End Sub

    ''' <summary>Adds an order (vendor 000101) with one line through the order screens; returns its number.</summary>
    Private Shared Function AddOrder(ByVal desc As String, ByVal stockNo As String, ByVal qty As String, ByVal price As String) As String
        OpenTask("SOUPDT")
        Return App.Run(Function()
                           App.ClearMessages()
                           App.Click(App.Main, "tsbAdd")
                           Dim h As frmAddOrderHeader = App.OpenForm(Of frmAddOrderHeader)()
                           TypeIn(App.Find(Of TextBox)(h, "txtVendorNo"), "101")
                           TypeIn(App.Find(Of TextBox)(h, "txtName"), desc)
                           App.Click(h, "tsbSaveAndStay")
                           Dim f As frmOrdersInfo = App.OpenForm(Of frmOrdersInfo)()
                           AddLine(f, stockNo, qty, price)
                           App.Click(f, "tsbSaveAndStay")
                           Dim m As Match = Regex.Match(App.AllMessages(), "Order No (\d+) and 1 items\(s\) have been added successfully")
                           Assert.True(m.Success, App.AllMessages())
                           Return m.Groups(1).Value
                       End Function)
    End Function

    ''' <summary>On hand, on order, on back order (as the server counts them) and the AUP of a stock item of WH 01, FY 2027.</summary>
    Private Shared Function Stock(ByVal stockNo As String) As String
        Return App.Run(Function()
                           Dim q As StockQuantityInfo = GetStockQuantityInfo(Socket(), New StockQuantityGetParms("001", "01", stockNo, "2027", "0000", True))
                           Dim sk As STOCKRecord = GetStockRecord(Socket(), New MasterfileGetParms.STOCKGetParms("001", "01", "27", stockNo))
                           Return String.Format("onhand {0:0.00} onorder {1:0.00} bo {2:0.00} aup {3:0.0000}", q.StockOnHand, q.OnOrder, q.OnBackOrder, CType(sk.Value, TELTANORSystem.Databases.STRSYS.STOCK).AvgUnitPrice)
                       End Function)
    End Function

    ''' <summary>The program's stores socket (EntryPoint is Friend).</summary>
    Private Shared Function Socket() As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
        Return CType(GetType(frmMain).Assembly.GetType("TalveVo.EntryPoint").GetField("_MySocketProxy", Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
    End Function

#End Region

    <Fact>
    Public Sub AddOrderPutsItsLineOnOrder()
        Dim before As String = Stock("000103")
        Dim no As String = AddOrder("ORDER ADD TEST", "103", "5", "1.25")
        Assert.Equal(no & " 0001 000103 5.00 0.00 0.00 5.00 0.00", SearchOrder(no))
        Console.WriteLine(before & " -> " & Stock("000103"))
    End Sub

End Class

' Stand-in for the stores server's FASTORD module: order headers and items (get, add, change,
' delete), cancelling an order item and adjusting its back order. An order item puts its quantity
' on order; what happened to it since (received, damaged, back-ordered, cancelled, back-order
' adjustments) is kept as STORES_RECEIPT records of the line, the kind in DamagedFlag.
Imports TELTANORSystem.Databases

Namespace StandIns.Server

    ''' <summary>The quantities of one order line, read off its STORES_RECEIPT records.</summary>
    Public Class OrderLineQtys
        Public Ordered As Double
        Public Received As Double
        Public Damaged As Double
        Public Cancelled As Double
        ''' <summary>Placed on back order (receipts' back orders and back-order adjustments).</summary>
        Public BackOrdered As Double
        Public ValueReceived As Double

        ''' <summary>Of the back orders, how much has come in since.</summary>
        Public ReadOnly Property BackOrderReceived As Double
            Get
                Return Math.Max(0, Math.Min(BackOrdered, Received - (Ordered - BackOrdered)))
            End Get
        End Property

        ''' <summary>Back orders still outstanding.</summary>
        Public ReadOnly Property OnBackOrder As Double
            Get
                Return Math.Max(0, BackOrdered - BackOrderReceived)
            End Get
        End Property

        ''' <summary>Still to come: ordered less received and cancelled.</summary>
        Public ReadOnly Property OnOrder As Double
            Get
                Return Math.Max(0, Ordered - Received - Cancelled)
            End Get
        End Property
    End Class

    ''' <summary>FASTORD: stores orders.</summary>
    Public NotInheritable Class FastOrd

        Private Sub New()
        End Sub

        ''' <summary>The kinds of STORES_RECEIPT records (DamagedFlag).</summary>
        Public Const KindReceived As String = "R", KindDamaged As String = "D", KindBackOrder As String = "B", KindCancelled As String = "C", KindBOAdjust As String = "A"

        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            Select Case c.Cmd & "/" & c.Opt
                Case "01/01" : Return GetOrderHeaderRecords(c)
                Case "01/02" : Return GetOrderItemRecords(c)
                Case "02/02" : Return AddChangeHeader(c, True)
                Case "02/03" : Return AddChangeHeader(c, False)
                Case "02/04" : Return DeleteOrder(c)
                Case "03/02" : Return AddChangeItem(c, True)
                Case "03/03" : Return AddChangeItem(c, False)
                Case "03/04"
                    If c.Parts.Count > 1 Then Return CancelOrderItem(c)
                    Return DeleteOrderItem(c)
                Case "03/05" : Return AdjustBackOrder(c)
            End Select
            Return c.Refused(String.Format("FASTORD {0}/{1} not known to the server", c.Cmd, c.Opt))
        End Function

#Region "Tables"

        Public Shared ReadOnly Property Orders As RecordTable
            Get
                Transactions.EnsureTables()
                Return Tables.Open("STORES_ORDER")
            End Get
        End Property

        Public Shared ReadOnly Property Items As RecordTable
            Get
                Transactions.EnsureTables()
                Return Tables.Open("STORES_ORDR_ITEM")
            End Get
        End Property

        Public Shared ReadOnly Property Receipts As RecordTable
            Get
                Transactions.EnsureTables()
                Return Tables.Open("STORES_RECEIPT")
            End Get
        End Property

        Public Shared Function FindOrder(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal no As String) As Object
            If ServerText.ToInt(no) = 0 Then Return Nothing
            Return Orders.FindParts(New String() {dist, wh, fy, Transactions.K(no, 6)})
        End Function

        Public Shared Function FindItem(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal no As String, ByVal line As String) As Object
            If ServerText.ToInt(no) = 0 OrElse ServerText.ToInt(line) = 0 Then Return Nothing
            Return Items.FindParts(New String() {dist, wh, fy, Transactions.K(no, 6), Transactions.K(line, 4)})
        End Function

        Public Shared Function ItemsOf(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal no As String) As List(Of STRSYS.STORES_ORDR_ITEM)
            Dim t As RecordTable = Items
            Return t.Where(Function(o) t.Matches(o, New String() {dist, wh, fy, Transactions.K(no, 6), ""})).Select(Function(o) CType(o, STRSYS.STORES_ORDR_ITEM)).ToList()
        End Function

        ''' <summary>The STORES_RECEIPT records of an order line.</summary>
        Public Shared Function ReceiptsOf(ByVal it As STRSYS.STORES_ORDR_ITEM) As List(Of STRSYS.STORES_RECEIPT)
            Dim t As RecordTable = Receipts
            Return t.Where(Function(o) t.Matches(o, New String() {it.WhNo, it.YrNo, it.SoNo, it.LineNo, "", ""})).Select(Function(o) CType(o, STRSYS.STORES_RECEIPT)).ToList()
        End Function

        Public Shared Function Kind(ByVal r As STRSYS.STORES_RECEIPT) As String
            Dim k As String = If(r.DamagedFlag, "").Trim()
            If k = "Y" Then Return KindDamaged
            If k.Length = 0 OrElse k = "N" Then Return KindReceived
            Return k
        End Function

        Public Shared Function QtysOf(ByVal it As STRSYS.STORES_ORDR_ITEM) As OrderLineQtys
            Dim q As New OrderLineQtys With {.Ordered = it.OrderAmt}
            For Each r As STRSYS.STORES_RECEIPT In ReceiptsOf(it)
                Select Case Kind(r)
                    Case KindReceived : q.Received += r.ReceiptAmt : q.ValueReceived += r.Value
                    Case KindDamaged : q.Damaged += r.ReceiptAmt
                    Case KindCancelled : q.Cancelled += r.ReceiptAmt
                    Case KindBackOrder, KindBOAdjust : q.BackOrdered += r.ReceiptAmt
                End Select
            Next
            Return q
        End Function

        ''' <summary>Writes a STORES_RECEIPT record of the line (kind, quantity, value, date); its time stamp kept unique.</summary>
        Public Shared Function WriteLineRecord(ByVal it As STRSYS.STORES_ORDR_ITEM, ByVal k As String, ByVal qty As Double, ByVal value As Double, ByVal d As Date) As STRSYS.STORES_RECEIPT
            Dim r As New STRSYS.STORES_RECEIPT(Rec.FileDataType)
            r.WhNo = it.WhNo : r.YrNo = it.YrNo : r.SoNo = it.SoNo : r.LineNo = it.LineNo
            r.SkWhNo = it.WhNo : r.SkYrNo = it.YrNo
            r.DateStamp = Transactions.DateOr(d) : r.ReceiptAmt = qty : r.DamagedFlag = k : r.Value = Math.Round(value, 2)
            r.OprIdAdd = Transactions.User() : r.DateAdded = Date.Today : r.OprIdChg = Transactions.User() : r.DateChged = Date.Today
            r.TimeStamp = Transactions.NowTime()
            Dim t As RecordTable = Receipts
            While Not t.Add(r)
                r.TimeStamp += 1
            End While
            Return r
        End Function

        ''' <summary>The order header's amounts: items' cost, tax on it, additional cost (tax and handling).</summary>
        Public Shared Sub Amounts(ByVal so As STRSYS.STORES_ORDER, ByRef itemsCost As Double, ByRef tax As Double, ByRef addtl As Double)
            itemsCost = 0
            For Each it As STRSYS.STORES_ORDR_ITEM In ItemsOf(so.DiNo, so.WhNo, so.YrNo, so.No)
                itemsCost += it.OrderAmt * it.UnitPrice
            Next
            itemsCost = Math.Round(itemsCost, 2)
            tax = Math.Round(itemsCost * so.Taxp / 100, 2)
            addtl = tax + so.HndCharge
        End Sub

        ''' <summary>Keeps the header's order amount and cost (both the cost of the items) up to date.</summary>
        Public Shared Sub UpdateHeaderTotals(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal no As String)
            Dim o As Object = FindOrder(dist, wh, fy, no)
            If o Is Nothing Then Exit Sub
            Dim so As STRSYS.STORES_ORDER = CType(o, STRSYS.STORES_ORDER)
            Dim cost, tax, addtl As Double
            Amounts(so, cost, tax, addtl)
            so.OrderAmt = cost
            so.Cost = cost
            so.OrderRcv = ItemsOf(dist, wh, fy, no).Sum(Function(it) QtysOf(it).ValueReceived)
            Orders.Change(so)
        End Sub

#End Region

#Region "Get"

        ''' <summary>dist, wh, YYYY, order (15; 000000 = all orders of the year): STORES_ORDER + VENDOR + tax, additional cost, total cost.</summary>
        Private Shared Function GetOrderHeaderRecords(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim t As RecordTable = Orders
            Dim no As String = Transactions.Txt(m, 9, 6)
            Dim dist As String = Transactions.Txt(m, 0, 3)
            Dim hits As List(Of Object) = t.Where(Function(o) t.Matches(o, New String() {dist, Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), If(ServerText.ToInt(no) = 0, "", no)}))
            Dim vt As RecordTable = Tables.Open("VENDOR")
            Dim texts As New List(Of String)
            For Each o As Object In hits
                Dim so As STRSYS.STORES_ORDER = CType(o, STRSYS.STORES_ORDER)
                Dim v As Object = vt.FindParts(New String() {dist, so.VeNo})
                If v Is Nothing Then v = Rec.NewRecord(vt.RecordType)
                Dim cost, tax, addtl As Double
                Amounts(so, cost, tax, addtl)
                texts.Add(c.Text(so) & c.Text(v) & Transactions.N2(tax) & Transactions.N2(addtl) & Transactions.N2(cost + addtl))
            Next
            Return c.DoneRecords(texts, c.Size(t) + c.Size(vt) + 36, "Order " & no.Trim() & " not on file")
        End Function

        ''' <summary>The order item's text and the 298 characters the order screens read (G7).</summary>
        Public Shared Function ItemText(ByVal c As ServerCall, ByVal it As STRSYS.STORES_ORDR_ITEM) As String
            Dim skObj As Object = Transactions.FindStock(it.DiNo, it.WhNo, it.YrNo, it.SkNo)
            Dim sk As STRSYS.STOCK = If(skObj Is Nothing, New STRSYS.STOCK(Rec.FileDataType), CType(skObj, STRSYS.STOCK))
            Dim q As OrderLineQtys = QtysOf(it)
            Dim sb As New Text.StringBuilder(c.Text(it))
            sb.Append(ServerText.L(sk.UnitOrder, 8)).Append(ServerText.L(sk.Desc, 40)).Append(ServerText.L(sk.DescShort, 24))
            sb.Append(Transactions.N2(q.OnBackOrder)).Append(Transactions.N2(q.Damaged)).Append(Transactions.N2(q.Received)).Append(Transactions.N2(q.Ordered))
            sb.Append(Transactions.N2(q.ValueReceived)).Append(Transactions.N2(it.OrderAmt * it.UnitPrice))
            sb.Append(Transactions.N2(q.BackOrdered)).Append(Transactions.N2(q.BackOrderReceived)).Append(Transactions.N2(q.Cancelled))
            sb.Append(Transactions.N2(q.Ordered)).Append(Transactions.N2(q.OnOrder))
            sb.Append(ServerText.L(sk.UnitIssue, 8)).Append(Transactions.N2(sk.RatioUoo)).Append(Transactions.N2(sk.RatioUoi))
            sb.Append(ServerText.L(sk.Status, 2))
            sb.Append(Transactions.N2(Transactions.ValueOnHand(sk))).Append(Transactions.N2(Transactions.OnHand(sk))).Append(Transactions.N2(Transactions.OnHand(sk) - sk.EncIssues - sk.EncBissues))
            sb.Append(Transactions.N4(sk.AvgUnitPrice)).Append(Transactions.N4(sk.ChgUnitPrice))
            Return sb.ToString()
        End Function

        ''' <summary>dist, wh, YYYY, order (15): the order's items with their 298 characters.</summary>
        Private Shared Function GetOrderItemRecords(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim list As List(Of STRSYS.STORES_ORDR_ITEM) = ItemsOf(Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), Transactions.Txt(m, 9, 6))
            Return c.DoneRecords(list.Select(Function(it) ItemText(c, it)).ToList(), c.Size(Items) + 298, "No items on file for order " & Transactions.Txt(m, 9, 6).Trim())
        End Function

#End Region

#Region "Headers"

        ''' <summary>The STORES_ORDER record: added (an order number taken from the SO odometer when none is given) or changed.</summary>
        Private Shared Function AddChangeHeader(ByVal c As ServerCall, ByVal adding As Boolean) As List(Of ServerReply)
            Dim t As RecordTable = Orders
            Dim so As STRSYS.STORES_ORDER = CType(c.Parse(t, c.Message), STRSYS.STORES_ORDER)
            Dim dist As String = Transactions.K(so.DiNo, 3), wh As String = Transactions.K(so.WhNo, 2), fy As String = Transactions.Yr2(so.YrNo)
            so.DiNo = dist : so.WhNo = wh : so.YrNo = fy
            If so.DateStamp = Date.MinValue Then so.DateStamp = Date.Today
            If adding Then
                Dim why As String = Transactions.OutsideWindow(dist, wh, fy, 2, so.DateStamp)
                If why IsNot Nothing Then Return c.Refused(why)
                If ServerText.ToInt(so.No) = 0 Then
                    Do
                        so.No = ServerText.R0(FastCm.TakeNextNumber(dist, fy, "SO"), 6)
                    Loop While FindOrder(dist, "", fy, so.No) IsNot Nothing
                ElseIf FindOrder(dist, wh, fy, so.No) IsNot Nothing Then
                    Return c.Refused("Order " & so.No & " is already on file")
                End If
                so.No = Transactions.K(so.No, 6)
                so.OprIdAdd = Transactions.User() : so.DateAdded = Date.Today
                so.OrderAmt = 0 : so.OrderRcv = 0 : so.Cost = 0
            Else
                Dim o As Object = FindOrder(dist, wh, fy, so.No)
                If o Is Nothing Then Return c.Refused("Order " & so.No & " not on file")
                Dim old As STRSYS.STORES_ORDER = CType(o, STRSYS.STORES_ORDER)
                so.No = old.No : so.OprIdAdd = old.OprIdAdd : so.DateAdded = old.DateAdded
            End If
            so.OprIdChg = Transactions.User() : so.DateChged = Date.Today : so.TimeStamp = Transactions.NowTime()
            t.Put(so)
            UpdateHeaderTotals(dist, wh, fy, so.No)
            so = CType(FindOrder(dist, wh, fy, so.No), STRSYS.STORES_ORDER)
            Return New List(Of ServerReply) From {c.Reply("03", c.Text(so), 1, c.Size(t))}
        End Function

        ''' <summary>dist, wh, YYYY, order (15): the order and its items go, what is still on order comes off; refused once anything was received.</summary>
        Private Shared Function DeleteOrder(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim dist, wh, fy, no As String
            If m.TrimEnd().Length > 15 Then
                Dim so As STRSYS.STORES_ORDER = CType(c.Parse(Orders, m), STRSYS.STORES_ORDER)
                dist = so.DiNo : wh = so.WhNo : fy = so.YrNo : no = so.No
            Else
                dist = Transactions.Txt(m, 0, 3) : wh = Transactions.Txt(m, 3, 2) : fy = Transactions.Txt(m, 5, 4) : no = Transactions.Txt(m, 9, 6)
            End If
            Dim o As Object = FindOrder(dist, wh, fy, no)
            If o Is Nothing Then Return c.Refused("Order " & no.Trim() & " not on file")
            Dim list As List(Of STRSYS.STORES_ORDR_ITEM) = ItemsOf(dist, wh, fy, no)
            If list.Any(Function(it) QtysOf(it).Received > 0) Then Return c.Refused("Order " & no.Trim() & " has receipts and cannot be deleted")
            For Each it As STRSYS.STORES_ORDR_ITEM In list
                RemoveItem(it)
            Next
            Orders.Delete(o)
            Return c.Done()
        End Function

#End Region

#Region "Items"

        ''' <summary>
        ''' Add: the STORES_ORDR_ITEM record + qty received, damaged, back-ordered (N(9.2) each; the
        ''' receipt itself comes with the receipt request; an insta-order line with no order quantity
        ''' orders their sum); change: the record. The stock item's
        ''' orders and on-order quantity follow the line's quantity.
        ''' </summary>
        Private Shared Function AddChangeItem(ByVal c As ServerCall, ByVal adding As Boolean) As List(Of ServerReply)
            Dim t As RecordTable = Items
            Dim it As STRSYS.STORES_ORDR_ITEM = CType(c.Parse(t, ServerText.L(c.Message, c.Size(t))), STRSYS.STORES_ORDR_ITEM)
            Dim dist As String = Transactions.K(it.DiNo, 3), wh As String = Transactions.K(it.WhNo, 2), fy As String = Transactions.Yr2(it.YrNo)
            it.DiNo = dist : it.WhNo = wh : it.YrNo = fy : it.SoNo = Transactions.K(it.SoNo, 6) : it.SkNo = Transactions.K(it.SkNo, 6)
            it.SoNo1 = it.SoNo
            Dim hdr As Object = FindOrder(dist, wh, fy, it.SoNo)
            If hdr Is Nothing Then Return c.Refused("Order " & it.SoNo & " not on file")
            Dim so As STRSYS.STORES_ORDER = CType(hdr, STRSYS.STORES_ORDER)
            Dim skObj As Object = Transactions.FindStock(dist, wh, fy, it.SkNo)
            If skObj Is Nothing Then Return c.Refused("Stock item " & it.SkNo & " not on file for FY " & ServerText.Year4(fy))
            If adding AndAlso it.OrderAmt = 0 Then
                ' An insta-order line comes with no order quantity: what is received, damaged and back-ordered on it is ordered.
                Dim rest As String = ServerText.L(c.Message, c.Size(t) + 36).Substring(c.Size(t))
                it.OrderAmt = Transactions.Num(rest, 0, 2) + Transactions.Num(rest, 12, 2) + Transactions.Num(rest, 24, 2)
            End If
            If it.OrderAmt <= 0 Then Return c.Refused("Order quantity must be greater than zero")
            Dim prevQty As Double = 0
            If adding Then
                If ServerText.ToInt(it.LineNo) = 0 Then
                    Dim last As Integer = ItemsOf(dist, wh, fy, it.SoNo).Select(Function(x) ServerText.ToInt(x.LineNo)).DefaultIfEmpty(0).Max()
                    it.LineNo = ServerText.R0(last + 1, 4)
                End If
                it.LineNo = Transactions.K(it.LineNo, 4)
                If FindItem(dist, wh, fy, it.SoNo, it.LineNo) IsNot Nothing Then Return c.Refused("Order line " & it.LineNo & " is already on file")
                it.OprIdAdd = Transactions.User() : it.DateAdded = Date.Today
            Else
                Dim o As Object = FindItem(dist, wh, fy, it.SoNo, it.LineNo)
                If o Is Nothing Then Return c.Refused("Order line " & it.LineNo.Trim() & " not on file")
                Dim old As STRSYS.STORES_ORDR_ITEM = CType(o, STRSYS.STORES_ORDR_ITEM)
                If Transactions.K(old.SkNo, 6) <> it.SkNo Then Return c.Refused("The stock item of an order line cannot be changed")
                Dim q As OrderLineQtys = QtysOf(old)
                If it.OrderAmt < q.Received + q.Cancelled Then Return c.Refused(String.Format("Order quantity cannot be less than the {0:0.00} received and cancelled", q.Received + q.Cancelled))
                prevQty = old.OrderAmt
                it.LineNo = old.LineNo : it.OprIdAdd = old.OprIdAdd : it.DateAdded = old.DateAdded
            End If
            it.OprIdChg = Transactions.User() : it.DateChged = Date.Today : it.TimeStamp = Transactions.NowTime()
            t.Put(it)
            Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
            sk.Orders += it.OrderAmt - prevQty
            sk.OnOrder += it.OrderAmt - prevQty
            sk.LastPoNo = so.PoNo : sk.LastVendor = so.VeNo
            sk.LastOrderDate = so.DateStamp : sk.LastOrderPrice = it.UnitPrice
            Transactions.SaveStock(sk)
            UpdateHeaderTotals(dist, wh, fy, it.SoNo)
            Return New List(Of ServerReply) From {c.Reply("03", c.Text(it), 1, c.Size(t))}
        End Function

        ''' <summary>Deletes an order line: what is still on order comes off the stock item's orders.</summary>
        Private Shared Sub RemoveItem(ByVal it As STRSYS.STORES_ORDR_ITEM)
            Dim q As OrderLineQtys = QtysOf(it)
            Dim skObj As Object = Transactions.FindStock(it.DiNo, it.WhNo, it.YrNo, it.SkNo)
            If skObj IsNot Nothing Then
                Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
                sk.Orders -= it.OrderAmt
                sk.OnOrder -= q.OnOrder
                sk.OnBorder -= q.OnBackOrder
                Transactions.SaveStock(sk)
            End If
            Dim rt As RecordTable = Receipts
            For Each r As STRSYS.STORES_RECEIPT In ReceiptsOf(it)
                rt.Delete(r)
            Next
            Items.Delete(it)
        End Sub

        ''' <summary>A single-message 03/04: the order item record (its key) is deleted.</summary>
        Private Shared Function DeleteOrderItem(ByVal c As ServerCall) As List(Of ServerReply)
            Dim it As STRSYS.STORES_ORDR_ITEM = CType(c.Parse(Items, ServerText.L(c.Message, c.Size(Items))), STRSYS.STORES_ORDR_ITEM)
            Dim o As Object = FindItem(it.DiNo, it.WhNo, it.YrNo, it.SoNo, it.LineNo)
            If o Is Nothing Then Return c.Refused("Order line not on file")
            Dim old As STRSYS.STORES_ORDR_ITEM = CType(o, STRSYS.STORES_ORDR_ITEM)
            If QtysOf(old).Received > 0 Then Return c.Refused("The order line has receipts and cannot be deleted")
            RemoveItem(old)
            UpdateHeaderTotals(old.DiNo, old.WhNo, old.YrNo, old.SoNo)
            Return c.Done()
        End Function

        ''' <summary>
        ''' 02: dist, wh, YYYY, order, line, stock, cancel qty N(9.2), unit price N(7.4), adjust back
        ''' orders Y/N (50): the quantity no longer comes; with Y it also comes off the back order.
        ''' </summary>
        Private Shared Function CancelOrderItem(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            If m.Trim().Length = 0 Then m = c.First.Message
            Dim o As Object = FindItem(Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), Transactions.Txt(m, 9, 6), Transactions.Txt(m, 15, 4))
            If o Is Nothing Then Return c.Refused("Order line not on file")
            Dim it As STRSYS.STORES_ORDR_ITEM = CType(o, STRSYS.STORES_ORDR_ITEM)
            Dim why As String = Transactions.OutsideWindow(it.DiNo, it.WhNo, it.YrNo, 2, Date.Today)
            If why IsNot Nothing Then Return c.Refused(why)
            Dim qty As Double = Transactions.Num(m, 25, 2)
            Dim adjustBO As Boolean = Transactions.Txt(m, 49, 1) = "Y"
            Dim q As OrderLineQtys = QtysOf(it)
            If qty <= 0 Then Return c.Refused("Cancel quantity must be greater than zero")
            If qty > q.OnOrder + 0.000001 Then Return c.Refused(String.Format("Cancel quantity {0:0.00} is more than the {1:0.00} on order", qty, q.OnOrder))
            WriteLineRecord(it, KindCancelled, qty, qty * it.UnitPrice, Date.Today)
            Dim boOff As Double = 0
            If adjustBO Then
                boOff = Math.Min(qty, q.OnBackOrder)
                If boOff > 0 Then WriteLineRecord(it, KindBOAdjust, -boOff, 0, Date.Today)
            End If
            Dim skObj As Object = Transactions.FindStock(it.DiNo, it.WhNo, it.YrNo, it.SkNo)
            If skObj IsNot Nothing Then
                Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
                sk.OnOrder -= qty
                sk.OnBorder -= boOff
                Transactions.SaveStock(sk)
            End If
            UpdateHeaderTotals(it.DiNo, it.WhNo, it.YrNo, it.SoNo)
            Return c.Done()
        End Function

        ''' <summary>
        ''' dist, wh, YYYY, order, line, stock, qty N(9.2), reason 30, date D8, flag I (place on back
        ''' order) or D (remove) (76).
        ''' </summary>
        Private Shared Function AdjustBackOrder(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim o As Object = FindItem(Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), Transactions.Txt(m, 9, 6), Transactions.Txt(m, 15, 4))
            If o Is Nothing Then Return c.Refused("Order line not on file")
            Dim it As STRSYS.STORES_ORDR_ITEM = CType(o, STRSYS.STORES_ORDR_ITEM)
            Dim qty As Double = Transactions.Num(m, 25, 2)
            Dim d As Date = Transactions.DateOr(Transactions.Dt(m, 67))
            Dim why As String = Transactions.OutsideWindow(it.DiNo, it.WhNo, it.YrNo, 2, d)
            If why IsNot Nothing Then Return c.Refused(why)
            Dim remove As Boolean = Transactions.Txt(m, 75, 1) = "D"
            Dim q As OrderLineQtys = QtysOf(it)
            If qty <= 0 Then Return c.Refused("Adjustment quantity must be greater than zero")
            If remove AndAlso qty > q.OnBackOrder + 0.000001 Then Return c.Refused(String.Format("Adjustment {0:0.00} exceeds the {1:0.00} on back order", qty, q.OnBackOrder))
            If Not remove AndAlso qty > q.OnOrder - q.OnBackOrder + 0.000001 Then Return c.Refused(String.Format("Adjustment {0:0.00} exceeds the {1:0.00} on order and not back-ordered", qty, q.OnOrder - q.OnBackOrder))
            Dim signed As Double = If(remove, -qty, qty)
            WriteLineRecord(it, KindBOAdjust, signed, 0, d)
            Dim skObj As Object = Transactions.FindStock(it.DiNo, it.WhNo, it.YrNo, it.SkNo)
            If skObj IsNot Nothing Then
                Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
                sk.OnBorder += signed
                Transactions.SaveStock(sk)
            End If
            Return c.Done()
        End Function

#End Region

    End Class

End Namespace

' Stand-in for the stores server's FASTRCT module: receipts of order items (get, add, batch add
' and its calculations, delete with the new AUP and CUP, the amounts, quantities and new value the
' receipt screens ask for). A receipt adds its issue units to stock on hand and moves the average
' unit price: new AUP = (value on hand + net value received) / (on hand + units received).
Imports TELTANORSystem.Databases

Namespace StandIns.Server

    ''' <summary>FASTRCT: receipts.</summary>
    Public NotInheritable Class FastRct

        Private Sub New()
        End Sub

        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            Select Case c.Cmd & "/" & c.Opt
                Case "02/01" : Return GetReceiptDetails(c)
                Case "02/02" : Return GetReceiptRecords(c)
                Case "02/03" : Return AddReceipt(c)
                Case "02/04" : Return AddGLReceipt(c)
                Case "02/05" : Return AddReceiptsBatch(c)
                Case "03/01" : Return c.Done(Amounts(c.Message))
                Case "03/02" : Return GetReceiptQtys(c)
                Case "03/03" : Return GetNewValueAUPCUP(c)
                Case "03/04" : Return GetBatchCalculations(c)
                Case "04/01" : Return DeleteReceipts(c)
                Case "04/02" : Return GetDeleteAUPCUP(c)
            End Select
            Return c.Refused(String.Format("FASTRCT {0}/{1} not known to the server", c.Cmd, c.Opt))
        End Function

        ''' <summary>The order line of a key (dist, wh, YYYY, order, line at 0); Nothing when not on file.</summary>
        Private Shared Function LineOf(ByVal m As String) As Object
            Return FastOrd.FindItem(Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), Transactions.Txt(m, 9, 6), Transactions.Txt(m, 15, 4))
        End Function

        Private Shared Function StockOfKey(ByVal m As String) As Object
            Return Transactions.FindStock(Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), Transactions.Txt(m, 19, 6))
        End Function

#Region "Get"

        ''' <summary>dist, wh, YYYY, order, line (19): the line's receipts (received, damaged, back-ordered).</summary>
        Private Shared Function GetReceiptRecords(ByVal c As ServerCall) As List(Of ServerReply)
            Dim o As Object = LineOf(c.Message)
            If o Is Nothing Then Return c.Refused("Order line not on file")
            Dim list As List(Of STRSYS.STORES_RECEIPT) = FastOrd.ReceiptsOf(CType(o, STRSYS.STORES_ORDR_ITEM)).Where(Function(r) "RDB".Contains(FastOrd.Kind(r))).ToList()
            Return c.DoneRecords(list.Select(Function(r) c.Text(r)).ToList(), c.Size(FastOrd.Receipts), "No receipts on file")
        End Function

        ''' <summary>One receipt as ReceiptDetailsInfo (165).</summary>
        Private Shared Function DetailText(ByVal it As STRSYS.STORES_ORDR_ITEM, ByVal r As STRSYS.STORES_RECEIPT, ByVal sk As STRSYS.STOCK) As String
            Dim sb As New Text.StringBuilder
            sb.Append(Transactions.K(it.DiNo, 3)).Append(Transactions.K(it.WhNo, 2)).Append(ServerText.Year4(Transactions.Yr2(it.YrNo))).Append(Transactions.K(it.SoNo, 6)).Append(Transactions.K(it.LineNo, 4)).Append(Transactions.K(it.SkNo, 6))
            Dim k As String = FastOrd.Kind(r)
            sb.Append(Transactions.N2(If(k = FastOrd.KindBackOrder, r.ReceiptAmt, 0)))
            sb.Append(Transactions.N2(If(k = FastOrd.KindBackOrder, 0, r.ReceiptAmt)))
            sb.Append(Transactions.N2(r.Value)).Append(Transactions.N2(sk.RatioUoo)).Append(Transactions.N2(sk.RatioUoi))
            sb.Append(ServerText.L(DetailFlag(k), 2)).Append(Space(30))
            sb.Append(ServerText.D8(r.DateStamp)).Append(ServerText.D8(r.DateAdded)).Append(ServerText.D8(r.DateChged))
            sb.Append(ServerText.L(r.OprIdAdd, 8)).Append(ServerText.L(r.OprIdChg, 8)).Append(ServerText.R0(r.TimeStamp, 8))
            Return sb.ToString()
        End Function

        ''' <summary>The damaged flag a receipt detail carries for a kind: Y damaged, BO a back order, N received.</summary>
        Private Shared Function DetailFlag(ByVal kind As String) As String
            Select Case kind
                Case FastOrd.KindDamaged : Return "Y"
                Case FastOrd.KindBackOrder : Return "BO"
            End Select
            Return "N"
        End Function

        ''' <summary>dist, wh, YYYY, order, line (19): the line's receipts as ReceiptDetailsInfo (165 each).</summary>
        Private Shared Function GetReceiptDetails(ByVal c As ServerCall) As List(Of ServerReply)
            Dim o As Object = LineOf(c.Message)
            If o Is Nothing Then Return c.Refused("Order line not on file")
            Dim it As STRSYS.STORES_ORDR_ITEM = CType(o, STRSYS.STORES_ORDR_ITEM)
            Dim skObj As Object = Transactions.FindStock(it.DiNo, it.WhNo, it.YrNo, it.SkNo)
            Dim sk As STRSYS.STOCK = If(skObj Is Nothing, New STRSYS.STOCK(Rec.FileDataType), CType(skObj, STRSYS.STOCK))
            Dim list As List(Of STRSYS.STORES_RECEIPT) = FastOrd.ReceiptsOf(it).Where(Function(r) "RDB".Contains(FastOrd.Kind(r))).ToList()
            Return c.DoneRecords(list.Select(Function(r) DetailText(it, r, sk)).ToList(), 165, "No receipts on file")
        End Function

#End Region

#Region "Calculations"

        ''' <summary>
        ''' ReceiptAmountsGetParms (115) to ReceiptAmountsInfo (76): extended price, net value, tax,
        ''' handling, quantity to back-order, quantity to issue, and the four calculated flags.
        ''' Layout from 25: qty ordered, qty received, unit price, handling, tax, UOO, UOI, then
        ''' calc tax, calc BO, calc summary, calc handling, use computed tax, use computed handling.
        ''' </summary>
        Public Shared Function Amounts(ByVal m As String) As String
            m = ServerText.L(m, 115)
            Dim qtyOrd As Double = Transactions.Num(m, 25, 2), qtyRcv As Double = Transactions.Num(m, 37, 2), price As Double = Transactions.Num(m, 49, 4)
            Dim handling As Double = Transactions.Num(m, 61, 2), tax As Double = Transactions.Num(m, 73, 2)
            Dim uoo As Double = Transactions.Num(m, 85, 2), uoi As Double = Transactions.Num(m, 97, 2)
            Dim calcTax As Boolean = Transactions.Txt(m, 109, 1) = "Y", calcBO As Boolean = Transactions.Txt(m, 110, 1) = "Y", calcSum As Boolean = Transactions.Txt(m, 111, 1) = "Y"
            Dim calcHnd As Boolean = Transactions.Txt(m, 112, 1) = "Y", useTax As Boolean = Transactions.Txt(m, 113, 1) = "Y", useHnd As Boolean = Transactions.Txt(m, 114, 1) = "Y"
            Dim so As Object = FastOrd.FindOrder(Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), Transactions.Txt(m, 9, 6))
            Dim lineObj As Object = LineOf(m)
            Dim ext As Double = Math.Round(qtyRcv * price, 2)
            Dim cTax As Double = tax, cHnd As Double = handling
            If calcTax AndAlso so IsNot Nothing Then cTax = Math.Round(ext * CType(so, STRSYS.STORES_ORDER).Taxp / 100, 2)
            If calcHnd AndAlso so IsNot Nothing Then
                Dim hdr As STRSYS.STORES_ORDER = CType(so, STRSYS.STORES_ORDER)
                Dim cost As Double = 0, t As Double = 0, a As Double = 0
                FastOrd.Amounts(hdr, cost, t, a)
                cHnd = If(cost <> 0, Math.Round(hdr.HndCharge * ext / cost, 2), 0)
            End If
            Dim useT As Double = If(calcTax AndAlso useTax, cTax, tax)
            Dim useH As Double = If(calcHnd AndAlso useHnd, cHnd, handling)
            Dim net As Double = If(calcSum, ext + useT + useH, ext + tax + handling)
            Dim bo As Double = 0
            If calcBO Then
                If lineObj IsNot Nothing Then
                    Dim q As OrderLineQtys = FastOrd.QtysOf(CType(lineObj, STRSYS.STORES_ORDR_ITEM))
                    bo = Math.Max(0, q.OnOrder - qtyRcv - q.OnBackOrder)
                Else
                    bo = Math.Max(0, qtyOrd - qtyRcv)
                End If
            End If
            Dim toIssue As Double = Math.Round(qtyRcv * Transactions.IssueUnits(uoo, uoi), 2)
            Return Transactions.N2(ext) & Transactions.N2(net) & Transactions.N2(cTax) & Transactions.N2(cHnd) & Transactions.N2(bo) & Transactions.N2(toIssue) &
                   ServerText.YN(calcTax) & ServerText.YN(calcBO) & ServerText.YN(calcSum) & ServerText.YN(calcHnd)
        End Function

        ''' <summary>The 84 characters of ReceiptQtysInfo of an order line: ordered, on order, back-ordered, BO received, received, damaged, cancelled.</summary>
        Private Shared Function QtysText(ByVal q As OrderLineQtys) As String
            Return Transactions.N2(q.Ordered) & Transactions.N2(q.OnOrder) & Transactions.N2(q.OnBackOrder) & Transactions.N2(q.BackOrderReceived) & Transactions.N2(q.Received) & Transactions.N2(q.Damaged) & Transactions.N2(q.Cancelled)
        End Function

        ''' <summary>dist, wh, YYYY, order, line, stock (25): ReceiptQtysInfo (84).</summary>
        Private Shared Function GetReceiptQtys(ByVal c As ServerCall) As List(Of ServerReply)
            Dim o As Object = LineOf(c.Message)
            If o Is Nothing Then Return c.Refused("Order line not on file")
            Return c.Done(QtysText(FastOrd.QtysOf(CType(o, STRSYS.STORES_ORDR_ITEM))))
        End Function

        ''' <summary>The new total value, AUP, CUP and quantity on hand after receiving toIssue units worth net.</summary>
        Public Shared Function NewValue(ByVal sk As STRSYS.STOCK, ByVal qoh As Double, ByVal toIssue As Double, ByVal value As Double, ByVal net As Double) As String
            Dim total As Double = Math.Round(value + net, 2)
            Dim newQoh As Double = qoh + toIssue
            Dim aup As Double = If(newQoh > 0, Math.Round(total / newQoh, 4), sk.AvgUnitPrice)
            Dim cup As Double = If(If(sk.CalcCup, "").Trim() = "N", sk.ChgUnitPrice, Transactions.CupOf(sk, aup))
            Return Transactions.N2(total) & Transactions.N4(aup) & Transactions.N4(cup) & Transactions.N2(newQoh)
        End Function

        ''' <summary>dist, wh, YYYY, stock, qty on hand, qty received to issue, value on hand, net value received (63): 48.</summary>
        Private Shared Function GetNewValueAUPCUP(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 63)
            Dim skObj As Object = Transactions.FindStock(Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), Transactions.Txt(m, 9, 6))
            If skObj Is Nothing Then Return c.Refused("Stock item " & Transactions.Txt(m, 9, 6) & " not on file")
            Return c.Done(NewValue(CType(skObj, STRSYS.STOCK), Transactions.Num(m, 15, 2), Transactions.Num(m, 27, 2), Transactions.Num(m, 39, 2), Transactions.Num(m, 51, 2)))
        End Function

        ''' <summary>
        ''' 02 per line: ReceiptCalculationsParms (166); each answered with ReceiptsCalculationsInfo
        ''' (233): the key, the amounts (as 03/01), the quantities (as 03/02) and the new value, AUP,
        ''' CUP and quantity on hand (as 03/03), each part as its flag asks.
        ''' </summary>
        Private Shared Function GetBatchCalculations(ByVal c As ServerCall) As List(Of ServerReply)
            Dim texts As New List(Of String)
            For Each p As ServerRequest In c.DataParts
                Dim m As String = If(p.Message, "")
                For start As Integer = 0 To m.Length - 166 Step 166
                    Dim s As String = m.Substring(start, 166)
                    Dim calcAmounts As Boolean = Transactions.Txt(s, 115, 1) <> "N", calcQtys As Boolean = Transactions.Txt(s, 116, 1) <> "N", calcValue As Boolean = Transactions.Txt(s, 117, 1) <> "N"
                    Dim amt As String = If(calcAmounts, Amounts(s.Substring(0, 109) & s.Substring(109, 6)), Transactions.N2(0) & Transactions.N2(0) & Transactions.N2(0) & Transactions.N2(0) & Transactions.N2(0) & Transactions.N2(0) & "NNNN")
                    Dim lineObj As Object = LineOf(s)
                    Dim qty As String = If(calcQtys AndAlso lineObj IsNot Nothing, QtysText(FastOrd.QtysOf(CType(lineObj, STRSYS.STORES_ORDR_ITEM))), String.Concat(Enumerable.Repeat(Transactions.N2(0), 7)))
                    Dim skObj As Object = StockOfKey(s)
                    Dim nv As String
                    If calcValue AndAlso skObj IsNot Nothing Then
                        Dim toIssue As Double = Transactions.Num(s, 130, 2), net As Double = Transactions.Num(s, 154, 2)
                        If calcAmounts Then toIssue = Transactions.Num(amt, 60, 2) : net = Transactions.Num(amt, 12, 2)
                        nv = NewValue(CType(skObj, STRSYS.STOCK), Transactions.Num(s, 118, 2), toIssue, Transactions.Num(s, 142, 2), net)
                    Else
                        nv = Transactions.N2(0) & Transactions.N4(0) & Transactions.N4(0) & Transactions.N2(0)
                    End If
                    texts.Add(s.Substring(0, 25) & amt & qty & nv)
                Next
            Next
            Return c.DoneRecords(texts, 233, "No receipt lines sent")
        End Function

#End Region

#Region "Add"

        ''' <summary>
        ''' AddReceiptParms (197): received, damaged and back-ordered quantities of the order line go on
        ''' file; the units received go on hand and move the AUP; the CUP sent becomes the CUP (none sent,
        ''' 0: the CUP stays). The answer (36): the order's
        ''' value received, the back issues of the stock item still pending, and those resolved (none:
        ''' back issues are posted by the back-issue screen or job).
        ''' </summary>
        Public Shared Function ReceiveLine(ByVal m As String, ByRef result As String) As String
            m = ServerText.L(m, 197)
            Dim o As Object = LineOf(m)
            If o Is Nothing Then Return "Order line " & Transactions.Txt(m, 9, 6).Trim() & "/" & Transactions.Txt(m, 15, 4).Trim() & " not on file"
            Dim it As STRSYS.STORES_ORDR_ITEM = CType(o, STRSYS.STORES_ORDR_ITEM)
            Dim skObj As Object = Transactions.FindStock(it.DiNo, it.WhNo, it.YrNo, it.SkNo)
            If skObj Is Nothing Then Return "Stock item " & it.SkNo & " not on file"
            Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
            Dim qtyRcv As Double = Transactions.Num(m, 25, 2), qtyDmg As Double = Transactions.Num(m, 37, 2), qtyBO As Double = Transactions.Num(m, 49, 2)
            Dim price As Double = Transactions.Num(m, 61, 4), handling As Double = Transactions.Num(m, 73, 2), tax As Double = Transactions.Num(m, 85, 2)
            Dim uoo As Double = Transactions.Num(m, 97, 2), uoi As Double = Transactions.Num(m, 109, 2)
            Dim d As Date = Transactions.DateOr(Transactions.Dt(m, 121))
            Dim cupSent As Double = Transactions.Num(m, 141, 4)
            Dim why As String = Transactions.OutsideWindow(it.DiNo, it.WhNo, it.YrNo, 7, d)
            If why IsNot Nothing Then Return why
            If qtyRcv < 0 OrElse qtyDmg < 0 OrElse qtyBO < 0 Then Return "Quantities cannot be negative"
            If qtyRcv = 0 AndAlso qtyDmg = 0 AndAlso qtyBO = 0 Then Return "Nothing to receive"
            Dim q As OrderLineQtys = FastOrd.QtysOf(it)
            If qtyRcv > q.OnOrder + 0.000001 Then Return String.Format("Quantity received {0:0.00} is more than the {1:0.00} on order", qtyRcv, q.OnOrder)

            Dim net As Double = Math.Round(qtyRcv * price + handling + tax, 2)
            Dim toIssue As Double = Math.Round(qtyRcv * Transactions.IssueUnits(uoo, uoi), 2)
            If qtyRcv > 0 Then
                Dim qoh As Double = Transactions.OnHand(sk), value As Double = Transactions.ValueOnHand(sk)
                Dim newQoh As Double = qoh + toIssue
                If newQoh > 0 Then sk.AvgUnitPrice = Math.Round((value + net) / newQoh, 4)
                If cupSent > 0 Then sk.ChgUnitPrice = cupSent
                FastOrd.WriteLineRecord(it, FastOrd.KindReceived, qtyRcv, net, d)
                sk.ReceiptsUoo += qtyRcv
                sk.ReceiptsUoi += toIssue
                sk.OnOrder -= qtyRcv
                Dim boIn As Double = Math.Min(q.OnBackOrder, Math.Max(0, (q.Received + qtyRcv) - (q.Ordered - q.BackOrdered)) - q.BackOrderReceived)
                If boIn > 0 Then sk.OnBorder -= boIn
                sk.LastRecDate = d : sk.LastRecPrice = price
            End If
            If qtyDmg > 0 Then FastOrd.WriteLineRecord(it, FastOrd.KindDamaged, qtyDmg, 0, d)
            If qtyBO > 0 Then
                FastOrd.WriteLineRecord(it, FastOrd.KindBackOrder, qtyBO, 0, d)
                sk.OnBorder += qtyBO
            End If
            Transactions.SaveStock(sk)
            FastOrd.UpdateHeaderTotals(it.DiNo, it.WhNo, it.YrNo, it.SoNo)
            Dim so As STRSYS.STORES_ORDER = CType(FastOrd.FindOrder(it.DiNo, it.WhNo, it.YrNo, it.SoNo), STRSYS.STORES_ORDER)
            Dim pending As Double = PendingBackIssues(sk)
            result = Transactions.N2(so.OrderRcv) & Transactions.N2(pending) & Transactions.N2(0)
            Return Nothing
        End Function

        ''' <summary>The quantity of the stock item still waiting on back issues.</summary>
        Public Shared Function PendingBackIssues(ByVal sk As STRSYS.STOCK) As Double
            Dim bt As RecordTable = FastIss.BackIssues
            Dim total As Double = 0
            For Each o As Object In bt.Where(Function(x) bt.Matches(x, New String() {sk.WhNo, sk.YrNo, "", ""}))
                Dim b As STRSYS.BACK_ISSUE = CType(o, STRSYS.BACK_ISSUE)
                Dim itObj As Object = FastIss.FindItem(sk.DiNo, b.WhNo, b.YrNo, b.IsNo, b.LineNo)
                If itObj Is Nothing OrElse Transactions.K(CType(itObj, STRSYS.ISSUE_ITEM).SkNo, 6) <> Transactions.K(sk.SkNo, 6) Then Continue For
                total += Math.Max(0, b.OrderAmt - b.OrderRcv - b.CancelAmt)
            Next
            Return total
        End Function

        Private Shared Function AddReceipt(ByVal c As ServerCall) As List(Of ServerReply)
            Dim result As String = ""
            Dim why As String = ReceiveLine(c.Message, result)
            If why IsNot Nothing Then Return c.Refused(why)
            Return c.Done(result)
        End Function

        ''' <summary>02 per line: ReceiptBatchAddParms (198 = AddReceiptParms + BO-posting flag); 36 per line back.</summary>
        Private Shared Function AddReceiptsBatch(ByVal c As ServerCall) As List(Of ServerReply)
            Dim texts As New List(Of String)
            For Each p As ServerRequest In c.DataParts
                Dim m As String = If(p.Message, "")
                For start As Integer = 0 To m.Length - 197 Step 198
                    Dim result As String = ""
                    Dim why As String = ReceiveLine(ServerText.Cut(m, start, 198), result)
                    If why IsNot Nothing Then Return c.Refused(why)
                    texts.Add(result)
                Next
            Next
            Return c.DoneRecords(texts, 36, "No receipt lines sent")
        End Function

        ''' <summary>
        ''' dist, wh, YYYY, order, line, total net value received (31): the receipt's posting to the
        ''' general ledger (the stock asset against the receiving object), kept in the data folder's GL journal.
        ''' </summary>
        Private Shared Function AddGLReceipt(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 31)
            Dim o As Object = LineOf(m)
            If o Is Nothing Then Return c.Refused("Order line not on file")
            Dim it As STRSYS.STORES_ORDR_ITEM = CType(o, STRSYS.STORES_ORDR_ITEM)
            Dim parms As Object = Transactions.WhParms(it.DiNo, it.WhNo, it.YrNo)
            If parms Is Nothing Then Return c.Refused("No warehouse parameters for warehouse " & it.WhNo)
            Dim amount As Double = Transactions.Num(m, 19, 2)
            Transactions.Journal("RECEIPT", it.DiNo, it.WhNo, it.YrNo, Transactions.K(it.SoNo, 6) & "/" & Transactions.K(it.LineNo, 4), "RecObject", amount)
            Return c.Done()
        End Function

#End Region

#Region "Delete"

        ''' <summary>One receipt named by the delete request (98): quantity, value, UOO, UOI, kind, dates, operators, audit time.</summary>
        Private Class DeleteDetail
            Public Qty As Double
            Public Value As Double
            Public Kind As String
            Public ReceiptDate As Date
            Public AuditTime As Integer
        End Class

        Private Shared Function ParseDetail(ByVal s As String) As DeleteDetail
            Return New DeleteDetail With {.Qty = Transactions.Num(s, 0, 2), .Value = Transactions.Num(s, 12, 2), .Kind = Transactions.Txt(s, 48, 2).Trim(),
                                          .ReceiptDate = Transactions.Dt(s, 50), .AuditTime = ServerText.ToInt(Transactions.Txt(s, 90, 8))}
        End Function

        ''' <summary>The record of the line that a detail names (same kind, date and audit time; else same kind, date and quantity).</summary>
        Private Shared Function FindReceipt(ByVal it As STRSYS.STORES_ORDR_ITEM, ByVal d As DeleteDetail) As Object
            Dim list As List(Of STRSYS.STORES_RECEIPT) = FastOrd.ReceiptsOf(it)
            Dim kind As String = FastOrd.KindReceived
            If d.Kind = "Y" Then kind = FastOrd.KindDamaged
            If d.Kind = "BO" Then kind = FastOrd.KindBackOrder
            For Each r As STRSYS.STORES_RECEIPT In list
                If FastOrd.Kind(r) = kind AndAlso r.DateStamp = d.ReceiptDate AndAlso r.TimeStamp = d.AuditTime Then Return r
            Next
            For Each r As STRSYS.STORES_RECEIPT In list
                If FastOrd.Kind(r) = kind AndAlso r.DateStamp = d.ReceiptDate AndAlso Math.Abs(r.ReceiptAmt - d.Qty) < 0.005 Then Return r
            Next
            Return Nothing
        End Function

        ''' <summary>The quantities and values after deleting the received units (qty in issue units, value).</summary>
        Private Shared Sub AfterDelete(ByVal sk As STRSYS.STOCK, ByVal units As Double, ByVal value As Double, ByRef newQoh As Double, ByRef newValue As Double, ByRef newAup As Double)
            newQoh = Transactions.OnHand(sk) - units
            newValue = Math.Round(Transactions.ValueOnHand(sk) - value, 2)
            newAup = If(newQoh > 0, Math.Round(newValue / newQoh, 4), sk.AvgUnitPrice)
        End Sub

        ''' <summary>
        ''' 01: dist, wh, YYYY, order, line, stock (25); 02 per receipt: qty N(9.2), value N(9.2), type
        ''' R/D/B (25). Answer (221): the key, the stock description, the deleted totals, the
        ''' quantity, value, AUP and CUP before and after, and the deleted received, damaged and
        ''' back-ordered quantities.
        ''' </summary>
        Private Shared Function GetDeleteAUPCUP(ByVal c As ServerCall) As List(Of ServerReply)
            Dim h As String = ServerText.L(c.First.Message, 25)
            Dim skObj As Object = StockOfKey(h)
            If skObj Is Nothing Then Return c.Refused("Stock item " & Transactions.Txt(h, 19, 6) & " not on file")
            Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
            Dim lineObj As Object = LineOf(h)
            Dim ratio As Double = Transactions.IssueUnits(sk.RatioUoo, sk.RatioUoi)
            Dim rcvQty As Double = 0, dmgQty As Double = 0, boQty As Double = 0, value As Double = 0
            For Each p As ServerRequest In c.DataParts
                Dim m As String = If(p.Message, "")
                For start As Integer = 0 To m.Length - 25 Step 25
                    Dim s As String = m.Substring(start, 25)
                    Select Case Transactions.Txt(s, 24, 1)
                        Case "D" : dmgQty += Transactions.Num(s, 0, 2)
                        Case "B" : boQty += Transactions.Num(s, 0, 2)
                        Case Else : rcvQty += Transactions.Num(s, 0, 2) : value += Transactions.Num(s, 12, 2)
                    End Select
                Next
            Next
            Dim newQoh, newValue, newAup As Double
            AfterDelete(sk, rcvQty * ratio, value, newQoh, newValue, newAup)
            Dim newCup As Double = If(If(sk.CalcCup, "").Trim() = "N", sk.ChgUnitPrice, Transactions.CupOf(sk, newAup))
            Dim sb As New Text.StringBuilder(h)
            sb.Append(ServerText.L(sk.Desc, 40))
            sb.Append(Transactions.N2(rcvQty * ratio)).Append(Transactions.N2(value))
            sb.Append(Transactions.N2(Transactions.OnHand(sk))).Append(Transactions.N2(Transactions.ValueOnHand(sk))).Append(Transactions.N4(sk.AvgUnitPrice)).Append(Transactions.N4(sk.ChgUnitPrice))
            sb.Append(Transactions.N2(newQoh)).Append(Transactions.N2(newValue)).Append(Transactions.N4(newAup)).Append(Transactions.N4(newCup))
            sb.Append(Transactions.N2(rcvQty)).Append(Transactions.N2(dmgQty)).Append(Transactions.N2(boQty))
            Return c.Done(sb.ToString())
        End Function

        ''' <summary>
        ''' 01: DeleteReceiptsRequestParms (48: key 25, delete date, new CUP N(7.4), CUP flag, delete back
        ''' orders Y/N, affect GL Y/N); 02 per receipt its details (98). The receipts go: their units
        ''' come off hand and their value off the stock value (the AUP follows), refused with the
        ''' "SOH" block when that would take stock on hand below zero.
        ''' </summary>
        Private Shared Function DeleteReceipts(ByVal c As ServerCall) As List(Of ServerReply)
            Dim h As String = ServerText.L(c.First.Message, 48)
            Dim lineObj As Object = LineOf(h)
            If lineObj Is Nothing Then Return c.Refused("Order line not on file")
            Dim it As STRSYS.STORES_ORDR_ITEM = CType(lineObj, STRSYS.STORES_ORDR_ITEM)
            Dim skObj As Object = Transactions.FindStock(it.DiNo, it.WhNo, it.YrNo, it.SkNo)
            If skObj Is Nothing Then Return c.Refused("Stock item " & it.SkNo & " not on file")
            Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
            Dim newCupSent As Double = Transactions.Num(h, 33, 4)
            Dim cupFlag As String = Transactions.Txt(h, 45, 1).Trim()
            Dim delBO As Boolean = Transactions.Txt(h, 46, 1) = "Y"
            Dim ratio As Double = Transactions.IssueUnits(sk.RatioUoo, sk.RatioUoi)

            Dim targets As New List(Of STRSYS.STORES_RECEIPT)
            For Each p As ServerRequest In c.DataParts
                Dim m As String = If(p.Message, "")
                For start As Integer = 0 To m.Length - 98 Step 98
                    Dim o As Object = FindReceipt(it, ParseDetail(m.Substring(start, 98)))
                    If o Is Nothing Then Return c.Refused("A receipt to delete is not on file")
                    Dim r As STRSYS.STORES_RECEIPT = CType(o, STRSYS.STORES_RECEIPT)
                    If Not targets.Any(Function(x) x.DateStamp = r.DateStamp AndAlso x.TimeStamp = r.TimeStamp) Then targets.Add(r)
                Next
            Next
            If delBO Then
                For Each r As STRSYS.STORES_RECEIPT In FastOrd.ReceiptsOf(it).Where(Function(x) FastOrd.Kind(x) = FastOrd.KindBackOrder)
                    If Not targets.Any(Function(x) x.DateStamp = r.DateStamp AndAlso x.TimeStamp = r.TimeStamp) Then targets.Add(r)
                Next
            End If
            If targets.Count = 0 Then Return c.Refused("No receipts to delete")

            Dim rcvQty As Double = targets.Where(Function(r) FastOrd.Kind(r) = FastOrd.KindReceived).Sum(Function(r) r.ReceiptAmt)
            Dim value As Double = targets.Where(Function(r) FastOrd.Kind(r) = FastOrd.KindReceived).Sum(Function(r) r.Value)
            Dim boQty As Double = targets.Where(Function(r) FastOrd.Kind(r) = FastOrd.KindBackOrder).Sum(Function(r) r.ReceiptAmt)
            Dim units As Double = Math.Round(rcvQty * ratio, 2)
            Dim before As Double = Transactions.OnHand(sk)
            If before - units < -0.000001 Then
                Return c.Refused("SOH " & Transactions.N2(before) & Transactions.N2(units) & Transactions.N2(before - units))
            End If
            Dim newQoh, newValue, newAup As Double
            AfterDelete(sk, units, value, newQoh, newValue, newAup)
            Dim q As OrderLineQtys = FastOrd.QtysOf(it)
            Dim rt As RecordTable = FastOrd.Receipts
            For Each r As STRSYS.STORES_RECEIPT In targets
                rt.Delete(r)
            Next
            Dim q2 As OrderLineQtys = FastOrd.QtysOf(it)
            sk.ReceiptsUoo -= rcvQty
            sk.ReceiptsUoi -= units
            sk.OnOrder += rcvQty
            sk.OnBorder += q2.OnBackOrder - q.OnBackOrder
            sk.AvgUnitPrice = newAup
            Select Case cupFlag
                Case "Y", "C", "1" : If newCupSent > 0 Then sk.ChgUnitPrice = newCupSent
                Case Else : If If(sk.CalcCup, "").Trim() <> "N" Then sk.ChgUnitPrice = Transactions.CupOf(sk, newAup)
            End Select
            Transactions.SaveStock(sk)
            FastOrd.UpdateHeaderTotals(it.DiNo, it.WhNo, it.YrNo, it.SoNo)
            Return c.Done()
        End Function

#End Region

    End Class

End Namespace

' Stand-in for the stores server's stock tracking (FASTSTK 08/01-08/03): the tracking page of a stock
' item, the detail page of one of its transactions and that page's table for grid output, all read
' off the issue, credit, back-issue, order, receipt and adjustment tables.
Imports System.Net
Imports TELTANORSystem.Databases

Namespace StandIns.Server

    ''' <summary>FASTSTK 08: stock tracking pages.</summary>
    Public NotInheritable Class FastTrk

        Private Sub New()
        End Sub

        ''' <summary>The category of the transaction links (the detail template is category + type).</summary>
        Public Const LinkCategory As String = "TRX"

        ''' <summary>The transaction types in the order the tracking panels list them.</summary>
        Private Shared ReadOnly TypeOrder As String() = {"IS", "CR", "BI", "CA", "OR", "BO", "RE", "AD"}
        Private Shared ReadOnly TypeNames As String() = {"Issue", "Credit", "Back issue", "Cancelled issue", "Stores order", "Back order", "Stores receipt", "Adjustment"}

        ''' <summary>One transaction of a stock item, as the tracking page lists it.</summary>
        Private Class Trx
            Public Code As String
            Public Fy As String
            Public No As String
            Public Line As String
            Public Site As String = ""
            Public Dt As Date
            Public Qty As Double
            Public Price As Double
            Public Amount As Double
            Public Desc As String = ""
        End Class

        ''' <summary>A table of a detail page: its column titles and rows.</summary>
        Private Class DetailInfo
            Public Title As String
            Public Facts As New List(Of String())
            Public Columns As String()
            Public Rows As New List(Of String())
        End Class

        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            Transactions.EnsureTables()
            Select Case c.Code.Name
                Case "GetStockTrackingInfo" : Return TrackingPage(c)
                Case "GetTransactionDetailInfo", "GetTransactionDetailInfoForGridOutput"
                    Dim d As DetailInfo = Detail(c.Message)
                    If d Is Nothing Then Return c.Refused("Transaction not on file")
                    If c.Code.Name = "GetTransactionDetailInfo" Then Return c.Done(DetailHtml(d))
                    Dim lines As New List(Of String) From {String.Join(vbTab, d.Columns)}
                    lines.AddRange(d.Rows.Select(Function(r) String.Join(vbTab, r)))
                    Return c.Done(String.Join("<EOL>", lines))
            End Select
            Return c.Refused(c.Code.Name & " not known to the server")
        End Function

#Region "Tracking page"

        ''' <summary>
        ''' StockTrackingSearchParms (662): dist 3, wh 2, YYYY, stock 6, FY flag (1 selected FY, 2 any
        ''' open FY), sort (D R S N T A Y), site flag (A all, I include, E exclude), 10 sites 4, 20
        ''' transaction panels of 30 (type 2, from/to number 6, from/to date CCYYMMDD; none = every
        ''' type), page size 4 (0 = no limit): the stock item's transactions as an HTML page.
        ''' </summary>
        Private Shared Function TrackingPage(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 662)
            Dim dist As String = Transactions.Txt(m, 0, 3), wh As String = Transactions.Txt(m, 3, 2)
            Dim fy As String = ServerText.Year4(Transactions.Txt(m, 5, 4).Trim()), stock As String = Transactions.K(Transactions.Txt(m, 9, 6), 6)
            Dim skObj As Object = FastStk.FindStock(dist, wh, fy, stock)
            If skObj Is Nothing Then Return c.Refused("Stock item " & stock & " not on file")
            Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
            Dim sortFlag As String = Transactions.Txt(m, 16, 1), siteFlag As String = Transactions.Txt(m, 17, 1)
            Dim sites As New List(Of String)
            For i As Integer = 0 To 9
                Dim s As String = Transactions.Txt(m, 18 + i * 4, 4).Trim()
                If ServerText.ToInt(s) <> 0 Then sites.Add(Transactions.K(s, 4))
            Next
            Dim panels As New List(Of String)
            For i As Integer = 0 To 19
                Dim p As String = Transactions.Txt(m, 58 + i * 30, 30)
                If p.Substring(0, 2).Trim().Length > 0 Then panels.Add(p)
            Next
            Dim pageSize As Integer = ServerText.ToInt(Transactions.Txt(m, 658, 4))

            Dim years As New List(Of String) From {fy}
            If Transactions.Txt(m, 15, 1) = "2" Then
                Dim fyc As RecordTable = Tables.Open("FY_CONTROL")
                For Each o As Object In fyc.Where(Function(x) fyc.Matches(x, New String() {dist, wh, ""}) AndAlso Rec.Str(x, "Status") = "O")
                    Dim y As String = ServerText.Year4(Rec.Str(o, "YrNo"))
                    If Not years.Contains(y) Then years.Add(y)
                Next
            End If
            Dim read As New List(Of Trx)
            For Each y As String In years
                read.AddRange(Collect(dist, wh, y, stock))
            Next
            Dim hits As List(Of Trx) = read.Where(Function(t) Chosen(t, panels) AndAlso SiteChosen(t, siteFlag, sites)).ToList()
            hits = Sorted(hits, sortFlag)
            Dim shown As List(Of Trx) = If(pageSize > 0, hits.Take(pageSize).ToList(), hits)

            Dim sb As New Text.StringBuilder
            sb.AppendLine("<html><head><title>Stock Tracking " & H(stock) & "</title></head><body>")
            sb.AppendLine("<h2>Stock item <a href=""inspect"">" & H(stock) & "</a> " & H(sk.Desc) & "</h2>")
            sb.AppendLine(String.Format(Inv, "<p><b>District:</b> {0} &nbsp; <b>Warehouse:</b> {1} &nbsp; <b>FY:</b> {2} &nbsp; <b>Unit of issue:</b> {3} &nbsp; <b>On hand:</b> {4:0.00} &nbsp; <b>Average unit price:</b> {5:0.0000}</p>",
                                        H(dist), H(wh), H(String.Join(", ", years)), H(sk.UnitIssue), FastCm.OnHand(sk), sk.AvgUnitPrice))
            If shown.Count = 0 Then
                sb.AppendLine("<p>No transactions selected.</p>")
            Else
                sb.AppendLine("<table border=""1"" cellpadding=""2"" cellspacing=""0""><tr><th>Date</th><th>Type</th><th>Reference</th><th>Line</th><th>Site</th><th>FY</th><th>Quantity</th><th>Unit price</th><th>Amount</th><th>Description</th></tr>")
                For Each t As Trx In shown
                    sb.AppendLine(String.Format(Inv, "<tr><td>{0}</td><td>{1}</td><td><a href=""trk#{2}"">{3}</a></td><td>{4}</td><td>{5}</td><td>{6}</td><td align=""right"">{7:0.00}</td><td align=""right"">{8:0.0000}</td><td align=""right"">{9:0.00}</td><td>{10}</td></tr>",
                                                DateText(t.Dt), TypeName(t.Code), LinkKey(t, dist, wh), H(t.No), H(t.Line), H(t.Site), H(t.Fy), t.Qty, t.Price, t.Amount, H(t.Desc)))
                Next
                sb.AppendLine("</table>")
            End If
            ' The counts of TrackingSearchStatus: read, selected, then selected by type.
            Dim counts As New List(Of String) From {"Records read " & read.Count, "selected " & hits.Count}
            For i As Integer = 0 To TypeOrder.Length - 1
                Dim code As String = TypeOrder(i)
                counts.Add(TypeNames(i).ToLowerInvariant() & " " & hits.Where(Function(t) t.Code = code).Count())
            Next
            sb.AppendLine("<p>" & H(String.Join(", ", counts)) & If(shown.Count < hits.Count, H(" (first " & shown.Count & " shown)"), "") & "</p>")
            sb.AppendLine("</body></html>")
            Return c.Done(sb.ToString())
        End Function

        ''' <summary>Every transaction of the stock item in one year.</summary>
        Private Shared Function Collect(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal stock As String) As List(Of Trx)
            Dim list As New List(Of Trx)
            Dim it As RecordTable = FastIss.Items
            For Each o As Object In it.Where(Function(x) it.Matches(x, New String() {dist, wh, fy, "", ""}) AndAlso Transactions.K(CType(x, STRSYS.ISSUE_ITEM).SkNo, 6) = stock)
                Dim item As STRSYS.ISSUE_ITEM = CType(o, STRSYS.ISSUE_ITEM)
                Dim issObj As Object = FastIss.FindIssue(dist, wh, fy, item.IsNo)
                Dim iss As STRSYS.ISSUE = If(issObj Is Nothing, New STRSYS.ISSUE(Rec.FileDataType), CType(issObj, STRSYS.ISSUE))
                Dim site As String = Transactions.K(item.SiteNo, 4)
                list.Add(NewTrx("IS", fy, item.IsNo, item.LineNo, site, iss.DateStamp, item.OrderAmt, item.UnitPrice, iss.Desc))
                If item.CancelAmt > 0 Then list.Add(NewTrx("CA", fy, item.IsNo, item.LineNo, site, If(item.DateChged.Year > 1900, item.DateChged, iss.DateStamp), item.CancelAmt, item.UnitPrice, iss.Desc))
                Dim cr As RecordTable = FastCr.Credits
                For Each co As Object In cr.Where(Function(x) cr.Matches(x, New String() {item.WhNo, item.YrNo, item.IsNo, item.LineNo, ""}))
                    Dim credit As STRSYS.CREDIT = CType(co, STRSYS.CREDIT)
                    list.Add(NewTrx("CR", fy, item.IsNo, item.LineNo, site, credit.DateStamp, credit.OrderAmt, item.UnitPrice, iss.Desc))
                Next
                Dim bo As Object = FastIss.FindBackIssue(item)
                If bo IsNot Nothing Then
                    Dim b As STRSYS.BACK_ISSUE = CType(bo, STRSYS.BACK_ISSUE)
                    list.Add(NewTrx("BI", fy, item.IsNo, item.LineNo, site, b.DateStamp, b.OrderAmt, b.UnitPrice, If(b.Desc.Trim().Length > 0, b.Desc, iss.Desc)))
                End If
            Next
            Dim oi As RecordTable = FastOrd.Items
            For Each o As Object In oi.Where(Function(x) oi.Matches(x, New String() {dist, wh, fy, "", ""}) AndAlso Transactions.K(CType(x, STRSYS.STORES_ORDR_ITEM).SkNo, 6) = stock)
                Dim item As STRSYS.STORES_ORDR_ITEM = CType(o, STRSYS.STORES_ORDR_ITEM)
                Dim soObj As Object = FastOrd.FindOrder(dist, wh, fy, item.SoNo)
                Dim so As STRSYS.STORES_ORDER = If(soObj Is Nothing, New STRSYS.STORES_ORDER(Rec.FileDataType), CType(soObj, STRSYS.STORES_ORDER))
                list.Add(NewTrx("OR", fy, item.SoNo, item.LineNo, "", so.DateStamp, item.OrderAmt, item.UnitPrice, so.Desc))
                For Each r As STRSYS.STORES_RECEIPT In FastOrd.ReceiptsOf(item)
                    Dim k As String = FastOrd.Kind(r)
                    If k = FastOrd.KindReceived OrElse k = FastOrd.KindDamaged Then
                        Dim t As Trx = NewTrx("RE", fy, item.SoNo, item.LineNo, "", r.DateStamp, r.ReceiptAmt, 0, If(k = FastOrd.KindDamaged, "Damaged", so.Desc))
                        t.Amount = r.Value : t.Price = If(r.ReceiptAmt <> 0, r.Value / r.ReceiptAmt, 0)
                        list.Add(t)
                    ElseIf k = FastOrd.KindBackOrder OrElse k = FastOrd.KindBOAdjust Then
                        list.Add(NewTrx("BO", fy, item.SoNo, item.LineNo, "", r.DateStamp, r.ReceiptAmt, item.UnitPrice, If(k = FastOrd.KindBOAdjust, "Back-order adjustment", so.Desc)))
                    End If
                Next
            Next
            Dim n As Integer = 0
            For Each a As STRSYS.ADJUSTMENT In Adjustments(dist, wh, fy, stock)
                n += 1
                Dim t As Trx = NewTrx("AD", fy, stock, ServerText.R0(n, 4), "", a.DateStamp, a.AdjQty, 0, If(a.AdjDescription Is Nothing, "", String.Join(" ", a.AdjDescription.Select(Function(s) If(s, "").Trim())).Trim()))
                t.Amount = a.AdjValue : t.Price = If(a.AdjQty <> 0, a.AdjValue / a.AdjQty, 0)
                list.Add(t)
            Next
            Return list
        End Function

        ''' <summary>The stock item's adjustments of the year in key order (date, time); the line of an AD link is the position here.</summary>
        Private Shared Function Adjustments(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal stock As String) As List(Of STRSYS.ADJUSTMENT)
            Dim t As RecordTable = FastAdj.Adjustments
            Return t.Where(Function(x) t.Matches(x, New String() {dist, wh, fy, stock, "", ""})).Select(Function(x) CType(x, STRSYS.ADJUSTMENT)).ToList()
        End Function

        Private Shared Function NewTrx(ByVal code As String, ByVal fy As String, ByVal no As String, ByVal line As String, ByVal site As String, ByVal d As Date, ByVal qty As Double, ByVal price As Double, ByVal desc As String) As Trx
            Return New Trx With {.Code = code, .Fy = ServerText.Year4(fy), .No = Transactions.K(no, 6), .Line = Transactions.K(line, 4), .Site = site, .Dt = d,
                                 .Qty = qty, .Price = price, .Amount = Math.Round(qty * price, 2), .Desc = If(desc, "").Trim()}
        End Function

        ''' <summary>True when a panel of the transaction's type takes its number and date (no panels: every transaction).</summary>
        Private Shared Function Chosen(ByVal t As Trx, ByVal panels As List(Of String)) As Boolean
            If panels.Count = 0 Then Return True
            For Each p As String In panels
                If p.Substring(0, 2).Trim().ToUpperInvariant() <> t.Code Then Continue For
                Dim fromNo As String = p.Substring(2, 6).Trim(), toNo As String = p.Substring(8, 6).Trim()
                If t.Code <> "AD" AndAlso Not FastCm.InRange(t.No, If(fromNo.Length > 0, Transactions.K(fromNo, 6), ""), If(toNo.Length > 0, Transactions.K(toNo, 6), "")) Then Continue For
                Dim fromD As Date = ServerText.ToDate(p.Substring(14, 8)), toD As Date = ServerText.ToDate(p.Substring(22, 8))
                If fromD.Year > 1900 AndAlso t.Dt < fromD Then Continue For
                If toD.Year > 1900 AndAlso t.Dt > toD Then Continue For
                Return True
            Next
            Return False
        End Function

        ''' <summary>Site flag I keeps the transactions of the sites listed, E drops them; A (or no site listed) keeps all. It applies to the transactions that carry a site (issues and credits) only.</summary>
        Private Shared Function SiteChosen(ByVal t As Trx, ByVal flag As String, ByVal sites As List(Of String)) As Boolean
            If sites.Count = 0 OrElse t.Site.Length = 0 Then Return True
            If flag = "I" Then Return sites.Contains(t.Site)
            If flag = "E" Then Return Not sites.Contains(t.Site)
            Return True
        End Function

        ''' <summary>D date, R reference, S site + date, N site + reference, T/A/Y grouped AD, OR, IS ... by number, date, or type then date.</summary>
        Private Shared Function Sorted(ByVal list As List(Of Trx), ByVal flag As String) As List(Of Trx)
            Dim byDate As Func(Of Trx, String) = Function(t) ServerText.D8(t.Dt) & t.Fy & t.No & t.Line
            Dim byNo As Func(Of Trx, String) = Function(t) t.Fy & t.No & t.Line & ServerText.D8(t.Dt)
            Dim grp As Func(Of Trx, String) = Function(t) If(t.Code = "AD", "0", If(t.Code = "OR" OrElse t.Code = "BO" OrElse t.Code = "RE", "1", "2"))
            Select Case flag
                Case "R" : Return list.OrderBy(byNo, StringComparer.Ordinal).ToList()
                Case "S" : Return list.OrderBy(Function(t) t.Site & byDate(t), StringComparer.Ordinal).ToList()
                Case "N" : Return list.OrderBy(Function(t) t.Site & byNo(t), StringComparer.Ordinal).ToList()
                Case "T" : Return list.OrderBy(Function(t) grp(t) & byNo(t), StringComparer.Ordinal).ToList()
                Case "A" : Return list.OrderBy(Function(t) grp(t) & byDate(t), StringComparer.Ordinal).ToList()
                Case "Y" : Return list.OrderBy(Function(t) grp(t) & Array.IndexOf(TypeOrder, t.Code).ToString("00") & byDate(t), StringComparer.Ordinal).ToList()
            End Select
            Return list.OrderBy(byDate, StringComparer.Ordinal).ToList()
        End Function

        ''' <summary>The link of a transaction, as StockTrackingTransactionDetailsSearchParms.ParseHyperlink reads it: category 3, type 2, -, dist 3, wh 2, YYYY, --, number 6, line 4.</summary>
        Private Shared Function LinkKey(ByVal t As Trx, ByVal dist As String, ByVal wh As String) As String
            Return LinkCategory & t.Code & "-" & Transactions.K(dist, 3) & Transactions.K(wh, 2) & t.Fy & "--" & t.No & t.Line
        End Function

#End Region

#Region "Detail page"

        ''' <summary>
        ''' The 24-character detail key (category 3, type 2, dist 3, wh 2, YYYY, number 6, line 4):
        ''' the issue (IS, CA), the item's credits (CR), its back issue (BI), the order (OR), the order
        ''' line's back orders (BO) or receipts (RE), or the adjustment (AD: number = stock, line = its
        ''' position); Nothing when not on file.
        ''' </summary>
        Private Shared Function Detail(ByVal m As String) As DetailInfo
            m = ServerText.L(m, 24)
            Dim code As String = Transactions.Txt(m, 3, 2).Trim().ToUpperInvariant()
            Dim dist As String = Transactions.Txt(m, 5, 3), wh As String = Transactions.Txt(m, 8, 2), fy As String = ServerText.Year4(Transactions.Txt(m, 10, 4).Trim())
            Dim no As String = Transactions.K(Transactions.Txt(m, 14, 6), 6), line As String = Transactions.K(Transactions.Txt(m, 20, 4), 4)
            Dim d As New DetailInfo
            Select Case code
                Case "IS", "CA", "CR", "BI"
                    Dim issObj As Object = FastIss.FindIssue(dist, wh, fy, no)
                    If issObj Is Nothing Then Return Nothing
                    Dim iss As STRSYS.ISSUE = CType(issObj, STRSYS.ISSUE)
                    d.Title = "Issue " & no
                    d.Facts.Add({"Issue", no})
                    d.Facts.Add({"Date", DateText(iss.DateStamp)})
                    d.Facts.Add({"Site", Transactions.K(iss.SiteNo, 4)})
                    d.Facts.Add({"Description", iss.Desc.Trim()})
                    If code = "IS" OrElse code = "CA" Then
                        d.Columns = {"Line", "Stock", "Description", "Site", "Issued", "Cancelled", "Credited", "Unit price", "Amount", "Pick list"}
                        For Each it As STRSYS.ISSUE_ITEM In FastIss.ItemsOf(dist, wh, fy, no)
                            d.Rows.Add({Transactions.K(it.LineNo, 4), Transactions.K(it.SkNo, 6), StockDesc(dist, wh, fy, it.SkNo), Transactions.K(it.SiteNo, 4), Q(it.OrderAmt), Q(it.CancelAmt), Q(it.CreditAmt),
                                        P(it.UnitPrice), Q(Math.Round(FastIss.NetIssued(it) * it.UnitPrice, 2)), If(ServerText.ToInt(it.PlNo) = 0, "", Transactions.K(it.PlNo, 6))})
                        Next
                        Return d
                    End If
                    Dim itObj As Object = FastIss.FindItem(dist, wh, fy, no, line)
                    If itObj Is Nothing Then Return Nothing
                    Dim item As STRSYS.ISSUE_ITEM = CType(itObj, STRSYS.ISSUE_ITEM)
                    d.Facts.Add({"Line", line})
                    d.Facts.Add({"Stock", Transactions.K(item.SkNo, 6) & " " & StockDesc(dist, wh, fy, item.SkNo)})
                    d.Facts.Add({"Issued", Q(item.OrderAmt)})
                    If code = "CR" Then
                        d.Title = "Credits of issue " & no & " line " & line
                        d.Columns = {"Date", "Quantity", "Unit price", "Amount"}
                        Dim cr As RecordTable = FastCr.Credits
                        For Each co As Object In cr.Where(Function(x) cr.Matches(x, New String() {item.WhNo, item.YrNo, item.IsNo, item.LineNo, ""}))
                            Dim credit As STRSYS.CREDIT = CType(co, STRSYS.CREDIT)
                            d.Rows.Add({DateText(credit.DateStamp), Q(credit.OrderAmt), P(item.UnitPrice), Q(Math.Round(credit.OrderAmt * item.UnitPrice, 2))})
                        Next
                    Else
                        Dim bo As Object = FastIss.FindBackIssue(item)
                        If bo Is Nothing Then Return Nothing
                        Dim b As STRSYS.BACK_ISSUE = CType(bo, STRSYS.BACK_ISSUE)
                        d.Title = "Back issue of issue " & no & " line " & line
                        d.Columns = {"Date", "Status", "Back issued", "Posted", "Cancelled", "Outstanding", "Unit price", "Description"}
                        d.Rows.Add({DateText(b.DateStamp), b.Status.Trim(), Q(b.OrderAmt), Q(b.OrderRcv), Q(b.CancelAmt), Q(b.OrderAmt - b.OrderRcv - b.CancelAmt), P(b.UnitPrice), b.Desc.Trim()})
                    End If
                    Return d
                Case "OR", "BO", "RE"
                    Dim soObj As Object = FastOrd.FindOrder(dist, wh, fy, no)
                    If soObj Is Nothing Then Return Nothing
                    Dim so As STRSYS.STORES_ORDER = CType(soObj, STRSYS.STORES_ORDER)
                    d.Title = "Stores order " & no
                    d.Facts.Add({"Order", no})
                    d.Facts.Add({"Date", DateText(so.DateStamp)})
                    d.Facts.Add({"PO", Transactions.K(so.PoNo, 6)})
                    d.Facts.Add({"Vendor", Transactions.K(so.VeNo, 6) & " " & VendorName(so.VeNo)})
                    d.Facts.Add({"Description", so.Desc.Trim()})
                    If code = "OR" Then
                        d.Columns = {"Line", "Stock", "Description", "Ordered", "Received", "Cancelled", "On order", "Unit price", "Amount"}
                        For Each it As STRSYS.STORES_ORDR_ITEM In FastOrd.ItemsOf(dist, wh, fy, no)
                            Dim lq As OrderLineQtys = FastOrd.QtysOf(it)
                            d.Rows.Add({Transactions.K(it.LineNo, 4), Transactions.K(it.SkNo, 6), StockDesc(dist, wh, fy, it.SkNo), Q(it.OrderAmt), Q(lq.Received), Q(lq.Cancelled), Q(lq.OnOrder), P(it.UnitPrice), Q(Math.Round(it.OrderAmt * it.UnitPrice, 2))})
                        Next
                        Return d
                    End If
                    Dim oiObj As Object = FastOrd.FindItem(dist, wh, fy, no, line)
                    If oiObj Is Nothing Then Return Nothing
                    Dim item As STRSYS.STORES_ORDR_ITEM = CType(oiObj, STRSYS.STORES_ORDR_ITEM)
                    d.Title = If(code = "RE", "Receipts", "Back orders") & " of order " & no & " line " & line
                    d.Facts.Add({"Line", line})
                    d.Facts.Add({"Stock", Transactions.K(item.SkNo, 6) & " " & StockDesc(dist, wh, fy, item.SkNo)})
                    d.Facts.Add({"Ordered", Q(item.OrderAmt)})
                    d.Columns = {"Date", "Kind", "Quantity", "Value"}
                    For Each r As STRSYS.STORES_RECEIPT In FastOrd.ReceiptsOf(item)
                        Dim k As String = FastOrd.Kind(r)
                        Dim isReceipt As Boolean = (k = FastOrd.KindReceived OrElse k = FastOrd.KindDamaged)
                        If isReceipt <> (code = "RE") OrElse k = FastOrd.KindCancelled Then Continue For
                        d.Rows.Add({DateText(r.DateStamp), KindName(k), Q(r.ReceiptAmt), Q(r.Value)})
                    Next
                    Return d
                Case "AD"
                    Dim list As List(Of STRSYS.ADJUSTMENT) = Adjustments(dist, wh, fy, no)
                    Dim i As Integer = ServerText.ToInt(line)
                    If i < 1 OrElse i > list.Count Then Return Nothing
                    Dim a As STRSYS.ADJUSTMENT = list(i - 1)
                    d.Title = "Adjustment of stock item " & no
                    d.Facts.Add({"Stock", no & " " & StockDesc(dist, wh, fy, no)})
                    d.Facts.Add({"Date", DateText(a.DateStamp)})
                    d.Facts.Add({"Operator", If(a.OprIdAdd, "").Trim()})
                    d.Columns = {"Date", "Source", "Quantity", "Value", "Description"}
                    d.Rows.Add({DateText(a.DateStamp), If(a.Source, "").Trim(), Q(a.AdjQty), Q(a.AdjValue),
                                If(a.AdjDescription Is Nothing, "", String.Join(" ", a.AdjDescription.Select(Function(s) If(s, "").Trim())).Trim())})
                    Return d
            End Select
            Return Nothing
        End Function

        Private Shared Function DetailHtml(ByVal d As DetailInfo) As String
            Dim sb As New Text.StringBuilder
            sb.AppendLine("<html><head><title>" & H(d.Title) & "</title></head><body>")
            sb.AppendLine("<h2>" & H(d.Title) & "</h2><p>")
            For Each f As String() In d.Facts
                sb.AppendLine("<b>" & H(f(0)) & ":</b> " & H(f(1)) & "<br>")
            Next
            sb.AppendLine("</p><table border=""1"" cellpadding=""2"" cellspacing=""0""><tr>" & String.Concat(d.Columns.Select(Function(x) "<th>" & H(x) & "</th>")) & "</tr>")
            For Each r As String() In d.Rows
                sb.AppendLine("<tr>" & String.Concat(r.Select(Function(x) "<td>" & H(x) & "</td>")) & "</tr>")
            Next
            sb.AppendLine("</table><p><a href=""back"">Back</a></p></body></html>")
            Return sb.ToString()
        End Function

#End Region

#Region "Text"

        Private Shared Function StockDesc(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal stock As String) As String
            Dim o As Object = FastStk.FindStock(dist, wh, fy, stock)
            Return If(o Is Nothing, "", Rec.Str(o, "Desc"))
        End Function

        Private Shared Function VendorName(ByVal no As String) As String
            Dim t As RecordTable = Tables.Open("VENDOR")
            Dim o As Object = t.Records.FirstOrDefault(Function(x) ServerText.ToInt(Rec.Str(x, "No")) = ServerText.ToInt(no))
            Return If(o Is Nothing, "", Rec.Str(o, "Name"))
        End Function

        Private Shared Function KindName(ByVal k As String) As String
            Select Case k
                Case FastOrd.KindReceived : Return "Received"
                Case FastOrd.KindDamaged : Return "Damaged"
                Case FastOrd.KindBackOrder : Return "Back ordered"
                Case FastOrd.KindBOAdjust : Return "Back-order adjustment"
            End Select
            Return k
        End Function

        Private Shared Function TypeName(ByVal code As String) As String
            Dim i As Integer = Array.IndexOf(TypeOrder, code)
            Return If(i < 0, code, TypeNames(i))
        End Function

        Private Shared Function DateText(ByVal d As Date) As String
            If d.Year < 1900 Then Return ""
            Return d.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture)
        End Function

        Private Shared ReadOnly Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

        Private Shared Function Q(ByVal v As Double) As String
            Return v.ToString("0.00", Globalization.CultureInfo.InvariantCulture)
        End Function

        Private Shared Function P(ByVal v As Double) As String
            Return v.ToString("0.0000", Globalization.CultureInfo.InvariantCulture)
        End Function

        Private Shared Function H(ByVal s As String) As String
            Return WebUtility.HtmlEncode(If(s, "").Trim())
        End Function

#End Region

    End Class

End Namespace

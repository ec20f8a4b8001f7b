' Stand-in for the stores server's FASTISS module: issue headers and items (get, add, change,
' delete, cancel an item), back issues (search, post, cancel), issue approvals (search, update) and
' the issue counts of a stock item. An issue takes its quantity off hand, a cancel puts it back.
Imports TELTANORSystem.Databases

Namespace StandIns.Server

    ''' <summary>FASTISS: issues, back issues and approvals.</summary>
    Public NotInheritable Class FastIss

        Private Sub New()
        End Sub

        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            Select Case c.Cmd & "/" & c.Opt
                Case "02/01" : Return GetIssueHeaderRecords(c)
                Case "03/01" : Return GetIssueItemRecords(c)
                Case "03/02" : Return GetIssueItemLine(c)
                Case "04/01" : Return AddChangeIssue(c, True)
                Case "04/02" : Return AddChangeIssue(c, False)
                Case "05/01" : Return DeleteIssue(c)
                Case "05/02" : Return CancelIssueItem(c)
                Case "11/01" : Return GetBackIssueRecords(c)
                Case "11/02" : Return PostOrCancelBackIssue(c, False)
                Case "11/03" : Return PostOrCancelBackIssue(c, True)
                Case "13/01" : Return GetIssuesForApproval(c)
                Case "13/02" : Return UpdateIssueApprovals(c)
                Case "14/01" : Return GetIssueBackIssueCounts(c)
            End Select
            Return c.Refused(String.Format("FASTISS {0}/{1} not known to the server", c.Cmd, c.Opt))
        End Function

#Region "Tables"

        Public Shared ReadOnly Property Issues As RecordTable
            Get
                Transactions.EnsureTables()
                Return Tables.Open("ISSUE")
            End Get
        End Property

        Public Shared ReadOnly Property Items As RecordTable
            Get
                Transactions.EnsureTables()
                Return Tables.Open("ISSUE_ITEM")
            End Get
        End Property

        Public Shared ReadOnly Property BackIssues As RecordTable
            Get
                Transactions.EnsureTables()
                Return Tables.Open("BACK_ISSUE")
            End Get
        End Property

        ''' <summary>The issue items of one issue, in line order.</summary>
        Public Shared Function ItemsOf(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal issueNo As String) As List(Of STRSYS.ISSUE_ITEM)
            Dim t As RecordTable = Items
            Return t.Where(Function(o) t.Matches(o, New String() {dist, wh, fy, Transactions.K(issueNo, 6), ""})).Select(Function(o) CType(o, STRSYS.ISSUE_ITEM)).ToList()
        End Function

        Public Shared Function FindItem(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal issueNo As String, ByVal lineNo As String) As Object
            If ServerText.ToInt(issueNo) = 0 OrElse ServerText.ToInt(lineNo) = 0 Then Return Nothing
            Return Items.FindParts(New String() {dist, wh, fy, Transactions.K(issueNo, 6), Transactions.K(lineNo, 4)})
        End Function

        Public Shared Function FindIssue(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal issueNo As String) As Object
            If ServerText.ToInt(issueNo) = 0 Then Return Nothing
            Return Issues.FindParts(New String() {dist, wh, fy, Transactions.K(issueNo, 6)})
        End Function

        ''' <summary>The back issue of an issue item, or Nothing.</summary>
        Public Shared Function FindBackIssue(ByVal it As STRSYS.ISSUE_ITEM) As Object
            Return BackIssues.FindParts(New String() {it.WhNo, it.YrNo, it.IsNo, it.LineNo})
        End Function

        ''' <summary>What an issue item has issued net of its cancels and credits.</summary>
        Public Shared Function NetIssued(ByVal it As STRSYS.ISSUE_ITEM) As Double
            Return it.OrderAmt - it.CancelAmt - it.CreditAmt
        End Function

        ''' <summary>The stock record of an issue item.</summary>
        Public Shared Function StockOf(ByVal it As STRSYS.ISSUE_ITEM) As Object
            Return Transactions.FindStock(it.DiNo, it.WhNo, it.YrNo, it.SkNo)
        End Function

        ''' <summary>An issue item's text followed by the 206 characters the issue screens read (X2).</summary>
        Public Shared Function ItemText(ByVal c As ServerCall, ByVal it As STRSYS.ISSUE_ITEM) As String
            Dim skObj As Object = StockOf(it)
            Dim sk As STRSYS.STOCK = If(skObj Is Nothing, New STRSYS.STOCK(Rec.FileDataType), CType(skObj, STRSYS.STOCK))
            Dim bi As Object = FindBackIssue(it)
            Dim biQty As Double = 0, biRcv As Double = 0, biDesc As String = ""
            If bi IsNot Nothing Then
                Dim b As STRSYS.BACK_ISSUE = CType(bi, STRSYS.BACK_ISSUE)
                biQty = b.OrderAmt - b.CancelAmt : biRcv = b.OrderRcv : biDesc = b.Desc
            End If
            Dim net As Double = NetIssued(it)
            Dim sb As New Text.StringBuilder(c.Text(it))
            sb.Append(Transactions.N2(net * it.UnitPrice))
            sb.Append(ServerText.L(sk.UnitIssue, 8)).Append(ServerText.L(sk.Desc, 40))
            sb.Append(Transactions.N2(biQty)).Append(Transactions.N2(biRcv)).Append(Transactions.N2(it.CancelAmt)).Append(Transactions.N2(it.CreditAmt))
            sb.Append(Transactions.N2(net)).Append(Transactions.N2(Math.Max(0, net)))
            sb.Append(ServerText.L(biDesc, 30)).Append(ServerText.L(sk.DescShort, 24)).Append(ServerText.L(sk.WlNo, 8))
            sb.Append(Transactions.N2(Math.Max(0, net)))
            Return sb.ToString()
        End Function

        Private Shared Function ItemSize(ByVal c As ServerCall) As Integer
            Return c.Size(Items) + 206
        End Function

#End Region

#Region "Get"

        ''' <summary>dist, wh, YYYY, issue (15): the issue header (issue 000000: all issues of the year).</summary>
        Private Shared Function GetIssueHeaderRecords(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim t As RecordTable = Issues
            Dim issueNo As String = Transactions.Txt(m, 9, 6)
            Dim hits As List(Of Object) = t.Where(Function(o) t.Matches(o, New String() {Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), If(ServerText.ToInt(issueNo) = 0, "", issueNo)}))
            Return c.DoneRecords(hits.Select(Function(o) c.Text(o)).ToList(), c.Size(t), "Issue " & issueNo.Trim() & " not on file")
        End Function

        ''' <summary>dist, wh, YYYY, issue (15): the issue's items, each with its 206 characters.</summary>
        Private Shared Function GetIssueItemRecords(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim list As List(Of STRSYS.ISSUE_ITEM) = ItemsOf(Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), Transactions.Txt(m, 9, 6))
            Return c.DoneRecords(list.Select(Function(it) ItemText(c, it)).ToList(), ItemSize(c), "No items on file for issue " & Transactions.Txt(m, 9, 6).Trim())
        End Function

        ''' <summary>dist, wh, YYYY, issue, line (19): the one item.</summary>
        Private Shared Function GetIssueItemLine(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim o As Object = FindItem(Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), Transactions.Txt(m, 9, 6), Transactions.Txt(m, 15, 4))
            If o Is Nothing Then Return c.Refused("Issue item " & Transactions.Txt(m, 9, 6).Trim() & "/" & Transactions.Txt(m, 15, 4).Trim() & " not on file")
            Return New List(Of ServerReply) From {c.Reply("03", ItemText(c, CType(o, STRSYS.ISSUE_ITEM)), 1, ItemSize(c))}
        End Function

#End Region

#Region "Add, change, delete"

        ''' <summary>One item line of an add/change upload: the record and the 107 characters after it.</summary>
        Private Class ItemLine
            Public Item As STRSYS.ISSUE_ITEM
            Public BIQty As Double
            Public BIFlag As Boolean
            Public BIDesc As String
        End Class

        ''' <summary>
        ''' 01 the ISSUE record, 02 per line the ISSUE_ITEM record + long desc 40, AUP N(7.4), qty
        ''' back-issued N(9.2), BI flag, BI desc 30, qty BI received N(9.2); 03 the end. Every line's
        ''' quantity must be on hand; then the stock is taken off hand and any back issue is written.
        ''' A change (an extend) sends the header and the new lines only: the lines on file stay.
        ''' </summary>
        Private Shared Function AddChangeIssue(ByVal c As ServerCall, ByVal adding As Boolean) As List(Of ServerReply)
            Dim ht As RecordTable = Issues, itT As RecordTable = Items
            Dim iss As STRSYS.ISSUE = CType(c.Parse(ht, c.First.Message), STRSYS.ISSUE)
            Dim dist As String = Transactions.K(iss.DiNo, 3), wh As String = Transactions.K(iss.WhNo, 2), fy As String = Transactions.Yr2(iss.YrNo)
            iss.DiNo = dist : iss.WhNo = wh : iss.YrNo = fy
            If iss.DateStamp = Date.MinValue Then iss.DateStamp = Date.Today
            Dim why As String = Transactions.OutsideWindow(dist, wh, fy, 1, iss.DateStamp)
            If why IsNot Nothing Then Return c.Refused(why)

            Dim recSize As Integer = c.Size(itT)
            Dim lines As New List(Of ItemLine)
            For Each p As ServerRequest In c.DataParts
                Dim s As String = If(p.Message, "")
                If s.Trim().Length = 0 Then Continue For
                Dim it As STRSYS.ISSUE_ITEM = CType(c.Parse(itT, ServerText.L(s, recSize)), STRSYS.ISSUE_ITEM)
                Dim extra As String = ServerText.Cut(s, recSize, 107)
                lines.Add(New ItemLine With {.Item = it, .BIQty = Transactions.Num(extra, 52, 2), .BIFlag = Transactions.Txt(extra, 64, 1) = "Y", .BIDesc = Transactions.Txt(extra, 65, 30).TrimEnd()})
            Next

            Dim old As Object = Nothing
            If adding Then
                If ServerText.ToInt(iss.No) = 0 Then
                    Do
                        iss.No = ServerText.R0(FastCm.TakeNextNumber(dist, fy, "IS"), 6)
                    Loop While FindIssue(dist, "", fy, iss.No) IsNot Nothing
                ElseIf FindIssue(dist, wh, fy, iss.No) IsNot Nothing Then
                    Return c.Refused("Issue " & iss.No & " is already on file")
                End If
            Else
                old = FindIssue(dist, wh, fy, iss.No)
                If old Is Nothing Then Return c.Refused("Issue " & iss.No & " not on file")
            End If
            iss.No = Transactions.K(iss.No, 6)
            Dim oldItems As List(Of STRSYS.ISSUE_ITEM) = If(adding, New List(Of STRSYS.ISSUE_ITEM), ItemsOf(dist, wh, fy, iss.No))

            ' What each stock item would give and take: checked before anything is written.
            Dim need As New Dictionary(Of String, Double)
            Dim n As Integer = 0
            For Each ln As ItemLine In lines
                n += 1
                Dim it As STRSYS.ISSUE_ITEM = ln.Item
                If ServerText.ToInt(it.LineNo) = 0 Then it.LineNo = ServerText.R0(n, 4)
                it.DiNo = dist : it.WhNo = wh : it.YrNo = fy : it.IsNo = iss.No : it.IsNo1 = iss.No
                it.LineNo = Transactions.K(it.LineNo, 4)
                it.SkNo = Transactions.K(it.SkNo, 6)
                ln.Item = it
                Dim prev As STRSYS.ISSUE_ITEM = oldItems.FirstOrDefault(Function(x) Transactions.K(x.LineNo, 4) = it.LineNo)
                Dim prevQty As Double = 0
                If prev.SkNo IsNot Nothing AndAlso Transactions.K(prev.SkNo, 6) = it.SkNo Then
                    ' The issue screen sends a line on file with its net quantity issued.
                    prevQty = prev.OrderAmt
                    it.OrderAmt += prev.CancelAmt + prev.CreditAmt
                    ln.Item = it
                End If
                If Transactions.FindStock(dist, wh, fy, it.SkNo) Is Nothing Then Return c.Refused("Stock item " & it.SkNo & " not on file for FY " & ServerText.Year4(fy))
                Dim key As String = it.SkNo
                need(key) = If(need.ContainsKey(key), need(key), 0) + it.OrderAmt - prevQty
            Next
            For Each kv As KeyValuePair(Of String, Double) In need
                Dim sk As STRSYS.STOCK = CType(Transactions.FindStock(dist, wh, fy, kv.Key), STRSYS.STOCK)
                If kv.Value > 0 AndAlso kv.Value > Transactions.OnHand(sk) + 0.000001 Then
                    Return c.Refused(String.Format("Stock item {0}: quantity issued {1:0.00} is more than the {2:0.00} on hand", kv.Key, kv.Value, Transactions.OnHand(sk)))
                End If
            Next

            ' The header.
            iss.OprIdChg = Transactions.User() : iss.DateChged = Date.Today : iss.TimeStamp = Transactions.NowTime()
            If adding Then
                iss.OprIdAdd = Transactions.User() : iss.DateAdded = Date.Today
                iss.LineNo = ServerText.R0(lines.Count, 4)
                ht.Add(iss)
            Else
                Dim o As STRSYS.ISSUE = CType(old, STRSYS.ISSUE)
                iss.OprIdAdd = o.OprIdAdd : iss.DateAdded = o.DateAdded
                ' Approvals are given through the approval requests (13/02), not by an extend.
                iss.ApprFlag = o.ApprFlag : iss.ApprOprId = o.ApprOprId : iss.ApprDate = o.ApprDate : iss.ApprTime = o.ApprTime
                iss.LineNo = ServerText.R0(oldItems.Select(Function(x) Transactions.K(x.LineNo, 4)).Union(lines.Select(Function(l) l.Item.LineNo)).Count(), 4)
                ht.Change(iss)
            End If

            ' The lines.
            For Each ln As ItemLine In lines
                Dim it As STRSYS.ISSUE_ITEM = ln.Item
                Dim prevObj As Object = itT.FindParts(New String() {dist, wh, fy, iss.No, it.LineNo})
                Dim prevQty As Double = 0
                If prevObj IsNot Nothing Then
                    Dim p As STRSYS.ISSUE_ITEM = CType(prevObj, STRSYS.ISSUE_ITEM)
                    prevQty = p.OrderAmt
                    it.CancelAmt = p.CancelAmt : it.CreditAmt = p.CreditAmt : it.PlNo = p.PlNo
                    it.OprIdAdd = p.OprIdAdd : it.DateAdded = p.DateAdded
                Else
                    it.OprIdAdd = Transactions.User() : it.DateAdded = Date.Today
                End If
                it.OprIdChg = Transactions.User() : it.DateChged = Date.Today : it.TimeStamp = Transactions.NowTime()
                If String.IsNullOrWhiteSpace(it.SiteNo) Then it.SiteNo = iss.SiteNo
                If String.IsNullOrWhiteSpace(it.Status) Then it.Status = "O"
                itT.Put(it)

                Dim sk As STRSYS.STOCK = CType(StockOf(it), STRSYS.STOCK)
                sk.Issued += it.OrderAmt - prevQty
                sk.LastTransNo = iss.No
                Dim grew As Double = If(ln.BIQty > 0, WriteBackIssue(it, iss, ln), 0)
                sk.EncBissues += grew
                Transactions.SaveStock(sk)
                FastAc.ChargeIssueItem(it, it.OrderAmt - prevQty, grew)
            Next
            Return New List(Of ServerReply) From {c.Reply("03", c.Text(iss), 1, c.Size(ht))}
        End Function

        ''' <summary>Writes (or raises) the back issue of an item; returns by how much it grew.</summary>
        Private Shared Function WriteBackIssue(ByVal it As STRSYS.ISSUE_ITEM, ByVal iss As STRSYS.ISSUE, ByVal ln As ItemLine) As Double
            Dim t As RecordTable = BackIssues
            Dim o As Object = FindBackIssue(it)
            Dim b As STRSYS.BACK_ISSUE
            Dim grew As Double
            If o Is Nothing Then
                b = New STRSYS.BACK_ISSUE(Rec.FileDataType)
                b.WhNo = it.WhNo : b.YrNo = it.YrNo : b.IsNo = it.IsNo : b.LineNo = it.LineNo
                b.DateStamp = iss.DateStamp : b.DateAdded = Date.Today
                b.UnitPrice = it.UnitPrice
                grew = ln.BIQty
                b.OrderAmt = ln.BIQty
            Else
                b = CType(o, STRSYS.BACK_ISSUE)
                Dim before As Double = b.OrderAmt - b.CancelAmt
                grew = ln.BIQty - before
                b.OrderAmt += grew
            End If
            b.PlNo = it.PlNo
            b.Status = If(ln.BIFlag, "Y", "N")
            b.Desc = ln.BIDesc
            b.DateChged = Date.Today : b.TimeStamp = Transactions.NowTime()
            t.Put(b)
            Return grew
        End Function

        ''' <summary>Deletes an issue item: what it issued net of its cancels goes back on hand (its credits are already back), its back issue, credits and pick-list line go.</summary>
        Private Shared Sub RemoveItem(ByVal it As STRSYS.ISSUE_ITEM)
            Dim skObj As Object = StockOf(it)
            If skObj IsNot Nothing Then
                Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
                sk.Issued -= it.OrderAmt - it.CancelAmt
                sk.Cancelled -= it.CancelAmt
                sk.Credits -= it.CreditAmt
                Dim bi As Object = FindBackIssue(it)
                Dim held As Double = 0
                If bi IsNot Nothing Then
                    Dim b As STRSYS.BACK_ISSUE = CType(bi, STRSYS.BACK_ISSUE)
                    held = Math.Max(0, b.OrderAmt - b.OrderRcv - b.CancelAmt)
                    sk.EncBissues -= held
                End If
                Transactions.SaveStock(sk)
                FastAc.ChargeIssueItem(it, -NetIssued(it), -held)
            End If
            FastCr.DeleteCreditsOf(it)
            Dim biT As RecordTable = BackIssues
            Dim bo As Object = FindBackIssue(it)
            If bo IsNot Nothing Then biT.Delete(bo)
            Dim plT As RecordTable = Tables.Open("PL_ITEM")
            For Each p As Object In plT.Where(Function(x) plT.Matches(x, New String() {it.DiNo, it.WhNo, it.YrNo, "", it.IsNo, it.LineNo})).ToList()
                plT.Delete(p)
            Next
            Items.Delete(it)
        End Sub

        ''' <summary>dist, wh, YYYY, issue (15): the issue and its items go; what they issued goes back on hand.</summary>
        Private Shared Function DeleteIssue(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim dist As String = Transactions.Txt(m, 0, 3), wh As String = Transactions.Txt(m, 3, 2), fy As String = Transactions.Txt(m, 5, 4), no As String = Transactions.Txt(m, 9, 6)
            Dim o As Object = FindIssue(dist, wh, fy, no)
            If o Is Nothing Then Return c.Refused("Issue " & no.Trim() & " not on file")
            DeleteWholeIssue(CType(o, STRSYS.ISSUE))
            Return c.Done()
        End Function

        ''' <summary>Deletes an issue with its items (used by the issue delete and the global delete).</summary>
        Public Shared Sub DeleteWholeIssue(ByVal iss As STRSYS.ISSUE)
            For Each it As STRSYS.ISSUE_ITEM In ItemsOf(iss.DiNo, iss.WhNo, iss.YrNo, iss.No)
                RemoveItem(it)
            Next
            Issues.Delete(iss)
        End Sub

        ''' <summary>dist, wh, YYYY, issue, line, cancel date D8, cancel qty N(9.2) (39): the quantity goes back on hand.</summary>
        Private Shared Function CancelIssueItem(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim dist As String = Transactions.Txt(m, 0, 3), wh As String = Transactions.Txt(m, 3, 2), fy As String = Transactions.Txt(m, 5, 4)
            Dim o As Object = FindItem(dist, wh, fy, Transactions.Txt(m, 9, 6), Transactions.Txt(m, 15, 4))
            If o Is Nothing Then Return c.Refused("Issue item not on file")
            Dim d As Date = Transactions.DateOr(Transactions.Dt(m, 19))
            Dim why As String = Transactions.OutsideWindow(dist, wh, fy, 1, d)
            If why IsNot Nothing Then Return c.Refused(why)
            Dim qty As Double = Transactions.Num(m, 27, 2)
            Dim it As STRSYS.ISSUE_ITEM = CType(o, STRSYS.ISSUE_ITEM)
            Dim why2 As String = CancelQty(it, qty)
            If why2 IsNot Nothing Then Return c.Refused(why2)
            Return c.Done()
        End Function

        ''' <summary>Cancels qty of an issue item (the cancel goes back on hand); the reason when refused.</summary>
        Public Shared Function CancelQty(ByVal it As STRSYS.ISSUE_ITEM, ByVal qty As Double) As String
            If qty <= 0 Then Return "Cancel quantity must be greater than zero"
            If qty > NetIssued(it) + 0.000001 Then Return String.Format("Cancel quantity {0:0.00} is more than the {1:0.00} available for cancel", qty, NetIssued(it))
            it.CancelAmt += qty
            it.OprIdChg = Transactions.User() : it.DateChged = Date.Today : it.TimeStamp = Transactions.NowTime()
            Items.Change(it)
            FastAc.ChargeIssueItem(it, -qty, 0)
            Dim skObj As Object = StockOf(it)
            If skObj IsNot Nothing Then
                Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
                sk.Issued -= qty
                sk.Cancelled += qty
                Transactions.SaveStock(sk)
            End If
            Return Nothing
        End Function

#End Region

#Region "Back issues"

        ''' <summary>
        ''' The outstanding back issues chosen by a BackIssuesGetParms text (181: the job warehouse and
        ''' the FY to process, back-issue dates, issue range, line, stock numbers, site flag and sites),
        ''' each with its issue item and issue header.
        ''' </summary>
        Private Shared Function BackIssueHits(ByVal m As String) As List(Of Tuple(Of STRSYS.BACK_ISSUE, STRSYS.ISSUE_ITEM, Object))
            m = ServerText.L(m, 181)
            Dim dist As String = Transactions.Txt(m, 0, 3)
            Dim wh As String = Transactions.Txt(m, 9, 2).Trim()
            If wh.Length = 0 Then wh = Transactions.Txt(m, 3, 2)
            Dim fy As String = Transactions.Txt(m, 27, 4).Trim()
            If ServerText.ToInt(fy) = 0 Then fy = Transactions.Txt(m, 5, 4)
            Dim fromD As Date = Transactions.Dt(m, 11), toD As Date = Transactions.Dt(m, 19)
            Dim isFrom As String = Transactions.Txt(m, 31, 6).Trim(), isTo As String = Transactions.Txt(m, 37, 6).Trim(), line As String = Transactions.Txt(m, 43, 4).Trim()
            Dim stocks As New List(Of String)
            For i As Integer = 0 To 9
                Dim s As String = Transactions.Txt(m, 47 + i * 6, 6).Trim()
                If s.Length > 0 Then stocks.Add(Transactions.K(s, 6))
            Next
            Dim siteFlag As String = Transactions.Txt(m, 107, 1)
            Dim sites As New List(Of String)
            For i As Integer = 0 To 9
                Dim s As String = Transactions.Txt(m, 108 + i * 4, 4).Trim()
                If s.Length > 0 AndAlso ServerText.ToInt(s) <> 0 Then sites.Add(Transactions.K(s, 4))
            Next
            Dim t As RecordTable = BackIssues
            Dim hits As New List(Of Tuple(Of STRSYS.BACK_ISSUE, STRSYS.ISSUE_ITEM, Object))
            For Each o As Object In t.Where(Function(x) t.Matches(x, New String() {wh, fy, "", ""}))
                Dim b As STRSYS.BACK_ISSUE = CType(o, STRSYS.BACK_ISSUE)
                If b.OrderAmt - b.OrderRcv - b.CancelAmt <= 0 Then Continue For
                If fromD.Year > 1900 AndAlso b.DateStamp < fromD Then Continue For
                If toD.Year > 1900 AndAlso b.DateStamp > toD Then Continue For
                If Not FastCm.InRange(Transactions.K(b.IsNo, 6), If(isFrom.Length > 0, Transactions.K(isFrom, 6), ""), If(isTo.Length > 0, Transactions.K(isTo, 6), "")) Then Continue For
                If line.Length > 0 AndAlso ServerText.ToInt(line) <> ServerText.ToInt(b.LineNo) Then Continue For
                Dim itObj As Object = FindItem(dist, wh, fy, b.IsNo, b.LineNo)
                Dim issObj As Object = FindIssue(dist, wh, fy, b.IsNo)
                If itObj Is Nothing OrElse issObj Is Nothing Then Continue For
                Dim it As STRSYS.ISSUE_ITEM = CType(itObj, STRSYS.ISSUE_ITEM)
                If stocks.Count > 0 AndAlso Not stocks.Contains(Transactions.K(it.SkNo, 6)) Then Continue For
                If sites.Count > 0 AndAlso sites.Contains(Transactions.K(it.SiteNo, 4)) = (siteFlag = "E") Then Continue For
                hits.Add(Tuple.Create(b, it, issObj))
            Next
            Return hits
        End Function

        ''' <summary>BackIssuesGetParms (181): the outstanding back issues, each as the ISSUE record + the ISSUE_ITEM record and its 206 characters.</summary>
        Private Shared Function GetBackIssueRecords(ByVal c As ServerCall) As List(Of ServerReply)
            Dim hits As List(Of String) = BackIssueHits(c.Message).Select(Function(h) c.Text(h.Item3) & ItemText(c, h.Item2)).ToList()
            Return c.DoneRecords(hits, c.Size(Issues) + ItemSize(c), "No outstanding back issues found")
        End Function

        ''' <summary>
        ''' The work of the back-issue posting job (AutoPostBI, BI1200RequestParms: the back-issue
        ''' selection of BackIssuesGetParms, then base and second FY): each outstanding back issue chosen
        ''' is posted as far as the stock on hand allows. Returns the lines posted.
        ''' </summary>
        Public Shared Function AutoPostBackIssues(ByVal m As String) As Integer
            Transactions.EnsureTables()
            Dim posted As Integer = 0
            For Each h As Tuple(Of STRSYS.BACK_ISSUE, STRSYS.ISSUE_ITEM, Object) In BackIssueHits(m)
                Dim it As STRSYS.ISSUE_ITEM = CType(FindItem(h.Item2.DiNo, h.Item2.WhNo, h.Item2.YrNo, h.Item2.IsNo, h.Item2.LineNo), STRSYS.ISSUE_ITEM)
                Dim bo As Object = FindBackIssue(it)
                Dim skObj As Object = StockOf(it)
                If bo Is Nothing OrElse skObj Is Nothing Then Continue For
                Dim b As STRSYS.BACK_ISSUE = CType(bo, STRSYS.BACK_ISSUE)
                Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
                Dim qty As Double = Math.Min(b.OrderAmt - b.OrderRcv - b.CancelAmt, Transactions.OnHand(sk))
                If qty <= 0 Then Continue For
                PostQty(it, b, sk, qty, Date.Today)
                posted += 1
            Next
            Return posted
        End Function

        ''' <summary>
        ''' IssueBackPostingRequestParms (381): posts the quantity to issue back (it comes off hand and
        ''' is added to the item's issued quantity) or cancels it from the outstanding back issue.
        ''' </summary>
        Private Shared Function PostOrCancelBackIssue(ByVal c As ServerCall, ByVal cancel As Boolean) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim dist As String = Transactions.Txt(m, 0, 3), wh As String = Transactions.Txt(m, 3, 2), fy As String = Transactions.Txt(m, 5, 4)
            Dim itObj As Object = FindItem(dist, wh, fy, Transactions.Txt(m, 9, 6), Transactions.Txt(m, 15, 4))
            If itObj Is Nothing Then Return c.Refused("Issue item not on file")
            Dim it As STRSYS.ISSUE_ITEM = CType(itObj, STRSYS.ISSUE_ITEM)
            Dim bo As Object = FindBackIssue(it)
            If bo Is Nothing Then Return c.Refused("The issue item has no back issue")
            Dim b As STRSYS.BACK_ISSUE = CType(bo, STRSYS.BACK_ISSUE)
            Dim qty As Double = Transactions.Num(m, 31, 2)
            Dim outstanding As Double = b.OrderAmt - b.OrderRcv - b.CancelAmt
            If qty <= 0 Then Return c.Refused("Quantity must be greater than zero")
            If qty > outstanding + 0.000001 Then Return c.Refused(String.Format("Quantity {0:0.00} is more than the {1:0.00} outstanding on back issue", qty, outstanding))
            Dim d As Date = Transactions.DateOr(Transactions.Dt(m, 67))
            Dim why As String = Transactions.OutsideWindow(dist, wh, fy, 1, d)
            If why IsNot Nothing Then Return c.Refused(why)
            Dim sk As STRSYS.STOCK = CType(StockOf(it), STRSYS.STOCK)
            If cancel Then
                b.CancelAmt += qty
                sk.EncBissues -= qty
                FastAc.ChargeIssueItem(it, 0, -qty)
                If b.OrderAmt - b.OrderRcv - b.CancelAmt <= 0 Then b.Status = "C"
                b.DateStamp = d : b.DateChged = Date.Today : b.TimeStamp = Transactions.NowTime()
                BackIssues.Change(b)
                Transactions.SaveStock(sk)
            Else
                If qty > Transactions.OnHand(sk) + 0.000001 Then Return c.Refused(String.Format("Quantity {0:0.00} is more than the {1:0.00} on hand", qty, Transactions.OnHand(sk)))
                PostQty(it, b, sk, qty, d)
            End If
            Return c.Done()
        End Function

        ''' <summary>Issues qty of a back issue: it comes off hand and joins the item's issued quantity.</summary>
        Private Shared Sub PostQty(ByVal it As STRSYS.ISSUE_ITEM, ByVal b As STRSYS.BACK_ISSUE, ByVal sk As STRSYS.STOCK, ByVal qty As Double, ByVal d As Date)
            b.OrderRcv += qty
            it.OrderAmt += qty
            it.OprIdChg = Transactions.User() : it.DateChged = Date.Today : it.TimeStamp = Transactions.NowTime()
            Items.Change(it)
            FastAc.ChargeIssueItem(it, qty, -qty)
            sk.Issued += qty
            sk.IssuedBissue += qty
            sk.EncBissues -= qty
            If b.OrderAmt - b.OrderRcv - b.CancelAmt <= 0 Then b.Status = "C"
            b.DateStamp = d : b.DateChged = Date.Today : b.TimeStamp = Transactions.NowTime()
            BackIssues.Change(b)
            Transactions.SaveStock(sk)
        End Sub

#End Region

#Region "Approvals"

        ''' <summary>IssueApprovalsSearchParms (85): the issues pending or approved at the levels asked.</summary>
        Private Shared Function GetIssuesForApproval(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 85)
            Dim dist As String = Transactions.Txt(m, 0, 3), wh As String = Transactions.Txt(m, 3, 2), fy As String = Transactions.Txt(m, 5, 4)
            Dim fromD As Date = Transactions.Dt(m, 9), toD As Date = Transactions.Dt(m, 17)
            Dim isFrom As String = Transactions.Txt(m, 25, 6).Trim(), isTo As String = Transactions.Txt(m, 31, 6).Trim()
            Dim pend(2) As Boolean, appr(2) As Boolean
            For i As Integer = 0 To 2
                pend(i) = Transactions.Txt(m, 37 + i, 1) = "Y"
                appr(i) = Transactions.Txt(m, 40 + i, 1) = "Y"
            Next
            Dim siteFlag As String = Transactions.Txt(m, 43, 1)
            Dim sites As New List(Of String)
            For i As Integer = 0 To 9
                Dim s As String = Transactions.Txt(m, 44 + i * 4, 4).Trim()
                If s.Length > 0 AndAlso ServerText.ToInt(s) <> 0 Then sites.Add(Transactions.K(s, 4))
            Next
            Dim t As RecordTable = Issues
            Dim hits As List(Of Object) = t.Where(Function(o) t.Matches(o, New String() {dist, wh, fy, ""}) AndAlso ApprovalMatch(CType(o, STRSYS.ISSUE), fromD, toD, isFrom, isTo, pend, appr, siteFlag, sites))
            Return c.DoneRecords(hits.Select(Function(o) c.Text(o)).ToList(), c.Size(t), "No issues found for approval")
        End Function

        ''' <summary>
        ''' True when the issue falls in the dates, issue range and sites asked (E: outside those sites)
        ''' and its approval flags (A approved, P pending) are at one of the levels asked (none asked: any
        ''' issue that needs approval).
        ''' </summary>
        Private Shared Function ApprovalMatch(ByVal iss As STRSYS.ISSUE, ByVal fromD As Date, ByVal toD As Date, ByVal isFrom As String, ByVal isTo As String,
                                              ByVal pend As Boolean(), ByVal appr As Boolean(), ByVal siteFlag As String, ByVal sites As List(Of String)) As Boolean
            If fromD.Year > 1900 AndAlso iss.DateStamp < fromD Then Return False
            If toD.Year > 1900 AndAlso iss.DateStamp > toD Then Return False
            If Not FastCm.InRange(Transactions.K(iss.No, 6), If(isFrom.Length > 0, Transactions.K(isFrom, 6), ""), If(isTo.Length > 0, Transactions.K(isTo, 6), "")) Then Return False
            If sites.Count > 0 AndAlso siteFlag <> "A" AndAlso sites.Contains(Transactions.K(iss.SiteNo, 4)) = (siteFlag = "E") Then Return False
            Dim flags As String() = If(iss.ApprFlag, New String() {})
            Dim f As Func(Of Integer, String) = Function(i) If(i < flags.Length AndAlso flags(i) IsNot Nothing, flags(i).Trim(), "")
            If Not (pend.Any(Function(x) x) OrElse appr.Any(Function(x) x)) Then Return f(0) = "P" OrElse f(1) = "P" OrElse f(2) = "P" OrElse f(0) = "A" OrElse f(1) = "A" OrElse f(2) = "A"
            For i As Integer = 0 To 2
                If pend(i) AndAlso f(i) = "P" Then Return True
                If appr(i) AndAlso f(i) = "A" Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' The work of the global issue delete job (GlobalDeleteIssue, IA1100RequestParms: dist, logon
        ''' wh, FY, job wh, from/to date, FY to process, issue from/to, 3 pending and 3 approved levels,
        ''' site flag, 10 sites, ..., 3 access flags): the issues chosen at the levels the user may
        ''' reach are deleted, what they issued goes back on hand.
        ''' Returns the issues deleted.
        ''' </summary>
        Public Shared Function GlobalDeleteIssues(ByVal m As String) As Integer
            Transactions.EnsureTables()
            m = ServerText.L(m, 126)
            Dim dist As String = Transactions.Txt(m, 0, 3)
            Dim wh As String = Transactions.Txt(m, 9, 2).Trim()
            If wh.Length = 0 Then wh = Transactions.Txt(m, 3, 2)
            Dim fy As String = Transactions.Txt(m, 27, 4).Trim()
            If ServerText.ToInt(fy) = 0 Then fy = Transactions.Txt(m, 5, 4)
            Dim pend(2) As Boolean, appr(2) As Boolean
            For i As Integer = 0 To 2
                pend(i) = Transactions.Txt(m, 43 + i, 1) = "Y"
                appr(i) = Transactions.Txt(m, 46 + i, 1) = "Y"
            Next
            ' The levels asked (none: every level) count only where the access flag (123) is Y.
            Dim all As Boolean = Not (pend.Contains(True) OrElse appr.Contains(True))
            For i As Integer = 0 To 2
                Dim access As Boolean = Transactions.Txt(m, 123 + i, 1) = "Y"
                pend(i) = (pend(i) OrElse all) AndAlso access : appr(i) = (appr(i) OrElse all) AndAlso access
            Next
            If Not (pend.Contains(True) OrElse appr.Contains(True)) Then Return 0
            Dim sites As New List(Of String)
            For i As Integer = 0 To 9
                Dim s As String = Transactions.Txt(m, 50 + i * 4, 4).Trim()
                If s.Length > 0 AndAlso ServerText.ToInt(s) <> 0 Then sites.Add(Transactions.K(s, 4))
            Next
            Dim t As RecordTable = Issues
            Dim doomed As List(Of STRSYS.ISSUE) = t.Where(Function(o) t.Matches(o, New String() {dist, wh, fy, ""})).Select(Function(o) CType(o, STRSYS.ISSUE)).
                Where(Function(iss) ApprovalMatch(iss, Transactions.Dt(m, 11), Transactions.Dt(m, 19), Transactions.Txt(m, 31, 6).Trim(), Transactions.Txt(m, 37, 6).Trim(), pend, appr, Transactions.Txt(m, 49, 1), sites)).ToList()
            For Each iss As STRSYS.ISSUE In doomed
                DeleteWholeIssue(iss)
            Next
            Return doomed.Count
        End Function

        ''' <summary>02 per issue: dist 3, wh 2, YYYY, issue 6, site 4, 3 approval flags (22): the flags sent are set.</summary>
        Private Shared Function UpdateIssueApprovals(ByVal c As ServerCall) As List(Of ServerReply)
            Dim t As RecordTable = Issues
            Dim done As Integer = 0
            For Each p As ServerRequest In c.DataParts
                Dim m As String = If(p.Message, "")
                For start As Integer = 0 To m.Length - 22 Step 22
                    Dim s As String = m.Substring(start, 22)
                    Dim o As Object = FindIssue(Transactions.Txt(s, 0, 3), Transactions.Txt(s, 3, 2), Transactions.Txt(s, 5, 4), Transactions.Txt(s, 9, 6))
                    If o Is Nothing Then Return c.Refused("Issue " & Transactions.Txt(s, 9, 6).Trim() & " not on file")
                    Dim iss As STRSYS.ISSUE = CType(o, STRSYS.ISSUE)
                    If iss.ApprFlag Is Nothing OrElse iss.ApprFlag.Length < 3 Then ReDim Preserve iss.ApprFlag(2)
                    If iss.ApprOprId Is Nothing OrElse iss.ApprOprId.Length < 3 Then ReDim Preserve iss.ApprOprId(2)
                    If iss.ApprDate Is Nothing OrElse iss.ApprDate.Length < 3 Then ReDim Preserve iss.ApprDate(2)
                    If iss.ApprTime Is Nothing OrElse iss.ApprTime.Length < 3 Then ReDim Preserve iss.ApprTime(2)
                    For i As Integer = 0 To 2
                        Dim f As String = Transactions.Txt(s, 19 + i, 1)
                        If f.Trim().Length = 0 OrElse f = If(iss.ApprFlag(i), "").Trim() Then Continue For
                        iss.ApprFlag(i) = f
                        iss.ApprOprId(i) = Transactions.User() : iss.ApprDate(i) = Date.Today : iss.ApprTime(i) = Transactions.NowTime()
                    Next
                    iss.OprIdChg = Transactions.User() : iss.DateChged = Date.Today : iss.TimeStamp = Transactions.NowTime()
                    t.Change(iss)
                    done += 1
                Next
            Next
            If done = 0 Then Return c.Refused("No issues sent")
            Return c.Done()
        End Function

#End Region

#Region "Counts"

        ''' <summary>
        ''' dist, wh, YYYY, stock, site (19): the key, then the counts (8 digits) of issues, back issues,
        ''' issue-backs, cancels and credits of the stock item (at the site, when given) and their
        ''' quantities (N 12: four 2-decimal, the credits 4-decimal).
        ''' </summary>
        Private Shared Function GetIssueBackIssueCounts(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 19)
            Dim dist As String = Transactions.Txt(m, 0, 3), wh As String = Transactions.Txt(m, 3, 2), fy As String = Transactions.Txt(m, 5, 4)
            Dim stock As String = Transactions.K(Transactions.Txt(m, 9, 6), 6), site As String = Transactions.Txt(m, 15, 4).Trim()
            Dim t As RecordTable = Items
            Dim list As List(Of STRSYS.ISSUE_ITEM) = t.Where(Function(o) t.Matches(o, New String() {dist, wh, fy, "", ""})).Select(Function(o) CType(o, STRSYS.ISSUE_ITEM)).Where(Function(it) Transactions.K(it.SkNo, 6) = stock AndAlso (ServerText.ToInt(site) = 0 OrElse ServerText.ToInt(it.SiteNo) = ServerText.ToInt(site))).ToList()
            Dim nIss As Integer = 0, nBI As Integer = 0, nIB As Integer = 0, nCan As Integer = 0, nCr As Integer = 0
            Dim qIss As Double = 0, qBI As Double = 0, qIB As Double = 0, qCan As Double = 0, qCr As Double = 0
            For Each it As STRSYS.ISSUE_ITEM In list
                Dim bo As Object = FindBackIssue(it)
                Dim ib As Double = 0
                If bo IsNot Nothing Then
                    Dim b As STRSYS.BACK_ISSUE = CType(bo, STRSYS.BACK_ISSUE)
                    nBI += 1 : qBI += b.OrderAmt
                    If b.OrderRcv > 0 Then nIB += 1 : qIB += b.OrderRcv
                    ib = b.OrderRcv
                End If
                If it.OrderAmt - ib > 0 Then nIss += 1 : qIss += it.OrderAmt - ib
                If it.CancelAmt > 0 Then nCan += 1 : qCan += it.CancelAmt
                If it.CreditAmt > 0 Then nCr += 1 : qCr += it.CreditAmt
            Next
            Dim sb As New Text.StringBuilder(m.Substring(0, 19))
            For Each n As Integer In New Integer() {nIss, nBI, nIB, nCan, nCr}
                sb.Append(ServerText.R0(n, 8))
            Next
            sb.Append(Transactions.N2(qIss)).Append(Transactions.N2(qBI)).Append(Transactions.N2(qIB)).Append(Transactions.N2(qCan)).Append(Transactions.N4(qCr))
            Return c.Done(sb.ToString())
        End Function

#End Region

    End Class

End Namespace

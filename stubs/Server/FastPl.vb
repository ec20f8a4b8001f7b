' Stand-in for the stores server's FASTPL module: pick-list items (get, modify, delete) and the
' duplicate pick-list check. Generating and autofilling a pick list are jobs (Jobs.vb). Filling a
' pick-list line records the quantity filled; a cancel on it cancels the issue item (back on hand)
' except the part of it back-issued, which moves from issued to the item's back issue.
Imports TELTANORSystem.Databases

Namespace StandIns.Server

    ''' <summary>FASTPL: pick lists.</summary>
    Public NotInheritable Class FastPl

        Private Sub New()
        End Sub

        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            Select Case c.Cmd & "/" & c.Opt
                Case "02/01" : Return GetPLItems(c)
                Case "04/01" : Return ModifyItem(c)
                Case "04/02" : Return DeleteItem(c)
                Case "07/01" : Return DuplicateCheck(c)
            End Select
            Return c.Refused(String.Format("FASTPL {0}/{1} not known to the server", c.Cmd, c.Opt))
        End Function

        Public Shared ReadOnly Property PLItems As RecordTable
            Get
                Transactions.EnsureTables()
                Return Tables.Open("PL_ITEM")
            End Get
        End Property

        ''' <summary>The pick-list line of (dist, wh, FY, PL, issue, line), or Nothing.</summary>
        Private Shared Function FindLine(ByVal m As String) As Object
            Dim pl As String = Transactions.Txt(m, 9, 6), iss As String = Transactions.Txt(m, 15, 6), line As String = Transactions.Txt(m, 21, 4)
            If ServerText.ToInt(pl) = 0 OrElse ServerText.ToInt(iss) = 0 OrElse ServerText.ToInt(line) = 0 Then Return Nothing
            Return PLItems.FindParts(New String() {Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), pl, iss, line})
        End Function

        ''' <summary>
        ''' PicklistsGetParms (34): dist, wh, YYYY, PL, issue, line, stock, search mode, select on line,
        ''' stock validation: each line as PL_ITEM + ISSUE + ISSUE_ITEM + STOCK.
        ''' </summary>
        Private Shared Function GetPLItems(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 34)
            Dim dist As String = Transactions.Txt(m, 0, 3), wh As String = Transactions.Txt(m, 3, 2), fy As String = Transactions.Txt(m, 5, 4)
            Dim pl As String = Transactions.Txt(m, 9, 6).Trim(), iss As String = Transactions.Txt(m, 15, 6).Trim(), line As String = Transactions.Txt(m, 21, 4).Trim()
            Dim stock As String = Transactions.Txt(m, 25, 6).Trim()
            Dim onLine As Boolean = Transactions.Txt(m, 32, 1) = "Y"
            Dim t As RecordTable = PLItems
            Dim texts As New List(Of String)
            For Each o As Object In t.Where(Function(x) t.Matches(x, New String() {dist, wh, fy, If(ServerText.ToInt(pl) = 0, "", pl), If(ServerText.ToInt(iss) = 0, "", iss), If(onLine AndAlso ServerText.ToInt(line) <> 0, line, "")}))
                Dim p As STRSYS.PL_ITEM = CType(o, STRSYS.PL_ITEM)
                If ServerText.ToInt(stock) <> 0 AndAlso ServerText.ToInt(p.SkNo) <> ServerText.ToInt(stock) Then Continue For
                Dim issObj As Object = FastIss.FindIssue(dist, wh, fy, p.IsNo)
                Dim itObj As Object = FastIss.FindItem(dist, wh, fy, p.IsNo, p.LineNo)
                Dim skObj As Object = Transactions.FindStock(dist, wh, fy, p.SkNo)
                If issObj Is Nothing OrElse itObj Is Nothing OrElse skObj Is Nothing Then Continue For
                texts.Add(c.Text(p) & c.Text(issObj) & c.Text(itObj) & c.Text(skObj))
            Next
            Dim size As Integer = c.Size(t) + c.Size(FastIss.Issues) + c.Size(FastIss.Items) + c.Size(Tables.Open("STOCK"))
            Return c.DoneRecords(texts, size, "No pick-list items found")
        End Function

        ''' <summary>
        ''' dist, wh, YYYY, PL, issue, line, stock, fill, cancel, back-issue amounts N(9.2), DS message 30
        ''' (97): the line's amounts are set (filled + cancelled = at most the quantity; the back-issued
        ''' part of the cancelled amount goes to the item's back issue, the rest is cancelled on the
        ''' issue item, as far as they grew). The answer is the PL_ITEM record.
        ''' </summary>
        Private Shared Function ModifyItem(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 97)
            Dim o As Object = FindLine(m)
            If o Is Nothing Then Return c.Refused("Pick-list item not on file")
            Dim p As STRSYS.PL_ITEM = CType(o, STRSYS.PL_ITEM)
            Dim fill As Double = Transactions.Num(m, 31, 2), canc As Double = Transactions.Num(m, 43, 2), biss As Double = Transactions.Num(m, 55, 2)
            If fill < 0 OrElse canc < 0 OrElse biss < 0 Then Return c.Refused("Amounts cannot be negative")
            If fill + canc > p.Qty + 0.000001 Then Return c.Refused(String.Format("Filled and cancelled {0:0.00} are more than the {1:0.00} on the pick list", fill + canc, p.Qty))
            If biss > canc + 0.000001 Then Return c.Refused("The back-issue amount is part of the cancelled amount and cannot be more than it")
            Dim itObj As Object = FastIss.FindItem(p.DiNo, p.WhNo, p.YrNo, p.IsNo, p.LineNo)
            If itObj Is Nothing Then Return c.Refused("Issue item not on file")
            Dim it As STRSYS.ISSUE_ITEM = CType(itObj, STRSYS.ISSUE_ITEM)
            ' What is cancelled and not back-issued is cancelled on the issue item.
            Dim moreCanc As Double = (canc - biss) - (p.CancAmt - p.BissAmt), moreBiss As Double = biss - p.BissAmt
            If moreCanc < 0 OrElse moreBiss < 0 Then Return c.Refused("Cancelled and back-issued amounts of a pick list cannot be lowered")
            If moreCanc > 0 Then
                Dim why As String = FastIss.CancelQty(it, moreCanc)
                If why IsNot Nothing Then Return c.Refused(why)
                it = CType(FastIss.FindItem(p.DiNo, p.WhNo, p.YrNo, p.IsNo, p.LineNo), STRSYS.ISSUE_ITEM)
            End If
            If moreBiss > 0 Then
                If moreBiss > FastIss.NetIssued(it) + 0.000001 Then Return c.Refused("Back-issue amount is more than the quantity issued")
                it.OrderAmt -= moreBiss
                it.OprIdChg = Transactions.User() : it.DateChged = Date.Today : it.TimeStamp = Transactions.NowTime()
                FastIss.Items.Change(it)
                Dim bt As RecordTable = FastIss.BackIssues
                Dim bo As Object = FastIss.FindBackIssue(it)
                Dim b As STRSYS.BACK_ISSUE
                If bo Is Nothing Then
                    b = New STRSYS.BACK_ISSUE(Rec.FileDataType)
                    b.WhNo = it.WhNo : b.YrNo = it.YrNo : b.IsNo = it.IsNo : b.LineNo = it.LineNo
                    b.DateAdded = Date.Today : b.UnitPrice = it.UnitPrice : b.Status = "Y" : b.Desc = ""
                Else
                    b = CType(bo, STRSYS.BACK_ISSUE)
                End If
                b.PlNo = p.No : b.OrderAmt += moreBiss : b.DateStamp = Date.Today : b.DateChged = Date.Today : b.TimeStamp = Transactions.NowTime()
                bt.Put(b)
                Dim skObj As Object = FastIss.StockOf(it)
                If skObj IsNot Nothing Then
                    Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
                    sk.Issued -= moreBiss
                    sk.EncBissues += moreBiss
                    Transactions.SaveStock(sk)
                End If
            End If
            p.FillAmt = fill : p.CancAmt = canc : p.BissAmt = biss
            p.Cost = Math.Round(fill * it.UnitPrice, 2)
            p.DsMsg = Transactions.Txt(m, 67, 30).TrimEnd()
            If fill > 0 Then p.DateFilled = Date.Today : p.TimeFilled = Transactions.NowTime()
            p.TimeStamp = Transactions.NowTime()
            PLItems.Change(p)
            Return New List(Of ServerReply) From {c.Reply("03", c.Text(p), 1, c.Size(PLItems))}
        End Function

        ''' <summary>dist, wh, YYYY, PL, issue, line, stock (31): the line leaves the pick list (its issue item is free for another).</summary>
        Private Shared Function DeleteItem(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 31)
            Dim o As Object = FindLine(m)
            If o Is Nothing Then Return c.Refused("Pick-list item not on file")
            Dim p As STRSYS.PL_ITEM = CType(o, STRSYS.PL_ITEM)
            If p.FillAmt > 0 Then Return c.Refused("The pick-list item has been filled and cannot be deleted")
            PLItems.Delete(p)
            Dim itObj As Object = FastIss.FindItem(p.DiNo, p.WhNo, p.YrNo, p.IsNo, p.LineNo)
            If itObj IsNot Nothing Then
                Dim it As STRSYS.ISSUE_ITEM = CType(itObj, STRSYS.ISSUE_ITEM)
                it.PlNo = ""
                FastIss.Items.Change(it)
            End If
            Return c.Done()
        End Function

#Region "Job work"

        ''' <summary>
        ''' The work of the pick-list generation job (GeneratePickList, PL0100RequestParms: dist, wh,
        ''' YYYY, PL, template, start/end date, issue from/to, 10 routes, class flag, 10 classes, 10
        ''' stocks, site flag, 10 sites, 9 flags, title, fill now Y/N, fill sort): every issue item of
        ''' the warehouse and year not yet on a pick list, with a quantity issued, within the dates,
        ''' issues, stock classes, stocks and sites asked (flag E: all but the classes or sites listed),
        ''' becomes a line of pick list pl (filled at once with fill now). Returns the lines made.
        ''' </summary>
        Public Shared Function GeneratePickList(ByVal m As String, ByVal pl As String) As Integer
            Transactions.EnsureTables()
            m = ServerText.L(m, 248)
            Dim dist As String = Transactions.Txt(m, 0, 3), wh As String = Transactions.Txt(m, 3, 2), fy As String = Transactions.Txt(m, 5, 4)
            pl = Transactions.K(pl, 6)
            Dim fromD As Date = Transactions.Dt(m, 17), toD As Date = Transactions.Dt(m, 25)
            Dim isFrom As String = Transactions.Txt(m, 33, 6).Trim(), isTo As String = Transactions.Txt(m, 39, 6).Trim()
            Dim classFlag As String = Transactions.Txt(m, 85, 1), siteFlag As String = Transactions.Txt(m, 166, 1)
            Dim classes As New List(Of String), stocks As New List(Of String), sites As New List(Of String)
            For i As Integer = 0 To 9
                Dim sc As String = Transactions.Txt(m, 86 + i * 2, 2).Trim()
                If sc.Length > 0 Then classes.Add(Transactions.K(sc, 2))
                Dim sk As String = Transactions.Txt(m, 106 + i * 6, 6).Trim()
                If sk.Length > 0 AndAlso ServerText.ToInt(sk) <> 0 Then stocks.Add(Transactions.K(sk, 6))
                Dim si As String = Transactions.Txt(m, 167 + i * 4, 4).Trim()
                If si.Length > 0 AndAlso ServerText.ToInt(si) <> 0 Then sites.Add(Transactions.K(si, 4))
            Next
            Dim fillNow As Boolean = Transactions.Txt(m, 246, 1) = "Y"
            Dim it As RecordTable = FastIss.Items
            Dim made As Integer = 0
            For Each o As Object In it.Where(Function(x) it.Matches(x, New String() {dist, wh, fy, "", ""})).ToList()
                Dim item As STRSYS.ISSUE_ITEM = CType(o, STRSYS.ISSUE_ITEM)
                If ServerText.ToInt(item.PlNo) <> 0 OrElse FastIss.NetIssued(item) <= 0 Then Continue For
                If Not FastCm.InRange(Transactions.K(item.IsNo, 6), If(isFrom.Length > 0, Transactions.K(isFrom, 6), ""), If(isTo.Length > 0, Transactions.K(isTo, 6), "")) Then Continue For
                If stocks.Count > 0 AndAlso Not stocks.Contains(Transactions.K(item.SkNo, 6)) Then Continue For
                If sites.Count > 0 AndAlso sites.Contains(Transactions.K(item.SiteNo, 4)) = (siteFlag = "E") Then Continue For
                Dim issObj As Object = FastIss.FindIssue(dist, wh, fy, item.IsNo)
                Dim skObj As Object = FastIss.StockOf(item)
                If issObj Is Nothing OrElse skObj Is Nothing Then Continue For
                Dim iss As STRSYS.ISSUE = CType(issObj, STRSYS.ISSUE)
                If fromD.Year > 1900 AndAlso iss.DateStamp < fromD Then Continue For
                If toD.Year > 1900 AndAlso iss.DateStamp > toD Then Continue For
                If classes.Count > 0 AndAlso classes.Contains(Transactions.K(CType(skObj, STRSYS.STOCK).ScNo, 2)) = (classFlag = "E") Then Continue For
                Dim p As New STRSYS.PL_ITEM(Rec.FileDataType)
                p.DiNo = Transactions.K(dist, 3) : p.WhNo = Transactions.K(wh, 2) : p.YrNo = Transactions.Yr2(fy) : p.No = pl
                p.IsNo = Transactions.K(item.IsNo, 6) : p.LineNo = Transactions.K(item.LineNo, 4) : p.SkNo = Transactions.K(item.SkNo, 6)
                p.SiteNo = Transactions.K(item.SiteNo, 4) : p.Acctclass = item.Acctclass
                p.Qty = FastIss.NetIssued(item)
                If fillNow Then
                    p.FillAmt = p.Qty : p.Cost = Math.Round(p.Qty * item.UnitPrice, 2) : p.DateFilled = Date.Today : p.TimeFilled = Transactions.NowTime()
                End If
                p.DateAdded = Date.Today : p.TimeStamp = Transactions.NowTime()
                If Not PLItems.Add(p) Then Continue For
                item.PlNo = pl
                it.Change(item)
                made += 1
            Next
            Return made
        End Function

        ''' <summary>
        ''' The work of the autofill job (AutofillPickList, PL1200RequestParms: dist, wh, YYYY, 28 pick-list
        ''' numbers, sort, title): every unfilled line of those pick lists is filled with what is left of
        ''' its quantity. Returns the lines filled.
        ''' </summary>
        Public Shared Function AutofillPickList(ByVal m As String) As Integer
            Transactions.EnsureTables()
            m = ServerText.L(m, 208)
            Dim dist As String = Transactions.Txt(m, 0, 3), wh As String = Transactions.Txt(m, 3, 2), fy As String = Transactions.Txt(m, 5, 4)
            Dim t As RecordTable = PLItems
            Dim filled As Integer = 0
            For i As Integer = 0 To 27
                Dim pl As String = Transactions.Txt(m, 9 + i * 6, 6).Trim()
                If ServerText.ToInt(pl) = 0 Then Continue For
                For Each o As Object In t.Where(Function(x) t.Matches(x, New String() {dist, wh, fy, pl, "", ""})).ToList()
                    Dim p As STRSYS.PL_ITEM = CType(o, STRSYS.PL_ITEM)
                    If p.FillAmt > 0 Then Continue For
                    Dim left As Double = p.Qty - p.CancAmt
                    If left <= 0 Then Continue For
                    Dim itObj As Object = FastIss.FindItem(p.DiNo, p.WhNo, p.YrNo, p.IsNo, p.LineNo)
                    Dim price As Double = If(itObj Is Nothing, 0, CType(itObj, STRSYS.ISSUE_ITEM).UnitPrice)
                    p.FillAmt = left : p.Cost = Math.Round(left * price, 2) : p.DateFilled = Date.Today : p.TimeFilled = Transactions.NowTime() : p.TimeStamp = Transactions.NowTime()
                    t.Change(p)
                    filled += 1
                Next
            Next
            Return filled
        End Function

#End Region

        ''' <summary>dist, wh, YYYY, PL (15): 03 when the pick-list number is on file, 04 when it is free.</summary>
        Private Shared Function DuplicateCheck(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 15)
            Dim pl As String = Transactions.Txt(m, 9, 6)
            If ServerText.ToInt(pl) = 0 Then Return c.Refused("No pick-list number")
            Dim t As RecordTable = PLItems
            Dim onFile As Boolean = t.Records.Any(Function(x) t.Matches(x, New String() {Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), pl, "", ""}))
            If Not onFile Then
                Dim it As RecordTable = FastIss.Items
                onFile = it.Records.Any(Function(x) it.Matches(x, New String() {Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), "", ""}) AndAlso ServerText.ToInt(CType(x, STRSYS.ISSUE_ITEM).PlNo) = ServerText.ToInt(pl))
            End If
            If onFile Then Return c.Done("Pick list " & Transactions.K(pl, 6) & " is already on file")
            Return c.Refused("Pick list " & Transactions.K(pl, 6) & " is not on file")
        End Function

    End Class

End Namespace

' Stand-in for the stores server's FASTCR module: credits of issue items (get, add, change, batch,
' description change) and the restocking fee. A credit puts its quantity back on hand. The CREDIT
' record keeps the quantity of a day; each credit of that day keeps its quantity, descriptions,
' restocking fee and audit fields beside it in the data folder's CREDITNOTES.txt (one line a
' credit, fields separated by "|").
Imports System.IO
Imports TELTANORSystem.Databases

Namespace StandIns.Server

    ''' <summary>FASTCR: credits.</summary>
    Public NotInheritable Class FastCr

        Private Sub New()
        End Sub

        Public Const CreditSize As Integer = 337

        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            Select Case c.Cmd & "/" & c.Opt
                Case "02/01" : Return GetCredits(c, False)
                Case "02/02" : Return GetCredits(c, True)
                Case "03/01" : Return AddChangeCredits(c, New List(Of String) From {c.Message}, True)
                Case "03/03"
                    If c.First.Status = "01" Then Return AddChangeCredits(c, New List(Of String) From {c.Message}, False)
                    Return ChangeDescription(c)
                Case "04/01" : Return AddChangeCredits(c, c.DataParts.Select(Function(p) If(p.Message, "")).ToList(), True)
                Case "04/03" : Return AddChangeCredits(c, c.DataParts.Select(Function(p) If(p.Message, "")).ToList(), False)
                Case "03/02" : Return GetRestockingFee(c)
            End Select
            Return c.Refused(String.Format("FASTCR {0}/{1} not known to the server", c.Cmd, c.Opt))
        End Function

        Public Shared ReadOnly Property Credits As RecordTable
            Get
                Transactions.EnsureTables()
                Return Tables.Open("CREDIT")
            End Get
        End Property

#Region "Notes beside the CREDIT records"

        Private Shared ReadOnly Property NotesFile As String
            Get
                Return StoresServer.DataFile("CREDITNOTES.txt")
            End Get
        End Property

        Private Shared Function NoteKey(ByVal cr As STRSYS.CREDIT) As String
            Return Transactions.K(cr.WhNo, 2) & Transactions.Yr2(cr.YrNo) & Transactions.K(cr.IsNo, 6) & Transactions.K(cr.LineNo, 4) & ServerText.D8(cr.DateStamp)
        End Function

        ''' <summary>The notes of a CREDIT record, one a credit of its day: desc1, desc2, desc3, surcharge flag, restock flag, fee, audit id, audit date, audit time, quantity.</summary>
        Private Shared Function ReadNotes(ByVal cr As STRSYS.CREDIT) As List(Of String())
            Dim key As String = NoteKey(cr)
            Dim notes As New List(Of String())
            If File.Exists(NotesFile) Then
                For Each line As String In File.ReadAllLines(NotesFile)
                    Dim f As String() = line.Split("|"c)
                    If f.Length >= 11 AndAlso f(0) = key Then notes.Add(f.Skip(1).ToArray())
                Next
            End If
            If notes.Count = 0 Then notes.Add(New String() {"", "", "", "N", "N", "0", "", "", "0", cr.OrderAmt.ToString("0.00", Globalization.CultureInfo.InvariantCulture)})
            Return notes
        End Function

        ''' <summary>Writes the notes of a CREDIT record in place of those it had (none: they go).</summary>
        Private Shared Sub WriteNotes(ByVal cr As STRSYS.CREDIT, ByVal notes As List(Of String()))
            Dim key As String = NoteKey(cr)
            Dim lines As New List(Of String)
            If File.Exists(NotesFile) Then lines.AddRange(File.ReadAllLines(NotesFile).Where(Function(l) Not l.StartsWith(key & "|")))
            If notes IsNot Nothing Then lines.AddRange(notes.Select(Function(fields) key & "|" & String.Join("|", fields.Select(Function(s) If(s, "").Replace("|", " ")))))
            File.WriteAllLines(NotesFile, lines.ToArray())
        End Sub

        ''' <summary>Deletes the credits of an issue item and their notes (the issue item is being deleted).</summary>
        Public Shared Sub DeleteCreditsOf(ByVal it As STRSYS.ISSUE_ITEM)
            Dim t As RecordTable = Credits
            For Each o As Object In t.Where(Function(x) t.Matches(x, New String() {it.WhNo, it.YrNo, it.IsNo, it.LineNo, ""})).ToList()
                t.Delete(o)
                WriteNotes(CType(o, STRSYS.CREDIT), Nothing)
            Next
        End Sub

#End Region

#Region "Get"

        ''' <summary>A credit (a note of the CREDIT record) in the client's 337-character layout.</summary>
        Private Shared Function CreditText(ByVal dist As String, ByVal cr As STRSYS.CREDIT, ByVal n As String()) As String
            Dim itObj As Object = FastIss.FindItem(dist, cr.WhNo, cr.YrNo, cr.IsNo, cr.LineNo)
            Dim it As STRSYS.ISSUE_ITEM = If(itObj Is Nothing, New STRSYS.ISSUE_ITEM(Rec.FileDataType), CType(itObj, STRSYS.ISSUE_ITEM))
            Dim sb As New Text.StringBuilder
            sb.Append(Transactions.K(dist, 3)).Append(Transactions.K(cr.WhNo, 2)).Append(ServerText.Year4(Transactions.Yr2(cr.YrNo))).Append(Transactions.K(cr.IsNo, 6)).Append(Transactions.K(cr.LineNo, 4))
            sb.Append(Transactions.K(it.SkNo, 6)).Append(Transactions.K(it.SiteNo, 4))
            sb.Append(Transactions.N2(ServerText.ToNum(n(9), 2)))
            sb.Append(ServerText.L(n(0), 60)).Append(ServerText.L(n(1), 60)).Append(ServerText.L(n(2), 60))
            sb.Append(Transactions.N4(it.UnitPrice)).Append(ServerText.L(it.Acctclass, 50)).Append(Transactions.N4(it.Surcharge))
            sb.Append(ServerText.L(n(3), 1)).Append(ServerText.L(n(4), 1))
            sb.Append(Transactions.N2(ServerText.ToNum(n(5), 2)))
            sb.Append(ServerText.D8(cr.DateStamp)).Append(ServerText.L(n(7), 8)).Append(ServerText.L(n(6), 4)).Append(ServerText.R0(n(8), 8))
            Return sb.ToString()
        End Function

        ''' <summary>The credits of a CREDIT record, one a note, in the client's layout.</summary>
        Private Shared Function CreditTexts(ByVal dist As String, ByVal o As Object) As IEnumerable(Of String)
            Dim cr As STRSYS.CREDIT = CType(o, STRSYS.CREDIT)
            Return ReadNotes(cr).Select(Function(n) CreditText(dist, cr, n))
        End Function

        ''' <summary>CreditsGetParms (29): dist, wh, YYYY, issue, line, stock, site — the credits of the issue (of the line, when given).</summary>
        Private Shared Function GetCredits(ByVal c As ServerCall, ByVal ofItem As Boolean) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 29)
            Dim dist As String = Transactions.Txt(m, 0, 3), wh As String = Transactions.Txt(m, 3, 2), fy As String = Transactions.Txt(m, 5, 4)
            Dim issueNo As String = Transactions.Txt(m, 9, 6).Trim(), line As String = Transactions.Txt(m, 15, 4).Trim()
            If ofItem AndAlso ServerText.ToInt(line) = 0 Then Return c.Refused("Issue line missing")
            Dim t As RecordTable = Credits
            Dim hits As List(Of Object) = t.Where(Function(o) t.Matches(o, New String() {wh, fy, If(ServerText.ToInt(issueNo) = 0, "", issueNo), If(ServerText.ToInt(line) = 0, "", line), ""}))
            Return c.DoneRecords(hits.SelectMany(Function(o) CreditTexts(dist, o)).ToList(), CreditSize, "No credits on file")
        End Function

#End Region

#Region "Add and change"

        ''' <summary>
        ''' Each 337-character credit (ToAddRequestString) is added (its quantity must be no more than the
        ''' item's net issue; it goes back on hand) or changed (the difference goes back on hand). The
        ''' answer: 02 the item's credits (337 each), 03 the back issues of the stock item pending and resolved.
        ''' </summary>
        Private Shared Function AddChangeCredits(ByVal c As ServerCall, ByVal messages As List(Of String), ByVal adding As Boolean) As List(Of ServerReply)
            Dim t As RecordTable = Credits
            Dim touched As New List(Of STRSYS.ISSUE_ITEM)
            Dim dist As String = ""
            Dim pending As Double = 0
            For Each msg As String In messages
                For start As Integer = 0 To Math.Max(0, msg.TrimEnd().Length - 1) Step CreditSize
                    Dim m As String = ServerText.Cut(msg, start, CreditSize)
                    If m.Trim().Length = 0 Then Continue For
                    dist = Transactions.Txt(m, 0, 3)
                    Dim wh As String = Transactions.Txt(m, 3, 2), fy As String = Transactions.Txt(m, 5, 4)
                    Dim itObj As Object = FastIss.FindItem(dist, wh, fy, Transactions.Txt(m, 9, 6), Transactions.Txt(m, 15, 4))
                    If itObj Is Nothing Then Return c.Refused("Issue item " & Transactions.Txt(m, 9, 6).Trim() & "/" & Transactions.Txt(m, 15, 4).Trim() & " not on file")
                    Dim it As STRSYS.ISSUE_ITEM = CType(itObj, STRSYS.ISSUE_ITEM)
                    Dim qty As Double = Transactions.Num(m, 29, 2)
                    Dim d As Date = Transactions.DateOr(Transactions.Dt(m, 309))
                    Dim why As String = Transactions.OutsideWindow(dist, wh, fy, 4, d)
                    If why IsNot Nothing Then Return c.Refused(why)
                    Dim cr As New STRSYS.CREDIT(Rec.FileDataType)
                    cr.WhNo = Transactions.K(wh, 2) : cr.YrNo = Transactions.Yr2(fy) : cr.IsNo = Transactions.K(it.IsNo, 6) : cr.LineNo = Transactions.K(it.LineNo, 4) : cr.DateStamp = d
                    Dim oldObj As Object = t.FindParts(New String() {cr.WhNo, cr.YrNo, cr.IsNo, cr.LineNo, ServerText.D8(d)})
                    Dim oldQty As Double = If(oldObj Is Nothing, 0, CType(oldObj, STRSYS.CREDIT).OrderAmt)
                    Dim newQty As Double = If(adding, oldQty + qty, qty)
                    Dim delta As Double = newQty - oldQty
                    If adding AndAlso qty <= 0 Then Return c.Refused("Credit quantity must be greater than zero")
                    If Not adding AndAlso oldObj Is Nothing Then Return c.Refused("The credit of " & d.ToString("MM/dd/yyyy") & " is not on file")
                    If newQty < 0 Then Return c.Refused("Credit quantity cannot be negative")
                    If delta > FastIss.NetIssued(it) + 0.000001 Then Return c.Refused(String.Format("Credit quantity {0:0.00} is more than the {1:0.00} available for credit", delta, FastIss.NetIssued(it)))
                    cr.OrderAmt = newQty
                    If newQty = 0 Then
                        t.Delete(cr)
                        WriteNotes(cr, Nothing)
                    Else
                        ' An added credit joins those of its day; a change stands for them all.
                        Dim notes As List(Of String()) = If(adding AndAlso oldObj IsNot Nothing, ReadNotes(CType(oldObj, STRSYS.CREDIT)), New List(Of String()))
                        t.Put(cr)
                        Dim note As String() = {Transactions.Txt(m, 41, 60).TrimEnd(), Transactions.Txt(m, 101, 60).TrimEnd(), Transactions.Txt(m, 161, 60).TrimEnd(),
                                                Transactions.Txt(m, 295, 1), Transactions.Txt(m, 296, 1), Transactions.Num(m, 297, 2).ToString("0.00", Globalization.CultureInfo.InvariantCulture),
                                                ServerText.L(Transactions.User(), 4).TrimEnd(), ServerText.D8(Date.Today), Transactions.NowTime().ToString(), qty.ToString("0.00", Globalization.CultureInfo.InvariantCulture)}
                        notes.Add(note)
                        WriteNotes(cr, notes)
                    End If
                    it.CreditAmt += delta
                    it.OprIdChg = Transactions.User() : it.DateChged = Date.Today : it.TimeStamp = Transactions.NowTime()
                    FastIss.Items.Change(it)
                    FastAc.ChargeIssueItem(it, -delta, 0)
                    Dim skObj As Object = FastIss.StockOf(it)
                    If skObj IsNot Nothing Then
                        Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
                        sk.Credits += delta
                        Transactions.SaveStock(sk)
                        pending = FastRct.PendingBackIssues(sk)
                    End If
                    If Not touched.Any(Function(x) x.IsNo = it.IsNo AndAlso x.LineNo = it.LineNo) Then touched.Add(it)
                Next
            Next
            If touched.Count = 0 Then Return c.Refused("No credit sent")
            Dim texts As New List(Of String)
            For Each it As STRSYS.ISSUE_ITEM In touched
                Dim i As STRSYS.ISSUE_ITEM = it
                texts.AddRange(t.Where(Function(o) t.Matches(o, New String() {i.WhNo, i.YrNo, i.IsNo, i.LineNo, ""})).SelectMany(Function(o) CreditTexts(dist, o)))
            Next
            Dim r As New List(Of ServerReply)
            For Each s As String In texts
                r.Add(c.Reply("02", s, 1, CreditSize))
            Next
            r.Add(c.Reply("03", Transactions.N2(pending) & Transactions.N2(0)))
            Return r
        End Function

        ''' <summary>
        ''' The credit of the 517-character request (the add layout to the credit date, audit date, id,
        ''' time, then the three new descriptions), found by its audit date and time, gets the new descriptions.
        ''' </summary>
        Private Shared Function ChangeDescription(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 517)
            Dim cr As New STRSYS.CREDIT(Rec.FileDataType)
            cr.WhNo = Transactions.K(Transactions.Txt(m, 3, 2), 2) : cr.YrNo = Transactions.Yr2(Transactions.Txt(m, 5, 4)) : cr.IsNo = Transactions.K(Transactions.Txt(m, 9, 6), 6) : cr.LineNo = Transactions.K(Transactions.Txt(m, 15, 4), 4)
            cr.DateStamp = Transactions.Dt(m, 309)
            Dim o As Object = Credits.FindParts(New String() {cr.WhNo, cr.YrNo, cr.IsNo, cr.LineNo, ServerText.D8(cr.DateStamp)})
            If o Is Nothing Then Return c.Refused("Credit not on file")
            Dim notes As List(Of String()) = ReadNotes(CType(o, STRSYS.CREDIT))
            Dim n As String() = notes.FirstOrDefault(Function(x) x(7).Trim() = Transactions.Txt(m, 317, 8).Trim() AndAlso ServerText.ToInt(x(8)) = ServerText.ToInt(Transactions.Txt(m, 329, 8)))
            If n Is Nothing Then Return c.Refused("Credit not on file")
            n(0) = Transactions.Txt(m, 337, 60).TrimEnd() : n(1) = Transactions.Txt(m, 397, 60).TrimEnd() : n(2) = Transactions.Txt(m, 457, 60).TrimEnd()
            WriteNotes(cr, notes)
            Return c.Done()
        End Function

#End Region

#Region "Restocking fee"

        ''' <summary>
        ''' dist, wh, YYYY, issue, line, stock, site, issue qty (41): the key, then the restocking fees
        ''' of the warehouse parameters, the stock class and the stock item (each by its indicator: D
        ''' an amount, P a percentage of the value credited at the item's unit price) and their total (77).
        ''' </summary>
        Private Shared Function GetRestockingFee(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 41)
            Dim dist As String = Transactions.Txt(m, 0, 3), wh As String = Transactions.Txt(m, 3, 2), fy As String = Transactions.Txt(m, 5, 4)
            Dim skObj As Object = Transactions.FindStock(dist, wh, fy, Transactions.Txt(m, 19, 6))
            If skObj Is Nothing Then Return c.Refused("Stock item " & Transactions.Txt(m, 19, 6).Trim() & " not on file")
            Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
            Dim parms As Object = Transactions.WhParms(dist, wh, fy)
            Dim sc As Object = Tables.Open("STOCK_CLASS").FindParts(New String() {dist, wh, sk.ScNo})
            Dim itObj As Object = FastIss.FindItem(dist, wh, fy, Transactions.Txt(m, 9, 6), Transactions.Txt(m, 15, 4))
            Dim value As Double = Transactions.Num(m, 29, 2) * If(itObj Is Nothing, 0, CType(itObj, STRSYS.ISSUE_ITEM).UnitPrice)
            Dim whFee As Double = If(parms Is Nothing, 0, Fee(Rec.Str(parms, "RestockFeeInd"), Rec.Dbl(parms, "RestockFee"), value))
            Dim scFee As Double = If(sc Is Nothing, 0, Fee(Rec.Str(sc, "RestockFeeInd"), Rec.Dbl(sc, "RestockFee"), value))
            Dim skFee As Double = Fee(sk.RestockFeeInd, sk.RestockFee, value)
            Return c.Done(m.Substring(0, 29) & Transactions.N2(whFee) & Transactions.N2(scFee) & Transactions.N2(skFee) & Transactions.N2(whFee + scFee + skFee))
        End Function

        ''' <summary>A restocking fee by its indicator: D the amount, P the percentage of the value, else none.</summary>
        Private Shared Function Fee(ByVal ind As String, ByVal amount As Double, ByVal value As Double) As Double
            Select Case If(ind, "").Trim()
                Case "D" : Return amount
                Case "P" : Return Math.Round(value * amount / 100, 2)
            End Select
            Return 0
        End Function

#End Region

    End Class

End Namespace

' Stand-in for the stores server's FASTSTK module: stock items (get, search, add, change),
' extended and long descriptions, quantities, surcharges and stock security.
Namespace StandIns.Server

    ''' <summary>FASTSTK: stock item requests.</summary>
    Public NotInheritable Class FastStk

        Private Sub New()
        End Sub

        ''' <summary>The stock fields the server keeps up to date itself (a change from the client leaves them).</summary>
        Public Shared ReadOnly ActivityFields As String() = {"OnOrder", "OnBorder", "Orders", "ReceiptsUoo", "ReceiptsUoi", "Issued", "IssuedBissue", "EncIssues", "EncBissues", "Credits", "Cancelled", "Adjustments", "LastPoNo", "LastVendor", "LastOrderDate", "LastOrderPrice", "LastRecDate", "LastRecPrice", "LastTransNo", "DateAdded", "OprIdAdd"}

        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            Select Case c.Code.Name
                Case "GetStockRecord" : Return GetOne(c, "STOCK", c.Message, "Stock item not on file")
                Case "SearchStockItemRecord" : Return SearchStockItemRecord(c)
                Case "AddStockRecord" : Return AddChangeStock(c, True)
                Case "ChangeStockRecord" : Return AddChangeStock(c, False)
                Case "GetStockExtRecord" : Return GetOne(c, "STOCK_EXT", c.Message, "No extension record")
                Case "AddChangeStockExtRecord" : Return PutStockExt(c)
                Case "DeleteStockExtRecord" : Return DeleteStockExt(c)
                Case "GetStockDescRecords" : Return GetStockDescRecords(c)
                Case "AddChangeStockDescRecord" : Return PutStockDesc(c)
                Case "DeleteStockDescRecord" : Return DeleteStockDesc(c)
                Case "GetStockQuantityInfo" : Return GetStockQuantityInfo(c, False)
                Case "GetUpdatedStockQuantityInfo" : Return GetStockQuantityInfo(c, True)
                Case "GetStockSurchargeInfo" : Return GetStockSurchargeInfo(c)
                Case "ValidateStockSecurity" : Return ValidateStockSecurity(c)
                Case "GetStockTrackingInfo", "GetTransactionDetailInfo", "GetTransactionDetailInfoForGridOutput" : Return FastTrk.Handle(c)
            End Select
            Return c.Refused(c.Code.Name & " not served yet")
        End Function

        Private Shared Function GetOne(ByVal c As ServerCall, ByVal recName As String, ByVal key As String, ByVal notFound As String) As List(Of ServerReply)
            Dim t As RecordTable = Tables.Open(recName)
            Dim o As Object = t.Find(key)
            If o Is Nothing Then Return c.Refused(notFound)
            Return c.DoneRecords(New String() {c.Text(o)}, c.Size(t), notFound)
        End Function

#Region "Stock items"

        ''' <summary>The stock record of dist, wh, FY and stock number, or Nothing.</summary>
        Public Shared Function FindStock(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal stock As String) As Object
            Return Tables.Open("STOCK").FindParts(New String() {dist, wh, fy, stock})
        End Function

        ''' <summary>Adds (refused when on file) or changes (refused when not) the STOCK record of the upload's 02 message.</summary>
        Private Shared Function AddChangeStock(ByVal c As ServerCall, ByVal adding As Boolean) As List(Of ServerReply)
            Dim t As RecordTable = Tables.Open("STOCK")
            Dim o As Object = c.Parse(t, c.Message)
            If Rec.Str(o, "SkNo").Length = 0 Then Rec.SetVal(o, "SkNo", Rec.Str(o, "No"))
            If Rec.Str(o, "No").Length = 0 Then Rec.SetVal(o, "No", Rec.Str(o, "SkNo"))
            If ServerText.ToInt(Rec.Str(o, "SkNo")) = 0 Then Return c.Refused("Stock number missing")
            If adding Then
                ' A new item's running AUP starts at its beginning AUP (or beginning value over quantity), its CUP at that AUP plus its surcharges.
                Dim begAup As Double = Rec.Dbl(o, "InitAup")
                If begAup = 0 AndAlso Rec.Dbl(o, "InitInventory") <> 0 Then begAup = Math.Round(Rec.Dbl(o, "InitValue") / Rec.Dbl(o, "InitInventory"), 4)
                If Rec.Dbl(o, "AvgUnitPrice") = 0 Then Rec.SetVal(o, "AvgUnitPrice", begAup)
                If Rec.Dbl(o, "ChgUnitPrice") = 0 Then Rec.SetVal(o, "ChgUnitPrice", Math.Round(Transactions.CupOf(CType(o, TELTANORSystem.Databases.STRSYS.STOCK), Rec.Dbl(o, "AvgUnitPrice")), 4))
                ServerCall.Stamp(o, True)
                If Not t.Add(o) Then Return c.Refused("Stock item " & Rec.Str(o, "SkNo") & " already on file")
            Else
                Dim old As Object = t.Records.FirstOrDefault(Function(x) t.KeyOf(x) = t.KeyOf(o))
                If old Is Nothing Then Return c.Refused("Stock item " & Rec.Str(o, "SkNo") & " not on file")
                For Each f As String In ActivityFields
                    Rec.SetVal(o, f, Rec.GetVal(old, f))
                Next
                ServerCall.Stamp(o, False)
                t.Change(o)
            End If
            Return New List(Of ServerReply) From {c.Reply("03", c.Text(o), 1, c.Size(t))}
        End Function

        ''' <summary>The stock on the shelf: initial inventory + receipts (issue units) + adjustments + credits - issues.</summary>
        Public Shared Function OnShelf(ByVal sk As Object) As Double
            Return FastCm.OnHand(sk)
        End Function

        ''' <summary>The 204-character quantity block (17 x N(9.2)) of a stock record; aup overrides its AUP for the value.</summary>
        Public Shared Function QuantityBlock(ByVal sk As Object, ByVal fy2Stock As Object, ByVal aup As Double) As String
            Dim shelf As Double = OnShelf(sk)
            Dim values As Double() = {
                Rec.Dbl(sk, "Orders"), Rec.Dbl(sk, "OnOrder"), Rec.Dbl(sk, "ReceiptsUoo"), Rec.Dbl(sk, "ReceiptsUoi"),
                Rec.Dbl(sk, "Issued"), Rec.Dbl(sk, "Adjustments"), Rec.Dbl(sk, "Credits"), Rec.Dbl(sk, "OnBorder"),
                Rec.Dbl(sk, "IssuedBissue"), Rec.Dbl(sk, "EncIssues"), Rec.Dbl(sk, "EncBissues"), Rec.Dbl(sk, "Cancelled"),
                Rec.Dbl(sk, "InitInventory"), If(fy2Stock Is Nothing, 0, Rec.Dbl(fy2Stock, "InitInventory")),
                Math.Round(shelf * aup, 2), shelf, shelf - Rec.Dbl(sk, "EncIssues") - Rec.Dbl(sk, "EncBissues")}
            Return String.Concat(values.Select(Function(v) ServerText.N12(v, 2)))
        End Function

        ''' <summary>
        ''' dist 3, wh 2, stock 6, FY1 4, FY2 (raw), server-determines-FY2 Y/N [, AUP N(7.4)]: the
        ''' quantities of the stock item in FY1 (FY2's initial inventory from FY2, or the next year).
        ''' </summary>
        Private Shared Function GetStockQuantityInfo(ByVal c As ServerCall, ByVal withAup As Boolean) As List(Of ServerReply)
            Dim m As String = c.Message.TrimEnd()
            Dim dist As String = ServerText.Cut(m, 0, 3), wh As String = ServerText.Cut(m, 3, 2)
            Dim stock As String = ServerText.Cut(m, 5, 6), fy1 As String = ServerText.Cut(m, 11, 4)
            Dim tail As Integer = If(withAup, 13, 1)
            Dim fy2 As String = If(m.Length > 15 + tail, m.Substring(15, m.Length - 15 - tail), "").Trim()
            Dim serverFY2 As Boolean = m.Length >= 16 AndAlso m.Substring(m.Length - tail, 1) = "Y"
            If serverFY2 OrElse fy2.Length = 0 Then fy2 = (ServerText.ToInt(ServerText.Year4(fy1)) + 1).ToString()
            Dim sk As Object = FindStock(dist, wh, fy1, stock)
            If sk Is Nothing Then Return c.Refused("Stock item " & stock & " not on file for FY " & fy1)
            Dim aup As Double = If(withAup, ServerText.ToNum(m.Substring(m.Length - 12), 4), Rec.Dbl(sk, "AvgUnitPrice"))
            Return c.Done(QuantityBlock(sk, FindStock(dist, wh, fy2, stock), aup))
        End Function

        ''' <summary>The stock items matching StockSearchParms (422), each with its quantity block.</summary>
        Private Shared Function SearchStockItemRecord(ByVal c As ServerCall) As List(Of ServerReply)
            Dim t As RecordTable = Tables.Open("STOCK")
            Dim m As String = ServerText.L(c.Message, 422)
            Dim Cut As Func(Of Integer, Integer, String) = Function(p, n) ServerText.Cut(m, p, n)
            Dim dist As String = Cut(0, 3), wh As String = Cut(3, 2), fy As String = Cut(5, 4)
            Dim pairs As New List(Of Tuple(Of String, String, String))   ' field, from, to
            For i As Integer = 0 To 4
                pairs.Add(Tuple.Create("SkNo", Cut(9 + i * 12, 6), Cut(15 + i * 12, 6)))
            Next
            Dim stockRanges As List(Of Tuple(Of String, String, String)) = pairs.Where(Function(p) p.Item2.Trim().Length > 0 OrElse p.Item3.Trim().Length > 0).ToList()
            Dim classRanges As New List(Of Tuple(Of String, String))
            For i As Integer = 0 To 4
                If Cut(69 + i * 4, 4).Trim().Length > 0 Then classRanges.Add(Tuple.Create(Cut(69 + i * 4, 2), Cut(71 + i * 4, 2)))
            Next
            Dim locRanges As New List(Of Tuple(Of String, String))
            For i As Integer = 0 To 9
                If Cut(89 + i * 16, 16).Trim().Length > 0 Then locRanges.Add(Tuple.Create(Cut(89 + i * 16, 8), Cut(97 + i * 16, 8)))
            Next
            Dim uoi As String = Cut(249, 8).Trim(), uoo As String = Cut(257, 8).Trim()
            Dim aupFrom As String = Cut(265, 12), aupTo As String = Cut(277, 12), cupFrom As String = Cut(289, 12), cupTo As String = Cut(301, 12)
            Dim vendor As String = Cut(313, 6).Trim()
            Dim ordFrom As String = Cut(319, 8), ordTo As String = Cut(327, 8), rcvFrom As String = Cut(335, 8), rcvTo As String = Cut(343, 8)
            Dim po As String = Cut(351, 6).Trim(), status As String = Cut(357, 2).Trim()
            Dim desc As String = Cut(359, 40).Trim().ToUpperInvariant()
            Dim inDesc As Boolean = Cut(399, 1) = "Y", inShort As Boolean = Cut(400, 1) = "Y", inExt As Boolean = Cut(401, 1) = "Y"
            If Not (inDesc OrElse inShort OrElse inExt) Then inDesc = True
            Dim addedBy As String = Cut(402, 4).Trim().ToUpperInvariant(), changedBy As String = Cut(406, 4).Trim().ToUpperInvariant()
            Dim addLocs As Boolean = Cut(414, 1) = "Y"
            Dim catFlag As String = Cut(421, 1).Trim().ToUpperInvariant()
            Dim descT As RecordTable = Tables.Open("STOCK_DESC")

            Dim hits As List(Of Object) = t.Where(Function(o)
                                                     If Not t.Matches(o, New String() {dist, wh, fy, ""}) Then Return False
                                                     Dim sk As String = Rec.Str(o, "SkNo")
                                                     If stockRanges.Count > 0 AndAlso Not stockRanges.Any(Function(r) FastCm.InRange(sk, r.Item2, r.Item3)) Then Return False
                                                     If classRanges.Count > 0 AndAlso Not classRanges.Any(Function(r) FastCm.InRange(Rec.Str(o, "ScNo"), r.Item1, r.Item2)) Then Return False
                                                     If locRanges.Count > 0 Then
                                                         Dim locs As New List(Of String) From {Rec.Str(o, "WlNo")}
                                                         If addLocs Then
                                                             Dim more As Array = TryCast(Rec.GetVal(o, "AddWlNo"), Array)
                                                             If more IsNot Nothing Then locs.AddRange(more.Cast(Of Object)().Select(Function(x) If(x, "").ToString().Trim()))
                                                         End If
                                                         If Not locs.Any(Function(l) l.Length > 0 AndAlso locRanges.Any(Function(r) FastCm.InRange(l, r.Item1, r.Item2))) Then Return False
                                                     End If
                                                     If uoi.Length > 0 AndAlso Rec.Str(o, "UnitIssue").ToUpperInvariant() <> uoi.ToUpperInvariant() Then Return False
                                                     If uoo.Length > 0 AndAlso Rec.Str(o, "UnitOrder").ToUpperInvariant() <> uoo.ToUpperInvariant() Then Return False
                                                     If Not NumInRange(Rec.Dbl(o, "AvgUnitPrice"), aupFrom, aupTo) Then Return False
                                                     If Not NumInRange(Rec.Dbl(o, "ChgUnitPrice"), cupFrom, cupTo) Then Return False
                                                     If vendor.Length > 0 AndAlso ServerText.ToInt(Rec.Str(o, "LastVendor")) <> ServerText.ToInt(vendor) Then Return False
                                                     If Not FastCm.InRange(Rec.Str(o, "LastOrderDate"), ordFrom, ordTo) Then Return False
                                                     If Not FastCm.InRange(Rec.Str(o, "LastRecDate"), rcvFrom, rcvTo) Then Return False
                                                     If po.Length > 0 AndAlso ServerText.ToInt(Rec.Str(o, "LastPoNo")) <> ServerText.ToInt(po) Then Return False
                                                     ' Status 01 active items, 02 deactivated ones, 03 both.
                                                     Dim deactivated As Boolean = Rec.Str(o, "Status").ToUpperInvariant() = "D"
                                                     If status = "01" AndAlso deactivated Then Return False
                                                     If status = "02" AndAlso Not deactivated Then Return False
                                                     If catFlag = "Y" AndAlso Rec.Str(o, "CatFlag").ToUpperInvariant() <> "Y" Then Return False
                                                     If catFlag = "N" AndAlso Rec.Str(o, "CatFlag").ToUpperInvariant() = "Y" Then Return False
                                                     If addedBy.Length > 0 AndAlso Not Rec.Str(o, "OprIdAdd").ToUpperInvariant().StartsWith(addedBy) Then Return False
                                                     If changedBy.Length > 0 AndAlso Not Rec.Str(o, "OprIdChg").ToUpperInvariant().StartsWith(changedBy) Then Return False
                                                     If desc.Length > 0 Then
                                                         Dim found As Boolean = (inDesc AndAlso Rec.Str(o, "Desc").ToUpperInvariant().Contains(desc)) OrElse (inShort AndAlso Rec.Str(o, "DescShort").ToUpperInvariant().Contains(desc))
                                                         If Not found AndAlso inExt Then
                                                             found = descT.Records.Any(Function(d) descT.Matches(d, New String() {Rec.Str(o, "DiNo"), Rec.Str(o, "WhNo"), sk, ""}) AndAlso Rec.Str(d, "Desc").ToUpperInvariant().Contains(desc))
                                                         End If
                                                         If Not found Then Return False
                                                     End If
                                                     Return True
                                                 End Function)
            Dim size As Integer = c.Size(t) + 204
            Return c.DoneRecords(hits.Select(Function(o) c.Text(o) & QuantityBlock(o, Nothing, Rec.Dbl(o, "AvgUnitPrice"))).ToList(), size, "No stock items found")
        End Function

        Private Shared Function NumInRange(ByVal v As Double, ByVal fromText As String, ByVal toText As String) As Boolean
            If fromText.Trim().Length > 0 AndAlso v < ServerText.ToNum(fromText, 4) Then Return False
            If toText.Trim().Length > 0 AndAlso v > ServerText.ToNum(toText, 4) Then Return False
            Return True
        End Function

        ''' <summary>dist, wh, YYYY, stock, site, context: "Y" when the stock item is on file and active.</summary>
        Private Shared Function ValidateStockSecurity(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim sk As Object = FindStock(ServerText.Cut(m, 0, 3), ServerText.Cut(m, 3, 2), ServerText.Cut(m, 5, 4), ServerText.Cut(m, 9, 6))
            If sk Is Nothing Then Return c.Refused("Stock item " & ServerText.Cut(m, 9, 6) & " not on file")
            If Rec.Str(sk, "Status").StartsWith("D") Then Return c.Refused("Stock item " & ServerText.Cut(m, 9, 6) & " is deactivated")
            Return c.Done("Y")
        End Function

#End Region

#Region "Extended and long descriptions"

        Private Shared Function PutStockExt(ByVal c As ServerCall) As List(Of ServerReply)
            Dim t As RecordTable = Tables.Open("STOCK_EXT")
            Dim o As Object = c.Parse(t, c.Message)
            t.Put(o)
            Return New List(Of ServerReply) From {c.Reply("03", c.Text(o), 1, c.Size(t))}
        End Function

        ''' <summary>Deletes the item's extension record when it has one.</summary>
        Private Shared Function DeleteStockExt(ByVal c As ServerCall) As List(Of ServerReply)
            ' The client asks for this whenever the item needs no extension record, whether one is on file or not.
            Dim t As RecordTable = Tables.Open("STOCK_EXT")
            t.Delete(c.Parse(t, c.Message))
            Return c.Done("")
        End Function

        ''' <summary>The long-description lines of dist 3, wh 2, stock 6, in line order.</summary>
        Private Shared Function GetStockDescRecords(ByVal c As ServerCall) As List(Of ServerReply)
            Dim t As RecordTable = Tables.Open("STOCK_DESC")
            Dim parts As String() = {ServerText.Cut(c.Message, 0, 3), ServerText.Cut(c.Message, 3, 2), ServerText.Cut(c.Message, 5, 6), ""}
            Dim lines As List(Of Object) = t.Where(Function(o) t.Matches(o, parts))
            Return c.DoneRecords(lines.Select(Function(o) c.Text(o)).ToList(), c.Size(t), "No long description")
        End Function

        ''' <summary>The STOCK_DESC records sent back to back (the last one may have lost its trailing blanks).</summary>
        Private Shared Function SentDescLines(ByVal c As ServerCall, ByVal t As RecordTable) As List(Of Object)
            Dim size As Integer = c.Size(t)
            Dim m As String = c.Message
            Dim list As New List(Of Object)
            For i As Integer = 0 To m.Length - 1 Step size
                Dim part As String = ServerText.Cut(m, i, size)
                If part.Trim().Length > 0 Then list.Add(c.Parse(t, part))
            Next
            Return list
        End Function

        Private Shared Sub RemoveDescLines(ByVal t As RecordTable, ByVal dist As String, ByVal wh As String, ByVal stock As String)
            For Each o As Object In t.Where(Function(x) t.Matches(x, New String() {dist, wh, stock, ""}))
                t.Delete(o)
            Next
        End Sub

        ''' <summary>Replaces the stock item's long description by the lines sent.</summary>
        Private Shared Function PutStockDesc(ByVal c As ServerCall) As List(Of ServerReply)
            Dim t As RecordTable = Tables.Open("STOCK_DESC")
            Dim lines As List(Of Object) = SentDescLines(c, t)
            ' An item without a long description is saved with no lines (and so no key): nothing to write.
            If lines.Count = 0 Then Return c.Done("")
            RemoveDescLines(t, Rec.Str(lines(0), "DiNo"), Rec.Str(lines(0), "WhNo"), Rec.Str(lines(0), "SkNo"))
            For Each o As Object In lines
                t.Add(o)
            Next
            Return c.Done("")
        End Function

        ''' <summary>Deletes the stock item's long description (key from the lines sent, or dist 3 + wh 2 + stock 6).</summary>
        Private Shared Function DeleteStockDesc(ByVal c As ServerCall) As List(Of ServerReply)
            Dim t As RecordTable = Tables.Open("STOCK_DESC")
            Dim dist, wh, stock As String
            If c.Parts.Count > 1 Then
                Dim lines As List(Of Object) = SentDescLines(c, t)
                If lines.Count = 0 Then Return c.Refused("No description lines sent")
                dist = Rec.Str(lines(0), "DiNo") : wh = Rec.Str(lines(0), "WhNo") : stock = Rec.Str(lines(0), "SkNo")
            Else
                dist = ServerText.Cut(c.Message, 0, 3) : wh = ServerText.Cut(c.Message, 3, 2) : stock = ServerText.Cut(c.Message, 5, 6)
            End If
            If Not t.Records.Any(Function(x) t.Matches(x, New String() {dist, wh, stock, ""})) Then Return c.Refused("No long description on file")
            RemoveDescLines(t, dist, wh, stock)
            Return c.Done("")
        End Function

#End Region

#Region "Surcharges"

        ''' <summary>
        ''' StockSurchargeGetParms (78) to StockSurchargeInfo (276): the warehouse, stock-class and
        ''' stock-item surcharges on the AUP (percentages from the warehouse parameters, the stock
        ''' class and the request), the CUP (AUP + surcharges) and the beginning inventory, AUP and value.
        ''' </summary>
        Private Shared Function GetStockSurchargeInfo(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 78)
            Dim dist As String = ServerText.Cut(m, 1, 3), wh As String = ServerText.Cut(m, 4, 2)
            Dim fy As String = ServerText.Cut(m, 12, 4), cls As String = ServerText.Cut(m, 16, 2)
            Dim aup As Double = ServerText.ToNum(ServerText.Cut(m, 18, 12), 4)
            Dim whOn As Boolean = ServerText.Cut(m, 30, 1) = "Y", scOn As Boolean = ServerText.Cut(m, 31, 1) = "Y", skOn As Boolean = ServerText.Cut(m, 32, 1) = "Y"
            Dim skPct As Double = ServerText.ToNum(ServerText.Cut(m, 33, 8), 4)
            Dim begFlag As String = ServerText.Cut(m, 41, 1)
            Dim begInv As Double = ServerText.ToNum(ServerText.Cut(m, 42, 12), 2)
            Dim begAup As Double = ServerText.ToNum(ServerText.Cut(m, 54, 12), 4)
            Dim begValue As Double = ServerText.ToNum(ServerText.Cut(m, 66, 12), 2)

            Select Case begFlag
                Case "V" : If begInv <> 0 Then begAup = Math.Round(begValue / begInv, 4)
                Case "A", "I", "Q" : begValue = Math.Round(begInv * begAup, 2)
            End Select
            ' A new item has no running AUP yet: its CUP follows the beginning AUP.
            If ServerText.Cut(m, 0, 1) = "N" AndAlso aup = 0 Then aup = begAup

            Dim parms As Object = Tables.Open("STORES_SYSTEM").FindParts(New String() {dist, wh, fy})
            If parms Is Nothing Then Return c.Refused("No warehouse parameters for warehouse " & wh & ", FY " & fy)
            Dim sc As Object = Tables.Open("STOCK_CLASS").FindParts(New String() {dist, wh, cls})

            Dim whPct As Double = If(whOn AndAlso Rec.Str(parms, "AddSurcharge") = "Y", Rec.Dbl(parms, "SurchgPer"), 0)
            Dim scPct As Double = If(scOn AndAlso sc IsNot Nothing AndAlso Rec.Str(sc, "AddSurcharge") = "Y", Rec.Dbl(sc, "SurchgPer"), 0)
            If Not skOn Then skPct = 0
            Dim whAmt As Double = Math.Round(aup * whPct / 100, 4)
            Dim scAmt As Double = Math.Round(aup * scPct / 100, 4)
            Dim skAmt As Double = Math.Round(aup * skPct / 100, 4)
            Dim whAcct As String = If(whPct <> 0, Rec.Str(parms, "WhScAcctclass"), "")
            Dim scAcct As String = If(scPct <> 0, If(sc Is Nothing, "", Rec.Str(sc, "ScAcctclass")), "")
            If scPct <> 0 AndAlso scAcct.Length = 0 Then scAcct = Rec.Str(parms, "ScScAcctclass")
            Dim skAcct As String = If(skPct <> 0, Rec.Str(parms, "SkScAcctclass"), "")

            Dim sb As New Text.StringBuilder
            sb.Append(ServerText.N12(aup + whAmt + scAmt + skAmt, 4)).Append(ServerText.N12(whAmt + scAmt + skAmt, 4))
            sb.Append(ServerText.N12(whAmt, 4)).Append(ServerText.N12(scAmt, 4)).Append(ServerText.N12(skAmt, 4))
            sb.Append(ServerText.Num(whPct, 3, 4)).Append(ServerText.Num(scPct, 3, 4)).Append(ServerText.Num(skPct, 3, 4))
            sb.Append(ServerText.L(whAcct, 50)).Append(ServerText.L(scAcct, 50)).Append(ServerText.L(skAcct, 50))
            sb.Append(If(whAcct.Length > 0, "WH", "  ")).Append(If(scAcct.Length > 0, "SC", "  ")).Append(If(skAcct.Length > 0, "SK", "  "))
            sb.Append(ServerText.N12(begInv, 2)).Append(ServerText.N12(begAup, 4)).Append(ServerText.N12(begValue, 2))
            Return c.Done(sb.ToString())
        End Function

#End Region

    End Class

End Namespace

' Stand-in for the stores server's FASTADJ module: stock adjustments (add, search, description
' change) and the quantity, value, AUP and CUP computations of the adjustment screen. An adjustment
' changes stock on hand by its quantity and the stock value by its value (the AUP follows, or is
' set); a transfer (source TF with a transfer warehouse) posts the opposite adjustment there.
Imports TELTANORSystem.Databases

Namespace StandIns.Server

    ''' <summary>FASTADJ: adjustments and transfers.</summary>
    Public NotInheritable Class FastAdj

        Private Sub New()
        End Sub

        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            Select Case c.Cmd & "/" & c.Opt
                Case "02/01" : Return AddAdjustment(c)
                Case "03/01" : Return ChangeDescription(c)
                Case "04/01" : Return AdjustedQuantity(c)
                Case "04/02" : Return AdjustedValue(c)
                Case "04/03" : Return AdjustedAUPorValue(c)
                Case "04/04" : Return AdjustedCUPSurcharges(c)
                Case "05/01" : Return Search(c)
            End Select
            Return c.Refused(String.Format("FASTADJ {0}/{1} not known to the server", c.Cmd, c.Opt))
        End Function

        Public Shared ReadOnly Property Adjustments As RecordTable
            Get
                Transactions.EnsureTables()
                Return Tables.Open("ADJUSTMENT")
            End Get
        End Property

#Region "Computations"

        ''' <summary>beginning qty, adjustment N(9.2), type A (add) or R (replace) (25): ending qty, adjustment qty (24).</summary>
        Private Shared Function AdjustedQuantity(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 25)
            Dim beg As Double = Transactions.Num(m, 0, 2), adj As Double = Transactions.Num(m, 12, 2)
            If Transactions.Txt(m, 24, 1) = "R" Then Return c.Done(Transactions.N2(adj) & Transactions.N2(adj - beg))
            Return c.Done(Transactions.N2(beg + adj) & Transactions.N2(adj))
        End Function

        ''' <summary>original value, adjusted value (24): the value adjustment (12).</summary>
        Private Shared Function AdjustedValue(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 24)
            Return c.Done(Transactions.N2(Transactions.Num(m, 12, 2) - Transactions.Num(m, 0, 2)))
        End Function

        ''' <summary>
        ''' qty, value, AUP N(7.4), flag (37): flag V — the value at the given AUP; otherwise the AUP
        ''' of the given value. Answer: new AUP, new value (24).
        ''' </summary>
        Private Shared Function AdjustedAUPorValue(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 37)
            Dim qty As Double = Transactions.Num(m, 0, 2), value As Double = Transactions.Num(m, 12, 2), aup As Double = Transactions.Num(m, 24, 4)
            If Transactions.Txt(m, 36, 1) = "V" Then Return c.Done(Transactions.N4(aup) & Transactions.N2(qty * aup))
            If qty = 0 Then Return c.Refused("No quantity to compute the AUP of")
            Return c.Done(Transactions.N4(value / qty) & Transactions.N2(value))
        End Function

        ''' <summary>dist, wh, YYYY, stock, AUP N(7.4) (27): the StockSurchargeInfo (276) of the stock item at that AUP.</summary>
        Private Shared Function AdjustedCUPSurcharges(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 27)
            Dim skObj As Object = Transactions.FindStock(Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), Transactions.Txt(m, 9, 6))
            If skObj Is Nothing Then Return c.Refused("Stock item " & Transactions.Txt(m, 9, 6).Trim() & " not on file")
            Return c.Done(Transactions.SurchargeInfo(CType(skObj, STRSYS.STOCK), Transactions.Num(m, 15, 4)))
        End Function

#End Region

#Region "Add"

        ''' <summary>
        ''' ADJUSTMENTAddRequestParms (256): dist, wh, YYYY, stock, qty, value, date, 3 descriptions,
        ''' transfer wh, type, AUP, CUP, GL flag. The stock item's adjustments grow by the quantity,
        ''' its AUP becomes the one sent (or follows the value), its CUP the one sent. The answer is
        ''' the ADJUSTMENT record.
        ''' </summary>
        Private Shared Function AddAdjustment(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 256)
            Dim dist As String = Transactions.Txt(m, 0, 3), wh As String = Transactions.Txt(m, 3, 2), fy As String = Transactions.Txt(m, 5, 4), stock As String = Transactions.Txt(m, 9, 6)
            Dim skObj As Object = Transactions.FindStock(dist, wh, fy, stock)
            If skObj Is Nothing Then Return c.Refused("Stock item " & stock.Trim() & " not on file for FY " & fy)
            Dim qty As Double = Transactions.Num(m, 15, 2), value As Double = Transactions.Num(m, 27, 2)
            Dim d As Date = Transactions.DateOr(Transactions.Dt(m, 39))
            Dim descs As String() = {Transactions.Txt(m, 47, 60).TrimEnd(), Transactions.Txt(m, 107, 60).TrimEnd(), Transactions.Txt(m, 167, 60).TrimEnd()}
            Dim toWh As String = Transactions.Txt(m, 227, 2).Trim()
            Dim type As String = Transactions.Txt(m, 229, 2).Trim()
            If type.Length = 0 Then type = "AD"
            Dim aup As Double = Transactions.Num(m, 231, 4), cup As Double = Transactions.Num(m, 243, 4)
            Dim why As String = Transactions.OutsideWindow(dist, wh, fy, If(type = "TF", 3, 0), d)
            If why IsNot Nothing Then Return c.Refused(why)
            Dim sk As STRSYS.STOCK = CType(skObj, STRSYS.STOCK)
            If qty = 0 AndAlso value = 0 AndAlso aup = 0 AndAlso cup = 0 Then Return c.Refused("Nothing to adjust")
            If type = "TF" AndAlso qty < 0 AndAlso -qty > Transactions.OnHand(sk) + 0.000001 Then Return c.Refused(String.Format("Transfer quantity {0:0.00} is more than the {1:0.00} on hand", -qty, Transactions.OnHand(sk)))

            Dim toNew As Boolean = False
            If type = "TF" AndAlso toWh.Length > 0 AndAlso ServerText.ToInt(toWh) <> ServerText.ToInt(wh) Then
                Dim other As Object = Transactions.FindStock(dist, toWh, fy, stock)
                Dim o As STRSYS.STOCK
                If other Is Nothing Then
                    toNew = True
                    o = sk
                    o.WhNo = Transactions.K(toWh, 2) : o.SkWhNo = o.WhNo : o.Whouse = o.WhNo
                    o.InitInventory = 0 : o.InitValue = 0 : o.InitAup = sk.AvgUnitPrice
                    o.OnOrder = 0 : o.OnBorder = 0 : o.Orders = 0 : o.ReceiptsUoo = 0 : o.ReceiptsUoi = 0 : o.Issued = 0 : o.IssuedBissue = 0
                    o.EncIssues = 0 : o.EncBissues = 0 : o.Credits = 0 : o.Cancelled = 0 : o.Adjustments = 0
                    o.OprIdAdd = Transactions.User() : o.DateAdded = Date.Today
                    Tables.Open("STOCK").Add(o)
                Else
                    o = CType(other, STRSYS.STOCK)
                End If
                Dim oQoh As Double = Transactions.OnHand(o), oValue As Double = Transactions.ValueOnHand(o)
                o.Adjustments -= qty
                If oQoh - qty > 0 Then o.AvgUnitPrice = Math.Round((oValue - value) / (oQoh - qty), 4)
                Transactions.SaveStock(o)
                WriteAdjustment(dist, Transactions.K(toWh, 2), fy, stock, d, type, wh, If(toNew, "Y", "N"), -qty, -value, descs)
            End If

            Dim qoh As Double = Transactions.OnHand(sk), val As Double = Transactions.ValueOnHand(sk)
            sk.Adjustments += qty
            If aup > 0 Then
                sk.AvgUnitPrice = aup
            ElseIf qoh + qty > 0 Then
                sk.AvgUnitPrice = Math.Round((val + value) / (qoh + qty), 4)
            End If
            If cup > 0 Then
                sk.ChgUnitPrice = cup
            ElseIf If(sk.CalcCup, "").Trim() <> "N" Then
                sk.ChgUnitPrice = Transactions.CupOf(sk, sk.AvgUnitPrice)
            End If
            Transactions.SaveStock(sk)
            Dim adj As STRSYS.ADJUSTMENT = WriteAdjustment(dist, wh, fy, stock, d, type, If(type = "TF", toWh, ""), If(toNew, "Y", "N"), qty, value, descs)
            If Transactions.Txt(m, 255, 1) = "Y" AndAlso value <> 0 Then Transactions.Journal("ADJUSTMENT", dist, wh, fy, Transactions.K(stock, 6), "AdjObject", value)
            Return New List(Of ServerReply) From {c.Reply("03", c.Text(adj), 1, c.Size(Adjustments))}
        End Function

        Private Shared Function WriteAdjustment(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal stock As String, ByVal d As Date, ByVal source As String,
                                                ByVal offsetWh As String, ByVal toNew As String, ByVal qty As Double, ByVal value As Double, ByVal descs As String()) As STRSYS.ADJUSTMENT
            Dim a As New STRSYS.ADJUSTMENT(Rec.FileDataType)
            a.DiNo = Transactions.K(dist, 3) : a.WhNo = Transactions.K(wh, 2) : a.YrNo = Transactions.Yr2(fy) : a.SkNo = Transactions.K(stock, 6)
            a.SkDiNo = a.DiNo : a.SkWhNo = a.WhNo : a.SkYrNo = a.YrNo
            a.DateStamp = d : a.Source = source : a.OffsetWh = If(offsetWh.Trim().Length > 0, Transactions.K(offsetWh, 2), "") : a.TfrToNew = toNew
            a.AdjQty = qty : a.AdjValue = Math.Round(value, 2)
            If a.AdjDescription Is Nothing OrElse a.AdjDescription.Length < 3 Then ReDim a.AdjDescription(2)
            For i As Integer = 0 To 2
                a.AdjDescription(i) = descs(i)
            Next
            a.OprIdAdd = Transactions.User() : a.DateAdded = Date.Today : a.TimeStamp = Transactions.NowTime()
            Dim t As RecordTable = Adjustments
            While Not t.Add(a)
                a.TimeStamp += 1
            End While
            Return a
        End Function

#End Region

#Region "Search and description"

        ''' <summary>
        ''' AdjustmentSearchParms (171): dist, wh, FY, 10 stock numbers, date from/to, description, audit
        ''' id, audit date from/to, transfer wh, transfer flag, type, blank-description flag. Packets:
        ''' 01, 02 the records (ADJUSTMENT + 40-character stock description each), 03.
        ''' </summary>
        Private Shared Function Search(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 171)
            Dim dist As String = Transactions.Txt(m, 0, 3), wh As String = Transactions.Txt(m, 3, 2).Trim(), fy As String = Transactions.Txt(m, 5, 4).Trim()
            Dim stocks As New List(Of String)
            For i As Integer = 0 To 9
                Dim s As String = Transactions.Txt(m, 9 + i * 6, 6).Trim()
                If s.Length > 0 AndAlso ServerText.ToInt(s) <> 0 Then stocks.Add(Transactions.K(s, 6))
            Next
            Dim fromD As Date = Transactions.Dt(m, 69), toD As Date = Transactions.Dt(m, 77)
            Dim desc As String = Transactions.Txt(m, 85, 60).Trim().ToUpperInvariant()
            Dim audit As String = Transactions.Txt(m, 145, 4).Trim().ToUpperInvariant()
            Dim aFrom As Date = Transactions.Dt(m, 149), aTo As Date = Transactions.Dt(m, 157)
            Dim trWh As String = Transactions.Txt(m, 165, 2).Trim()
            Dim trFlag As String = Transactions.Txt(m, 167, 1).Trim()
            Dim type As String = Transactions.Txt(m, 168, 2).Trim()
            Dim blankDesc As Boolean = Transactions.Txt(m, 170, 1) = "Y"
            Dim t As RecordTable = Adjustments
            Dim texts As New List(Of String)
            For Each o As Object In t.Where(Function(x) t.Matches(x, New String() {dist, wh, If(ServerText.ToInt(fy) = 0, "", fy), "", "", ""}))
                Dim a As STRSYS.ADJUSTMENT = CType(o, STRSYS.ADJUSTMENT)
                If stocks.Count > 0 AndAlso Not stocks.Contains(Transactions.K(a.SkNo, 6)) Then Continue For
                If fromD.Year > 1900 AndAlso a.DateStamp < fromD Then Continue For
                If toD.Year > 1900 AndAlso a.DateStamp > toD Then Continue For
                If aFrom.Year > 1900 AndAlso a.DateAdded < aFrom Then Continue For
                If aTo.Year > 1900 AndAlso a.DateAdded > aTo Then Continue For
                If audit.Length > 0 AndAlso Not If(a.OprIdAdd, "").Trim().ToUpperInvariant().StartsWith(audit) Then Continue For
                Dim all As String = String.Join(" ", If(a.AdjDescription, New String() {})).Trim()
                If blankDesc AndAlso all.Length > 0 Then Continue For
                If desc.Length > 0 AndAlso Not all.ToUpperInvariant().Contains(desc) Then Continue For
                If type.Length > 0 AndAlso type <> "*" AndAlso If(a.Source, "").Trim() <> type Then Continue For
                If trWh.Length > 0 Then
                    ' F: came from the transfer warehouse (quantity in), T: went to it (quantity out), B: either.
                    If ServerText.ToInt(a.OffsetWh) <> ServerText.ToInt(trWh) Then Continue For
                    If trFlag = "F" AndAlso a.AdjQty < 0 Then Continue For
                    If trFlag = "T" AndAlso a.AdjQty > 0 Then Continue For
                End If
                Dim skObj As Object = Transactions.FindStock(a.DiNo, a.WhNo, a.YrNo, a.SkNo)
                texts.Add(c.Text(a) & ServerText.L(If(skObj Is Nothing, "", CType(skObj, STRSYS.STOCK).Desc), 40))
            Next
            If texts.Count = 0 Then Return c.Refused("No adjustments found")
            Dim r As New List(Of ServerReply) From {c.Reply("01", "")}
            r.Add(c.Reply("02", String.Concat(texts), texts.Count, c.Size(t) + 40))
            r.Add(c.Reply("03", ""))
            Return r
        End Function

        ''' <summary>
        ''' ADJUSTMENTChangeDescriptionRequestParms (432): the adjustment of that stock item, date and
        ''' audit time gets the three new descriptions.
        ''' </summary>
        Private Shared Function ChangeDescription(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = ServerText.L(c.Message, 432)
            Dim t As RecordTable = Adjustments
            Dim d As Date = Transactions.Dt(m, 39)
            Dim time As Integer = ServerText.ToInt(Transactions.Txt(m, 59, 8))
            Dim qty As Double = Transactions.Num(m, 15, 2)
            Dim hits As List(Of Object) = t.Where(Function(x) t.Matches(x, New String() {Transactions.Txt(m, 0, 3), Transactions.Txt(m, 3, 2), Transactions.Txt(m, 5, 4), Transactions.Txt(m, 9, 6), ServerText.D8(d), ""}))
            Dim o As Object = hits.FirstOrDefault(Function(x) CType(x, STRSYS.ADJUSTMENT).TimeStamp = time)
            If o Is Nothing Then o = hits.FirstOrDefault(Function(x) Math.Abs(CType(x, STRSYS.ADJUSTMENT).AdjQty - qty) < 0.005)
            If o Is Nothing Then Return c.Refused("Adjustment not on file")
            Dim a As STRSYS.ADJUSTMENT = CType(o, STRSYS.ADJUSTMENT)
            If a.AdjDescription Is Nothing OrElse a.AdjDescription.Length < 3 Then ReDim Preserve a.AdjDescription(2)
            For i As Integer = 0 To 2
                a.AdjDescription(i) = Transactions.Txt(m, 252 + i * 60, 60).TrimEnd()
            Next
            t.Change(a)
            Return c.Done()
        End Function

#End Region

    End Class

End Namespace

' Stand-in for the stores server's transaction modules: hands the requests of FASTISS, FASTORD, FASTRCT, FASTCR,
' FASTPL, FASTADJ and the finance server's GLD (PORCV, WARR) to their modules, keeps the definitions
' of their tables and the helpers they share (payload fields, stock on hand, audit stamps).
Imports TELTANORSystem.Databases

Namespace StandIns.Server

    ''' <summary>The dispatcher and the helpers of the transaction modules.</summary>
    Public NotInheritable Class Transactions

        Private Sub New()
        End Sub

        Shared Sub New()
            Tables.AddDef(New TableDef("STRSYS", "ISSUE", "No", "Desc", New KeyPart("DiNo", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y"), New KeyPart("No", 6, "N")))
            Tables.AddDef(New TableDef("STRSYS", "ISSUE_ITEM", "LineNo", "", New KeyPart("DiNo", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y"), New KeyPart("IsNo", 6, "N"), New KeyPart("LineNo", 4, "N")))
            Tables.AddDef(New TableDef("STRSYS", "BACK_ISSUE", "IsNo", "Desc", New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y"), New KeyPart("IsNo", 6, "N"), New KeyPart("LineNo", 4, "N")))
            Tables.AddDef(New TableDef("STRSYS", "CREDIT", "IsNo", "", New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y"), New KeyPart("IsNo", 6, "N"), New KeyPart("LineNo", 4, "N"), New KeyPart("DateStamp", 8, "T")))
            Tables.AddDef(New TableDef("STRSYS", "PL_ITEM", "No", "", New KeyPart("DiNo", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y"), New KeyPart("No", 6, "N"), New KeyPart("IsNo", 6, "N"), New KeyPart("LineNo", 4, "N")))
            Tables.AddDef(New TableDef("STRSYS", "STORES_ORDER", "No", "Desc", New KeyPart("DiNo", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y"), New KeyPart("No", 6, "N")))
            Tables.AddDef(New TableDef("STRSYS", "STORES_ORDR_ITEM", "LineNo", "", New KeyPart("DiNo", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y"), New KeyPart("SoNo", 6, "N"), New KeyPart("LineNo", 4, "N")))
            Tables.AddDef(New TableDef("STRSYS", "STORES_RECEIPT", "SoNo", "", New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y"), New KeyPart("SoNo", 6, "N"), New KeyPart("LineNo", 4, "N"), New KeyPart("DateStamp", 8, "T"), New KeyPart("TimeStamp", 8, "N")))
            Tables.AddDef(New TableDef("STRSYS", "ADJUSTMENT", "SkNo", "", New KeyPart("DiNo", 3, "N"), New KeyPart("WhNo", 2, "N"), New KeyPart("YrNo", 4, "Y"), New KeyPart("SkNo", 6, "N"), New KeyPart("DateStamp", 8, "T"), New KeyPart("TimeStamp", 8, "N")))
        End Sub

        ''' <summary>Makes sure the transaction tables are defined (the shared constructor does it).</summary>
        Public Shared Sub EnsureTables()
        End Sub

        ''' <summary>Hands the whole request to its transaction module.</summary>
        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            EnsureTables()
            Select Case c.ModuleName
                Case "FASTISS" : Return FastIss.Handle(c)
                Case "FASTORD" : Return FastOrd.Handle(c)
                Case "FASTRCT" : Return FastRct.Handle(c)
                Case "FASTCR" : Return FastCr.Handle(c)
                Case "FASTPL" : Return FastPl.Handle(c)
                Case "FASTADJ" : Return FastAdj.Handle(c)
                Case "PORCV", "WARR" : Return Gld.Handle(c)
            End Select
            Return c.Refused(String.Format("Request {0} {1}/{2} not known to the server", c.ModuleName, c.Cmd, c.Opt))
        End Function

#Region "Payload fields"

        ''' <summary>The text of width len at start (0-based), blank-padded.</summary>
        Public Shared Function Txt(ByVal m As String, ByVal start As Integer, ByVal len As Integer) As String
            Return ServerText.Cut(m, start, len)
        End Function

        ''' <summary>The signed implied-decimal number of width len (12 unless told) at start.</summary>
        Public Shared Function Num(ByVal m As String, ByVal start As Integer, ByVal dec As Integer, Optional ByVal len As Integer = 12) As Double
            Return ServerText.ToNum(ServerText.Cut(m, start, len), dec)
        End Function

        ''' <summary>A CCYYMMDD date at start; Date.MinValue when blank.</summary>
        Public Shared Function Dt(ByVal m As String, ByVal start As Integer) As Date
            Return ServerText.ToDate(ServerText.Cut(m, start, 8))
        End Function

        ''' <summary>The two-digit year the records keep for a 2- or 4-digit FY.</summary>
        Public Shared Function Yr2(ByVal fy As String) As String
            Dim y As String = ServerText.Year4(If(fy, "").Trim())
            If y.Length >= 2 Then Return y.Substring(y.Length - 2)
            Return ServerText.R0(y, 2)
        End Function

        ''' <summary>A number text of the record keys: zero-filled to width.</summary>
        Public Shared Function K(ByVal v As String, ByVal width As Integer) As String
            Return ServerText.R0(If(v, "").Trim(), width)
        End Function

        ''' <summary>N(9.2) or N(7.4) as the 12-character reply numbers.</summary>
        Public Shared Function N2(ByVal v As Double) As String
            Return ServerText.N12(Math.Round(v, 2), 2)
        End Function

        Public Shared Function N4(ByVal v As Double) As String
            Return ServerText.N12(Math.Round(v, 4), 4)
        End Function

        ''' <summary>The audit time of now, HHMMSSFF as the records keep it.</summary>
        Public Shared Function NowTime() As Integer
            Return CInt(Date.Now.ToString("HHmmssff"))
        End Function

        ''' <summary>The transaction date sent, or today when blank.</summary>
        Public Shared Function DateOr(ByVal d As Date) As Date
            If d = Date.MinValue Then Return Date.Today
            Return d
        End Function

        ''' <summary>The operator id as kept in the audit fields (8 characters).</summary>
        Public Shared Function User() As String
            Return ServerText.L(ServerCall.AuditUser(), 8).TrimEnd()
        End Function

#End Region

#Region "Stock"

        ''' <summary>The stock record (dist, wh, FY, stock) or Nothing.</summary>
        Public Shared Function FindStock(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal stock As String) As Object
            Return FastStk.FindStock(dist, wh, fy, stock)
        End Function

        ''' <summary>Writes the stock record back (stamped as changed).</summary>
        Public Shared Sub SaveStock(ByVal sk As STRSYS.STOCK)
            sk.DateChged = Date.Today
            sk.OprIdChg = User()
            sk.TimeStamp = NowTime()
            Tables.Open("STOCK").Change(sk)
        End Sub

        ''' <summary>Stock on hand (on the shelf) of a stock record.</summary>
        Public Shared Function OnHand(ByVal sk As STRSYS.STOCK) As Double
            Return FastCm.OnHand(sk)
        End Function

        ''' <summary>The value on hand at the AUP.</summary>
        Public Shared Function ValueOnHand(ByVal sk As STRSYS.STOCK) As Double
            Return Math.Round(OnHand(sk) * sk.AvgUnitPrice, 2)
        End Function

        ''' <summary>The issue units of one order unit: the UOO ratio over the UOI ratio (a case of RatioUoo 12 holds 12 boxes of RatioUoi 1, as the stock records keep ReceiptsUoo and ReceiptsUoi); 1 when not set.</summary>
        Public Shared Function IssueUnits(ByVal uoo As Double, ByVal uoi As Double) As Double
            If uoo <= 0 OrElse uoi <= 0 Then Return 1
            Return uoo / uoi
        End Function

        ''' <summary>The warehouse parameters (dist, wh, FY) or Nothing.</summary>
        Public Shared Function WhParms(ByVal dist As String, ByVal wh As String, ByVal fy As String) As Object
            Return Tables.Open("STORES_SYSTEM").FindParts(New String() {dist, wh, fy})
        End Function

        ''' <summary>
        ''' The CUP of a stock item at the AUP: the AUP plus the warehouse, stock-class and stock-item
        ''' surcharges the item does not override (AddWhSurcharge/AddScSurcharge "N" opts out) and its own AddSkSurcharge, as the stock screen has them.
        ''' </summary>
        Public Shared Function Surcharges(ByVal sk As STRSYS.STOCK, ByVal aup As Double, ByRef whAmt As Double, ByRef scAmt As Double, ByRef skAmt As Double,
                                          ByRef whPct As Double, ByRef scPct As Double, ByRef skPct As Double,
                                          ByRef whAcct As String, ByRef scAcct As String, ByRef skAcct As String) As Double
            Dim parms As Object = WhParms(sk.DiNo, sk.WhNo, sk.YrNo)
            Dim sc As Object = Tables.Open("STOCK_CLASS").FindParts(New String() {sk.DiNo, sk.WhNo, sk.ScNo})
            whPct = 0 : scPct = 0 : skPct = 0 : whAcct = "" : scAcct = "" : skAcct = ""
            If parms IsNot Nothing AndAlso If(sk.AddWhSurcharge, "").Trim() <> "N" AndAlso Rec.Str(parms, "AddSurcharge") = "Y" Then
                whPct = Rec.Dbl(parms, "SurchgPer") : whAcct = Rec.Str(parms, "WhScAcctclass")
            End If
            If sc IsNot Nothing AndAlso If(sk.AddScSurcharge, "").Trim() <> "N" AndAlso Rec.Str(sc, "AddSurcharge") = "Y" Then
                scPct = Rec.Dbl(sc, "SurchgPer") : scAcct = Rec.Str(sc, "ScAcctclass")
                If scAcct.Length = 0 AndAlso parms IsNot Nothing Then scAcct = Rec.Str(parms, "ScScAcctclass")
            End If
            If If(sk.AddSkSurcharge, "").Trim() = "Y" Then
                skPct = sk.SurchgPer
                If parms IsNot Nothing Then skAcct = Rec.Str(parms, "SkScAcctclass")
            End If
            whAmt = Math.Round(aup * whPct / 100, 4)
            scAmt = Math.Round(aup * scPct / 100, 4)
            skAmt = Math.Round(aup * skPct / 100, 4)
            Return aup + whAmt + scAmt + skAmt
        End Function

        ''' <summary>The CUP of a stock item at the AUP (see Surcharges).</summary>
        Public Shared Function CupOf(ByVal sk As STRSYS.STOCK, ByVal aup As Double) As Double
            Dim a, b, d, e, f, g As Double
            Dim x, y, z As String
            Return Surcharges(sk, aup, a, b, d, e, f, g, x, y, z)
        End Function

        ''' <summary>The 276-character StockSurchargeInfo of a stock item at the AUP.</summary>
        Public Shared Function SurchargeInfo(ByVal sk As STRSYS.STOCK, ByVal aup As Double) As String
            Dim whAmt, scAmt, skAmt, whPct, scPct, skPct As Double
            Dim whAcct As String = "", scAcct As String = "", skAcct As String = ""
            Dim cup As Double = Surcharges(sk, aup, whAmt, scAmt, skAmt, whPct, scPct, skPct, whAcct, scAcct, skAcct)
            Dim sb As New Text.StringBuilder
            sb.Append(N4(cup)).Append(N4(whAmt + scAmt + skAmt)).Append(N4(whAmt)).Append(N4(scAmt)).Append(N4(skAmt))
            sb.Append(ServerText.Num(whPct, 3, 4)).Append(ServerText.Num(scPct, 3, 4)).Append(ServerText.Num(skPct, 3, 4))
            sb.Append(ServerText.L(whAcct, 50)).Append(ServerText.L(scAcct, 50)).Append(ServerText.L(skAcct, 50))
            sb.Append(If(whAcct.Length > 0, "WH", "  ")).Append(If(scAcct.Length > 0, "SC", "  ")).Append(If(skAcct.Length > 0, "SK", "  "))
            sb.Append(N2(sk.InitInventory)).Append(N4(sk.InitAup)).Append(N2(sk.InitValue))
            Return sb.ToString()
        End Function

#End Region

#Region "GL journal"

        ''' <summary>
        ''' Writes a posting to the general ledger of the finance side into the data folder's
        ''' GLJOURNAL.txt: time|kind|dist|wh|FY|reference|asset account|object|amount|operator.
        ''' </summary>
        Public Shared Sub Journal(ByVal kind As String, ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal reference As String, ByVal objectField As String, ByVal amount As Double)
            Dim parms As Object = WhParms(dist, wh, fy)
            Dim asset As String = If(parms Is Nothing, "", Rec.Str(parms, "AssetAcct"))
            Dim obj As String = If(parms Is Nothing, "", Rec.Str(parms, objectField))
            IO.File.AppendAllText(StoresServer.DataFile("GLJOURNAL.txt"), String.Join("|", New String() {
                Date.Now.ToString("yyyy-MM-dd HH:mm:ss"), kind, K(dist, 3), K(wh, 2), ServerText.Year4(Yr2(fy)), reference, asset, obj,
                amount.ToString("0.00", Globalization.CultureInfo.InvariantCulture), User()}) & Environment.NewLine)
        End Sub

#End Region

#Region "Transaction windows"

        ''' <summary>
        ''' Nothing when the date falls in the FY's window for the kind of transaction (FY_CONTROL
        ''' TrStartDate/TrEndDate(idx); an unset window allows all), else the reason.
        ''' </summary>
        Public Shared Function OutsideWindow(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal idx As Integer, ByVal d As Date) As String
            Dim fc As Object = Tables.Open("FY_CONTROL").FindParts(New String() {dist, wh, fy})
            If fc Is Nothing Then Return "Fiscal year " & ServerText.Year4(fy) & " is not on file for warehouse " & wh
            If Not Rec.Str(fc, "Status").Contains("O") Then Return "Fiscal year " & ServerText.Year4(fy) & " is closed"
            Dim fromD As Object = Rec.GetItem(fc, "TrStartDate", idx), toD As Object = Rec.GetItem(fc, "TrEndDate", idx)
            If TypeOf fromD Is Date AndAlso CDate(fromD) > Date.MinValue AndAlso d < CDate(fromD) Then Return "Date " & d.ToString("MM/dd/yyyy") & " is before the transaction window of the fiscal year"
            If TypeOf toD Is Date AndAlso CDate(toD) > Date.MinValue AndAlso d > CDate(toD) Then Return "Date " & d.ToString("MM/dd/yyyy") & " is after the transaction window of the fiscal year"
            Return Nothing
        End Function

#End Region

    End Class

End Namespace

' Stand-in for the stores server's FASTCM module: district, the generic masterfile requests of
' MasterfileBroker (get, search, add, change, delete), odometers, program options, open fiscal
' years, year-end record counts and the FY1200 year-end copy.
Namespace StandIns.Server

    ''' <summary>FASTCM: common masterfile requests.</summary>
    Public NotInheritable Class FastCm

        Private Sub New()
        End Sub

        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            Select Case c.Code.Name
                Case "GetGLDSYSDistrict" : Return GetDistrict(c)
                Case "GetMasterfileRecord" : Return GetMasterfileRecord(c)
                Case "SearchMasterfileRecord" : Return SearchMasterfileRecord(c)
                Case "AddMasterfileRecord" : Return AddChangeDelete(c, "A")
                Case "ChangeMasterfileRecord" : Return AddChangeDelete(c, "C")
                Case "DeleteMasterfileRecord" : Return AddChangeDelete(c, "D")
                Case "GetAllOdometers" : Return GetAllOdometers(c)
                Case "AddChangeOdometerRecord" : Return PutRecord(c, "ODOMETER")
                Case "GetAllProgOptions" : Return GetAllProgOptions(c)
                Case "AddChangeProgOptionRecord" : Return PutRecord(c, "PROGRAM_OPTION")
                Case "GetOpenFYInfo" : Return GetOpenFYInfo(c)
                Case "GetYearEndRecCountInfo" : Return GetYearEndRecCountInfo(c)
            End Select
            Return c.Refused("Not served: " & c.Code.Name)
        End Function

#Region "District"

        ''' <summary>The GLDSYS.DISTRICT record of dist (3) (the FY that follows is not part of its key).</summary>
        Private Shared Function GetDistrict(ByVal c As ServerCall) As List(Of ServerReply)
            Dim t As RecordTable = Tables.Open("DISTRICT")
            Dim o As Object = t.Find(ServerText.Cut(c.Message, 0, 3))
            If o Is Nothing Then Return c.Refused("District " & ServerText.Cut(c.Message, 0, 3) & " not on file")
            Return c.DoneRecords(New String() {c.Text(o)}, c.Size(t), "")
        End Function

#End Region

#Region "Generic masterfile requests"

        Private Shared Function TableOf(ByVal c As ServerCall) As RecordTable
            If Tables.Def(c.RecordName) Is Nothing Then Throw New InvalidOperationException("The server keeps no table " & c.RecordName)
            Return Tables.Open(c.RecordName)
        End Function

        ''' <summary>One record by its key (the table is named by the header's RecordName).</summary>
        Private Shared Function GetMasterfileRecord(ByVal c As ServerCall) As List(Of ServerReply)
            Dim t As RecordTable = TableOf(c)
            Dim o As Object = t.Find(c.Message)
            If o Is Nothing Then Return c.Refused("Record not on file")
            Return c.DoneRecords(New String() {c.Text(o)}, c.Size(t), "")
        End Function

        ''' <summary>
        ''' The records matching GenericMasterfileSearchParms (69: dist 3, wh 2, FY 4, from 8, to 8,
        ''' name/description 30, audit id 8, stock 6; blank = any), in key order.
        ''' </summary>
        Private Shared Function SearchMasterfileRecord(ByVal c As ServerCall) As List(Of ServerReply)
            Dim t As RecordTable = TableOf(c)
            Dim m As String = c.Message
            Dim dist As String = ServerText.Cut(m, 0, 3)
            Dim wh As String = ServerText.Cut(m, 3, 2)
            Dim fy As String = ServerText.Cut(m, 5, 4)
            Dim fromVal As String = ServerText.Cut(m, 9, 8)
            Dim toVal As String = ServerText.Cut(m, 17, 8)
            Dim name As String = ServerText.Cut(m, 25, 30).Trim().ToUpperInvariant()
            Dim audit As String = ServerText.Cut(m, 55, 8).Trim().ToUpperInvariant()
            Dim stock As String = ServerText.Cut(m, 63, 6)
            Dim rangeField As String = t.Def.RangeField
            Dim hits As List(Of Object) = t.Where(Function(o)
                                                     If Not FieldIs(o, "DiNo|Dist|DistNo", dist, "N", 3) Then Return False
                                                     ' Where the range is a warehouse range (FY control, warehouse parameters),
                                                     ' the warehouse sent is the user's logon warehouse, not a filter.
                                                     If rangeField <> "WhNo" AndAlso Not FieldIs(o, "WhNo", wh, "N", 2) Then Return False
                                                     If Not FieldIs(o, "YrNo", fy, "Y", 4) Then Return False
                                                     If Not FieldIs(o, "SkStock|SkNo", stock, "N", 6) Then Return False
                                                     If rangeField = "YrNo" Then
                                                         If Not InRange(Year2(Rec.Str(o, rangeField)), Year2(fromVal), Year2(toVal)) Then Return False
                                                     ElseIf Not InRange(Rec.Str(o, rangeField), fromVal, toVal) Then
                                                         Return False
                                                     End If
                                                     If name.Length > 0 AndAlso Not t.Def.NameFields.Split("|"c).Any(Function(f) Rec.Str(o, f).ToUpperInvariant().Contains(name)) Then Return False
                                                     If audit.Length > 0 AndAlso Rec.Str(o, "OprIdAdd").ToUpperInvariant() <> audit AndAlso Rec.Str(o, "OprIdChg").ToUpperInvariant() <> audit Then Return False
                                                     Return True
                                                 End Function)
            Return c.DoneRecords(hits.Select(Function(o) c.Text(o)).ToList(), c.Size(t), "No records found")
        End Function

        ''' <summary>The last two digits of a year (blank stays blank), as fiscal years compare.</summary>
        Private Shared Function Year2(ByVal y As String) As String
            y = y.Trim()
            If y.Length = 0 Then Return ""
            Return ServerText.R0(y, 2)
        End Function

        ''' <summary>True when the value is blank, the record lacks the field, or the field equals it.</summary>
        Public Shared Function FieldIs(ByVal o As Object, ByVal field As String, ByVal value As String, ByVal kind As String, ByVal width As Integer) As Boolean
            If value Is Nothing OrElse value.Trim().Length = 0 Then Return True
            If Not Rec.Has(o, field) Then Return True
            Dim kp As New KeyPart(field, width, kind)
            Return kp.Normalize(Rec.GetVal(o, field)) = kp.Normalize(value)
        End Function

        ''' <summary>True when v lies within from..to (blank bound = open); numbers compare as numbers.</summary>
        Public Shared Function InRange(ByVal v As String, ByVal fromVal As String, ByVal toVal As String) As Boolean
            If fromVal.Trim().Length > 0 AndAlso Compare(v, fromVal) < 0 Then Return False
            If toVal.Trim().Length > 0 AndAlso Compare(v, toVal) > 0 Then Return False
            Return True
        End Function

        Private Shared Function Compare(ByVal a As String, ByVal b As String) As Integer
            Dim x, y As Decimal
            If Decimal.TryParse(a.Trim(), x) AndAlso Decimal.TryParse(b.Trim(), y) Then Return x.CompareTo(y)
            Return String.Compare(a.Trim().TrimStart("0"c), b.Trim().TrimStart("0"c), StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>Adds (refused when the key is on file), changes or deletes (refused when it is not) the record sent.</summary>
        Private Shared Function AddChangeDelete(ByVal c As ServerCall, ByVal op As String) As List(Of ServerReply)
            Dim t As RecordTable = TableOf(c)
            Dim o As Object = c.Parse(t, c.Message)
            Select Case op
                Case "A"
                    ServerCall.Stamp(o, True)
                    If Not t.Add(o) Then Return c.Refused("Record already on file")
                Case "C"
                    Dim old As Object = t.Records.FirstOrDefault(Function(x) t.KeyOf(x) = t.KeyOf(o))
                    If old Is Nothing Then Return c.Refused("Record not on file")
                    For Each f As String In New String() {"DateAdded", "OprIdAdd"}
                        If Rec.Has(old, f) Then Rec.SetVal(o, f, Rec.GetVal(old, f))
                    Next
                    ServerCall.Stamp(o, False)
                    t.Change(o)
                Case "D"
                    If Not t.Delete(o) Then Return c.Refused("Record not on file")
                    Return c.Done("")
            End Select
            Return New List(Of ServerReply) From {c.Reply("03", c.Text(o), 1, c.Size(t))}
        End Function

        ''' <summary>Adds or changes the one record sent (odometers, program options).</summary>
        Private Shared Function PutRecord(ByVal c As ServerCall, ByVal recName As String) As List(Of ServerReply)
            Dim t As RecordTable = Tables.Open(recName)
            Dim o As Object = c.Parse(t, c.Message)
            t.Put(o)
            Return c.Done("")
        End Function

#End Region

#Region "Odometers and program options"

        Public Shared ReadOnly OdometerKinds As String() = {"IS", "PL", "SO"}
        Public Shared ReadOnly ProgOptionNames As String() = {"ISFICT", "ISUPDT", "PLUPDT", "SOUPDT"}

        ''' <summary>The next numbers of issues, pick lists and orders (6 digits each) of dist (3) and FY (4).</summary>
        Private Shared Function GetAllOdometers(ByVal c As ServerCall) As List(Of ServerReply)
            Dim t As RecordTable = Tables.Open("ODOMETER")
            Dim sb As New Text.StringBuilder
            Dim found As Integer = 0
            For Each kind As String In OdometerKinds
                Dim o As Object = t.FindParts(New String() {ServerText.Cut(c.Message, 0, 3), ServerText.Cut(c.Message, 3, 4), kind})
                If o IsNot Nothing Then found += 1
                sb.Append(ServerText.R0(If(o Is Nothing, "0", Rec.Str(o, "NextNo")), 6))
            Next
            If found = 0 Then Return c.Refused("No odometers on file")
            Return c.Done(sb.ToString())
        End Function

        ''' <summary>
        ''' Takes the next number of an odometer (IS, PL, SO) of dist and FY and counts it up;
        ''' an odometer not on file starts at 1.
        ''' </summary>
        Public Shared Function TakeNextNumber(ByVal dist As String, ByVal fy As String, ByVal kind As String) As Integer
            Dim t As RecordTable = Tables.Open("ODOMETER")
            Dim o As Object = t.FindParts(New String() {dist, fy, kind})
            If o Is Nothing Then
                o = Rec.NewRecord(t.RecordType)
                Rec.SetVal(o, "DiNo", ServerText.R0(dist, 3))
                Rec.SetVal(o, "YrNo", ServerText.Year4(fy).Substring(Math.Max(0, ServerText.Year4(fy).Length - 2)))
                Rec.SetVal(o, "Kind", kind)
                Rec.SetVal(o, "NextNo", "1")
                t.Add(o)
            End If
            Dim n As Integer = Math.Max(1, ServerText.ToInt(Rec.Str(o, "NextNo")))
            Rec.SetVal(o, "NextNo", ServerText.R0(n + 1, 6))
            t.Change(o)
            Return n
        End Function

        ''' <summary>The Parms (50 each) of ISFICT, ISUPDT, PLUPDT, SOUPDT of dist (3).</summary>
        Private Shared Function GetAllProgOptions(ByVal c As ServerCall) As List(Of ServerReply)
            Dim t As RecordTable = Tables.Open("PROGRAM_OPTION")
            Dim sb As New Text.StringBuilder
            Dim found As Integer = 0
            For Each pg As String In ProgOptionNames
                Dim o As Object = t.FindParts(New String() {ServerText.Cut(c.Message, 0, 3), pg})
                If o IsNot Nothing Then found += 1
                sb.Append(ServerText.L(If(o Is Nothing, "", Rec.GetVal(o, "Parms")), 50))
            Next
            If found = 0 Then Return c.Refused("No program options on file")
            Return c.Done(sb.ToString())
        End Function

#End Region

#Region "Fiscal years and year end"

        ''' <summary>The FY_CONTROL records of a warehouse (dist 3, wh 2) whose status is open ("O").</summary>
        Public Shared Function OpenYears(ByVal dist As String, ByVal wh As String) As List(Of String)
            Dim t As RecordTable = Tables.Open("FY_CONTROL")
            Return t.Where(Function(o) t.Matches(o, New String() {dist, wh, ""}) AndAlso Rec.Str(o, "Status").Contains("O")).Select(Function(o) ServerText.Year4(Rec.Str(o, "YrNo"))).ToList()
        End Function

        ''' <summary>Count of open FYs (2), the first two open FYs (4 each).</summary>
        Private Shared Function GetOpenFYInfo(ByVal c As ServerCall) As List(Of ServerReply)
            Dim years As List(Of String) = OpenYears(ServerText.Cut(c.Message, 0, 3), ServerText.Cut(c.Message, 3, 2))
            If years.Count = 0 Then Return c.Refused("No open fiscal year for this warehouse")
            Return c.Done(ServerText.R0(years.Count, 2) & ServerText.L(If(years.Count > 0, years(0), ""), 4) & ServerText.L(If(years.Count > 1, years(1), ""), 4))
        End Function

        ''' <summary>On hand at the end of the FY: initial inventory + receipts (UOI) + adjustments + credits - issues.</summary>
        Public Shared Function OnHand(ByVal stock As Object) As Double
            Return Rec.Dbl(stock, "InitInventory") + Rec.Dbl(stock, "ReceiptsUoi") + Rec.Dbl(stock, "Adjustments") + Rec.Dbl(stock, "Credits") - Rec.Dbl(stock, "Issued")
        End Function

        ''' <summary>The 10 counts (10 digits each) of a warehouse's year: WH parms, WH-site, stock-site, stock, stock with positive/negative/zero quantity at the beginning and at the end.</summary>
        Private Shared Function YearCounts(ByVal dist As String, ByVal wh As String, ByVal fy As String) As String
            Dim parts As String() = {dist, wh, fy}
            Dim counts As New List(Of Integer)
            For Each name As String In New String() {"STORES_SYSTEM", "WHOUSE_SITE", "STOCK_SITE"}
                Dim t As RecordTable = Tables.Open(name)
                counts.Add(t.Records.Where(Function(o) t.Matches(o, parts)).Count())
            Next
            Dim sk As RecordTable = Tables.Open("STOCK")
            Dim stock As List(Of Object) = sk.Records.Where(Function(o) sk.Matches(o, parts)).ToList()
            counts.Add(stock.Count)
            counts.Add(stock.Where(Function(o) Rec.Dbl(o, "InitInventory") > 0).Count())
            counts.Add(stock.Where(Function(o) OnHand(o) > 0).Count())
            counts.Add(stock.Where(Function(o) Rec.Dbl(o, "InitInventory") < 0).Count())
            counts.Add(stock.Where(Function(o) OnHand(o) < 0).Count())
            counts.Add(stock.Where(Function(o) Rec.Dbl(o, "InitInventory") = 0).Count())
            counts.Add(stock.Where(Function(o) OnHand(o) = 0).Count())
            Return String.Concat(counts.Select(Function(n) ServerText.R0(n, 10)))
        End Function

        ''' <summary>
        ''' dist, wh, from FY, to FY, the counts of both years, and three warnings: "01" when the
        ''' from-year has no warehouse parameters, "02" when the to-year already has stock, "03" when
        ''' the from-year has stock below zero; "00" otherwise.
        ''' </summary>
        Private Shared Function GetYearEndRecCountInfo(ByVal c As ServerCall) As List(Of ServerReply)
            Dim m As String = c.Message
            Dim dist As String = ServerText.Cut(m, 0, 3), wh As String = ServerText.Cut(m, 3, 2)
            Dim fromFY As String = ServerText.Cut(m, 5, 4), toFY As String = ServerText.Cut(m, 9, 4)
            Dim fromCounts As String = YearCounts(dist, wh, fromFY)
            Dim toCounts As String = YearCounts(dist, wh, toFY)
            Dim w1 As String = If(ServerText.ToInt(fromCounts.Substring(0, 10)) = 0, "01", "00")
            Dim w2 As String = If(ServerText.ToInt(toCounts.Substring(30, 10)) > 0, "02", "00")
            Dim w3 As String = If(ServerText.ToInt(fromCounts.Substring(70, 10)) > 0, "03", "00")
            Return c.Done(dist & wh & fromFY & toFY & fromCounts & toCounts & w1 & w2 & w3)
        End Function

        ''' <summary>
        ''' The FY1200 year end of a warehouse: copies the from-year's warehouse parameters,
        ''' warehouse-site, stock-site and stock records into the to-year (stock starting with the
        ''' from-year's quantity and value on hand, or with zero when zeroBalances; its last order and
        ''' receipt vendor information cleared when initVendor), opens the to-year's FY control and,
        ''' when asked, closes the from-year's. Returns the number of records written.
        ''' </summary>
        Public Shared Function YearEnd(ByVal dist As String, ByVal wh As String, ByVal fromFY As String, ByVal toFY As String, ByVal closeFrom As Boolean, ByVal zeroBalances As Boolean, ByVal initVendor As Boolean) As Integer
            Dim written As Integer = 0
            Dim toYr As String = ServerText.Year4(toFY)
            For Each name As String In New String() {"STORES_SYSTEM", "WHOUSE_SITE", "STOCK_SITE", "STOCK", "FY_CONTROL"}
                Dim t As RecordTable = Tables.Open(name)
                Dim src As List(Of Object) = t.Records.Where(Function(o) t.Matches(o, New String() {dist, wh, fromFY})).ToList()
                For Each o As Object In src
                    Dim n As Object = Rec.FromText(t.RecordType, Rec.ToText(o, Rec.FileDataType), Rec.FileDataType)
                    Dim yr As String = Rec.Str(o, "YrNo")
                    Rec.SetVal(n, "YrNo", If(yr.Length = 2, toYr.Substring(2), toYr))
                    If Rec.Str(o, "Year").Length > 0 Then Rec.SetVal(n, "Year", toYr.Substring(2))
                    If name = "STOCK" Then
                        Dim qty As Double = If(zeroBalances, 0, OnHand(o))
                        Rec.SetVal(n, "InitInventory", qty)
                        Rec.SetVal(n, "InitAup", Rec.Dbl(o, "AvgUnitPrice"))
                        Rec.SetVal(n, "InitValue", Math.Round(qty * Rec.Dbl(o, "AvgUnitPrice"), 2))
                        For Each f As String In New String() {"Orders", "ReceiptsUoo", "ReceiptsUoi", "Issued", "Adjustments", "Credits", "Cancelled", "IssuedBissue"}
                            Rec.SetVal(n, f, 0)
                        Next
                        Rec.SetItem(n, "PriorFyNetIssues", 0, Rec.Dbl(o, "Issued") - Rec.Dbl(o, "Credits"))
                        If initVendor Then
                            For Each f As String In New String() {"LastPoNo", "LastVendor", "LastOrderDate", "LastOrderPrice", "LastRecDate", "LastRecPrice"}
                                Rec.SetVal(n, f, Nothing)
                            Next
                        End If
                    End If
                    If name = "FY_CONTROL" Then
                        Rec.SetVal(n, "Status", "O")
                        For i As Integer = 0 To 8
                            Rec.SetItem(n, "TrStartDate", i, ServerParms.FYStart(CInt(toYr)))
                            Rec.SetItem(n, "TrEndDate", i, ServerParms.FYEnd(CInt(toYr)))
                        Next
                        If closeFrom Then
                            Rec.SetVal(o, "Status", "C")
                            t.Change(o)
                        End If
                    End If
                    ServerCall.Stamp(n, True)
                    If t.Add(n) Then written += 1
                Next
            Next
            Return written
        End Function

#End Region

    End Class

End Namespace

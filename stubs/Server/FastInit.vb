' Stand-in for the stores server's FASTINIT module (start-up lists, software date, menu tree) and
' for the server's own parameters (SYSTEM.txt in the data folder).
Imports System.IO

Namespace StandIns.Server

    ''' <summary>The server's parameters: SYSTEM.txt in the data folder, one KEY=VALUE a line.</summary>
    Public NotInheritable Class ServerParms

        Private Sub New()
        End Sub

        ''' <summary>The value of a parameter, or def when it is not set.</summary>
        Public Shared Function Value(ByVal key As String, Optional ByVal def As String = "") As String
            Dim f As String = StoresServer.DataFile("SYSTEM.txt")
            If Not File.Exists(f) Then Return def
            For Each line As String In File.ReadAllLines(f)
                Dim eq As Integer = line.IndexOf("="c)
                If eq > 0 AndAlso line.Substring(0, eq).Trim().Equals(key, StringComparison.OrdinalIgnoreCase) Then Return line.Substring(eq + 1).Trim()
            Next
            Return def
        End Function

        ''' <summary>The server's date: SOFTWAREDATE (CCYYMMDD) when set, else today.</summary>
        Public Shared Function SoftwareDate() As Date
            Dim d As Date = ServerText.ToDate(Value("SOFTWAREDATE"))
            If d = Date.MinValue Then Return Date.Today
            Return d
        End Function

        ''' <summary>The first month of a fiscal year (FYSTARTMONTH, default 7); FY yyyy ends in yyyy.</summary>
        Public Shared Function FYStart(ByVal fy As Integer) As Date
            Dim m As Integer = ServerText.ToInt(Value("FYSTARTMONTH", "7"))
            If m < 1 OrElse m > 12 Then m = 7
            Return New Date(If(m = 1, fy, fy - 1), m, 1)
        End Function

        Public Shared Function FYEnd(ByVal fy As Integer) As Date
            Return FYStart(fy).AddYears(1).AddDays(-1)
        End Function

        ''' <summary>The fiscal year a date falls in.</summary>
        Public Shared Function FYOf(ByVal d As Date) As Integer
            Dim fy As Integer = d.Year
            If d >= FYStart(fy + 1) Then fy += 1
            If d < FYStart(fy) Then fy -= 1
            Return fy
        End Function

    End Class

    ''' <summary>FASTINIT: accessible warehouses, fiscal years and sites, software date, menu tree.</summary>
    Public NotInheritable Class FastInit

        Private Sub New()
        End Sub

        Public Shared Function Handle(ByVal c As ServerCall) As List(Of ServerReply)
            Select Case c.Code.Name
                Case "GetSoftwareDate" : Return GetSoftwareDate(c)
                Case "GetAccessibleWarehouses" : Return GetAccessibleWarehouses(c)
                Case "GetAccessibleFY" : Return GetAccessibleFY(c)
                Case "GetAccessibleSites" : Return GetAccessibleSites(c)
                Case "GetUsersecValidationInfo" : Return GetUsersecValidationInfo(c)
                Case "LinkNode.RetrieveAll" : Return RetrieveLinkNodes(c)
            End Select
            Return c.Refused("Not served: " & c.Code.Name)
        End Function

        ''' <summary>FY (2), software date, FY start, FY end (CCYYMMDD).</summary>
        Private Shared Function GetSoftwareDate(ByVal c As ServerCall) As List(Of ServerReply)
            Dim today As Date = ServerParms.SoftwareDate()
            Dim fy As Integer = ServerText.ToInt(ServerText.Year4(ServerText.Cut(c.Message, 0, 4)))
            If fy < 1900 Then fy = ServerParms.FYOf(today)
            Return c.Done(ServerText.R0(fy, 4).Substring(2) & ServerText.D8(today) & ServerText.D8(ServerParms.FYStart(fy)) & ServerText.D8(ServerParms.FYEnd(fy)))
        End Function

        ''' <summary>
        ''' The district's warehouses the user may use: the default warehouse (DEFAULTWH) first; a
        ''' warehouse "00" record at the end when WAREHOUSES=00 grants them all, else only those listed.
        ''' </summary>
        Private Shared Function GetAccessibleWarehouses(ByVal c As ServerCall) As List(Of ServerReply)
            Dim t As RecordTable = Tables.Open("WAREHOUSE")
            Dim dist As String = ServerText.Cut(c.Message, 0, 3)
            Dim access As String = ServerParms.Value("WAREHOUSES", "00")
            Dim all As Boolean = access.Split(","c).Any(Function(w) w.Trim() = "00")
            Dim allowed As List(Of String) = access.Split(","c).Select(Function(w) ServerText.R0(w, 2)).ToList()
            Dim list As List(Of Object) = t.Where(Function(o) t.Matches(o, New String() {dist, ""}) AndAlso (all OrElse allowed.Contains(ServerText.R0(Rec.Str(o, "No"), 2))))
            If list.Count = 0 Then Return c.Refused("No warehouse accessible in district " & dist)
            Dim defWh As String = ServerText.R0(ServerParms.Value("DEFAULTWH", Rec.Str(list(0), "No")), 2)
            Dim first As Object = list.FirstOrDefault(Function(o) ServerText.R0(Rec.Str(o, "No"), 2) = defWh)
            If first IsNot Nothing Then
                list.Remove(first)
                list.Insert(0, first)
            End If
            If all Then
                Dim allRec As Object = Rec.NewRecord(t.RecordType)
                Rec.SetVal(allRec, "DiNo", dist)
                Rec.SetVal(allRec, "Dist", dist)
                Rec.SetVal(allRec, "No", "00")
                Rec.SetVal(allRec, "Name", "ALL WAREHOUSES")
                list.Add(allRec)
            End If
            Return c.DoneRecords(list.Select(Function(o) c.Text(o)).ToList(), c.Size(t), "No warehouse accessible")
        End Function

        ''' <summary>01 = default FY, 02 = the accessible years back to back (blank = all), 03 end.</summary>
        Private Shared Function GetAccessibleFY(ByVal c As ServerCall) As List(Of ServerReply)
            Dim t As RecordTable = Tables.Open("FY_CONTROL")
            Dim years As List(Of String) = t.Records.Select(Function(o) ServerText.Year4(Rec.Str(o, "YrNo"))).Distinct().OrderBy(Function(y) y).ToList()
            If years.Count = 0 Then Return c.Refused("No fiscal year on file")
            Dim asked As String = ServerText.Year4(ServerText.Cut(c.Message, 0, 4).Trim())
            Dim defFY As String = If(years.Contains(asked), asked, ServerText.R0(ServerParms.FYOf(ServerParms.SoftwareDate()), 4))
            If Not years.Contains(defFY) Then defFY = years.Last()
            Dim access As String = ServerParms.Value("FISCALYEARS", "0000")
            Dim body As String = If(access.Trim() = "0000", "", String.Concat(years.Where(Function(y) access.Contains(y))))
            Return c.Packets(defFY, New String() {body}, "")
        End Function

        ''' <summary>01 = the default site record (DEFAULTSITE), 02 = the sites the user may use (none sent = all), 03 end.</summary>
        Private Shared Function GetAccessibleSites(ByVal c As ServerCall) As List(Of ServerReply)
            Dim t As RecordTable = Tables.Open("SITE")
            Dim dist As String = ServerText.Cut(c.Message, 0, 3)
            Dim list As List(Of Object) = t.Where(Function(o) t.Matches(o, New String() {dist, ""}))
            If list.Count = 0 Then Return c.Refused("No site on file for district " & dist)
            Dim defSite As String = ServerText.R0(ServerParms.Value("DEFAULTSITE", Rec.Str(list(0), "No")), 4)
            Dim first As Object = If(list.FirstOrDefault(Function(o) ServerText.R0(Rec.Str(o, "No"), 4) = defSite), list(0))
            Dim access As String = ServerParms.Value("SITES", "****")
            Dim data As New List(Of String)
            If access.Trim() <> "****" Then
                Dim allowed As List(Of String) = access.Split(","c).Select(Function(s) ServerText.R0(s, 4)).ToList()
                Dim mine As List(Of Object) = list.Where(Function(o) allowed.Contains(ServerText.R0(Rec.Str(o, "No"), 4))).ToList()
                If mine.Count > 0 Then data.Add(String.Concat(mine.Select(Function(o) c.Text(o))))
            End If
            Return c.Packets(c.Text(first), data, "")
        End Function

        ''' <summary>
        ''' 13 Y/N error flags on the issue user-security records (ISUPDT, IAUPDT, ISUPBK..., ISYR):
        ''' "Y" where the user has the record but its first position is not a valid flag.
        ''' </summary>
        Private Shared Function GetUsersecValidationInfo(ByVal c As ServerCall) As List(Of ServerReply)
            Dim ids As String() = {"ISUPDT", "IAUPDT", "ISUPBKFT", "ISUPBKFV", "STRSIAPP", "STRSIAP2", "STRSIAP3", "STRLVLPW", "STRCWACC", "ISUPBKF1", "ISUPBKF2", "ISUPBKF3", "ISYR" & ServerText.Cut(c.Message, 5, 4).Trim()}
            Dim flags As New Text.StringBuilder
            For Each id As String In ids
                Dim r As String = TELTANORSystem.TELTANORNetBase.QSSXDSProxy.GetUserSecurityRecord(id)
                flags.Append(ServerText.YN(r.Trim().Length > 0 AndAlso Not "YN 0123".Contains(r.Substring(0, 1).ToUpperInvariant())))
            Next
            Return c.Done(flags.ToString())
        End Function

        ''' <summary>The menu tree: LINKNODE.txt in the data folder, one 160-character node a line.</summary>
        Private Shared Function RetrieveLinkNodes(ByVal c As ServerCall) As List(Of ServerReply)
            Dim f As String = StoresServer.DataFile("LINKNODE.txt")
            If Not File.Exists(f) Then Return c.Refused("No menu tree on file")
            Dim nodes As List(Of String) = File.ReadAllLines(f).Where(Function(l) l.Trim().Length > 0 AndAlso Not l.StartsWith("#")).Select(Function(l) ServerText.L(l, 160)).ToList()
            Return c.DoneRecords(nodes, 160, "No menu tree on file")
        End Function

    End Class

End Namespace

' Stand-in for the framework's XDS proxy (TELTANORSystem.TELTANORNetBase.QSSXDSProxy): the
' settings, security and masterfile service, kept in the server stand-in's data folder
' (SETTINGS.txt, SECURITY.txt, USERSEC.txt and the masterfile tables).
Imports System.IO
Imports StandIns.Server

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>Settings, security and masterfile downloads of the XDS service.</summary>
    Public Class QSSXDSProxy

        ''' <summary>One setting: section, key, value (and its description).</summary>
        Public Class SettingsEntryNET
            Public Section As String = ""
            Public Key As String = ""
            Public Value As String = ""
            Public Description As String = ""
        End Class

        Private Shared ReadOnly _settings As New List(Of SettingsEntryNET)
        Private Shared ReadOnly _updates As New List(Of SettingsEntryNET)

#Region "Settings"

        Private Shared ReadOnly Property SettingsFile As String
            Get
                Return StoresServer.DataFile("SETTINGS.txt")
            End Get
        End Property

        ''' <summary>
        ''' Loads the settings of a user's program (SETTINGS.txt, one SECTION|KEY|VALUE|Description a
        ''' line) and returns them; TELTANORStartup.GetSettings hands them to DoneGettingSettings.
        ''' </summary>
        Public Shared Function LoadSettings(ByVal userName As String, ByVal app As String, ByVal program As String, ByVal section As String) As SettingsEntryNET()
            _settings.Clear()
            If File.Exists(SettingsFile) Then
                For Each line As String In File.ReadAllLines(SettingsFile)
                    If line.Trim().Length = 0 OrElse line.StartsWith("#") Then Continue For
                    Dim p As String() = line.Split("|"c)
                    If p.Length < 3 Then Continue For
                    _settings.Add(New SettingsEntryNET With {.Section = p(0).Trim(), .Key = p(1).Trim(), .Value = p(2), .Description = If(p.Length > 3, p(3), "")})
                Next
            End If
            Return _settings.ToArray()
        End Function

        ''' <summary>The value of a loaded setting, or def when it is not set.</summary>
        Public Shared Function SettingValue(ByVal section As String, ByVal key As String, Optional ByVal def As String = "") As String
            If _settings.Count = 0 Then LoadSettings("", "", "", section)
            For Each s As SettingsEntryNET In _settings
                If s.Section.Equals(section, StringComparison.OrdinalIgnoreCase) AndAlso s.Key.Equals(key, StringComparison.OrdinalIgnoreCase) Then Return s.Value
            Next
            Return def
        End Function

        ''' <summary>Queues a change of a setting; UpdateSettings writes the queue.</summary>
        Public Shared Sub AddSettingsUpdate(ByVal section As String, ByVal key As String, ByVal value As String, ByVal description As String, ByVal isGlobal As Boolean)
            _updates.Add(New SettingsEntryNET With {.Section = section, .Key = key, .Value = value, .Description = description})
        End Sub

        ''' <summary>Writes the queued changes into the loaded settings and SETTINGS.txt.</summary>
        Public Shared Sub UpdateSettings()
            If _settings.Count = 0 Then LoadSettings("", "", "", "")
            For Each u As SettingsEntryNET In _updates
                Dim s As SettingsEntryNET = _settings.FirstOrDefault(Function(x) x.Section.Equals(u.Section, StringComparison.OrdinalIgnoreCase) AndAlso x.Key.Equals(u.Key, StringComparison.OrdinalIgnoreCase))
                If s Is Nothing Then
                    _settings.Add(u)
                Else
                    s.Value = u.Value
                    If Not String.IsNullOrEmpty(u.Description) Then s.Description = u.Description
                End If
            Next
            _updates.Clear()
            Dim comments As New List(Of String)
            If File.Exists(SettingsFile) Then comments.AddRange(File.ReadAllLines(SettingsFile).Where(Function(l) l.StartsWith("#")))
            File.WriteAllLines(SettingsFile, comments.Concat(_settings.Select(Function(s) s.Section & "|" & s.Key & "|" & s.Value & "|" & s.Description)).ToArray())
        End Sub

#End Region

#Region "Security"

        ' SECURITY.txt: one APP|MODULE-OR-TASK|ENABLED(Y/N)|ACCESS(W/R) a line; "*" as the name covers the rest.
        Private Shared ReadOnly _security As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Reads the security records of an application's module.</summary>
        Public Shared Function SecurityRequestForModule(ByVal app As String, ByVal moduleName As String) As Boolean
            _security.Clear()
            Dim f As String = StoresServer.DataFile("SECURITY.txt")
            If Not File.Exists(f) Then Return False
            For Each line As String In File.ReadAllLines(f)
                If line.Trim().Length = 0 OrElse line.StartsWith("#") Then Continue For
                Dim p As String() = line.Split("|"c)
                If p.Length >= 4 Then _security(p(0).Trim() & "|" & p(1).Trim()) = p
            Next
            Return True
        End Function

        Public Shared Function SecurityRetrieveForModule(ByVal app As String, ByVal moduleName As String, ByVal tasks As Boolean, ByVal nodes As Boolean) As Boolean
            If _security.Count = 0 Then SecurityRequestForModule(app, moduleName)
            Return _security.Count > 0
        End Function

        Private Shared Function SecurityEntry(ByVal app As String, ByVal name As String) As String()
            If _security.Count = 0 Then SecurityRequestForModule(app, "")
            Dim p As String() = Nothing
            If _security.TryGetValue(app.Trim() & "|" & If(name, "").Trim(), p) Then Return p
            If _security.TryGetValue(app.Trim() & "|*", p) Then Return p
            Return Nothing
        End Function

        ''' <summary>"W" (write) or "R" (read only) for the module or task; "R" when no record grants it.</summary>
        Public Shared Function SecurityRetrieveAccessFlag(ByVal app As String, ByVal name As String, Optional ByVal node As String = "", Optional ByVal refresh As Boolean = True) As String
            Dim p As String() = SecurityEntry(app, name)
            If p Is Nothing Then Return "R"
            Return p(3).Trim().ToUpperInvariant()
        End Function

        ''' <summary>"Y" when the module or task is enabled for the user; "N" when no record grants it.</summary>
        Public Shared Function SecurityRetrieveEnabledFlag(ByVal app As String, ByVal name As String, Optional ByVal node As String = "", Optional ByVal refresh As Boolean = True) As String
            Dim p As String() = SecurityEntry(app, name)
            If p Is Nothing Then Return "N"
            Return p(2).Trim().ToUpperInvariant()
        End Function

        ''' <summary>
        ''' The user-security record of an id (SKUPDT, ISUPDT, ATTCHSK ...): USERSEC.txt holds one
        ''' ID|RECORD a line; blank when the user has none (the client then takes its defaults).
        ''' </summary>
        Public Shared Function GetUserSecurityRecord(ByVal id As String) As String
            Dim f As String = StoresServer.DataFile("USERSEC.txt")
            If Not File.Exists(f) Then Return ""
            For Each line As String In File.ReadAllLines(f)
                Dim bar As Integer = line.IndexOf("|"c)
                If bar > 0 AndAlso line.Substring(0, bar).Trim().Equals(If(id, "").Trim(), StringComparison.OrdinalIgnoreCase) Then Return line.Substring(bar + 1)
            Next
            Return ""
        End Function

#End Region

#Region "Masterfiles"

        Private Shared ReadOnly _requestedMF As New List(Of String())
        Private Shared ReadOnly _downloadedMF As New Dictionary(Of String, List(Of Object))(StringComparer.OrdinalIgnoreCase)

        ''' <summary>Queues a masterfile download ("GLDSYS.DISTRICT", key or " " for all).</summary>
        Public Shared Sub ADDMF(ByVal masterfile As String, ByVal key As String)
            _requestedMF.Add(New String() {masterfile, key})
        End Sub

        ''' <summary>Downloads the queued masterfiles, then raises DoneGettingMF on the registered XDS callback.</summary>
        Public Shared Sub GetRequestedMF()
            For Each r As String() In _requestedMF
                _downloadedMF(r(0)) = GetMasterfile(r(0), r(1))
            Next
            _requestedMF.Clear()
            Dim g As Type = GetType(QSSXDSProxy).Assembly.GetType("TELTANORSystem.TELTANORNetBase.TELTANORGlobal")
            If g Is Nothing Then Exit Sub
            Dim p As Reflection.PropertyInfo = g.GetProperty("XDSCallBack", Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)
            Dim cb As Object = If(p Is Nothing, Nothing, p.GetValue(Nothing, Nothing))
            If cb IsNot Nothing Then cb.RaiseDoneGettingMF()
        End Sub

        ''' <summary>The records downloaded by the last GetRequestedMF for a masterfile (empty when none).</summary>
        Public Shared Function DownloadedMF(ByVal masterfile As String) As List(Of Object)
            Dim l As List(Of Object) = Nothing
            If _downloadedMF.TryGetValue(masterfile, l) Then Return l
            Return New List(Of Object)
        End Function

        ''' <summary>
        ''' The records of a masterfile ("GLDSYS.M_FIELD_MASTER", "GLDSYS.DISTRICT" ...) whose key
        ''' begins with the given key text (blank = all), as record structures, in key order.
        ''' </summary>
        Public Shared Function GetMasterfile(ByVal masterfile As String, ByVal key As String) As List(Of Object)
            Dim recName As String = masterfile.Substring(masterfile.LastIndexOf("."c) + 1)
            Dim t As RecordTable = Tables.Open(recName)
            Dim parts As String() = t.SplitKey(If(key, ""))
            Return t.Where(Function(o) t.Matches(o, parts))
        End Function

        ''' <summary>
        ''' The record texts of a masterfile ("M_FIELD_MASTER" or "GLDSYS.M_FIELD_MASTER") whose key
        ''' begins with key (blank = all), in the record structure's own layout; for the district
        ''' dist where the masterfile keeps one. Empty when none.
        ''' </summary>
        Public Shared Function GetMasterfileRecords(ByVal masterfileName As String, ByVal key As String, ByVal dist As String) As String()
            Dim recs As List(Of Object) = GetMasterfile(masterfileName, key)
            Return recs.Where(Function(o) Not Rec.Has(o, "DiNo") OrElse String.IsNullOrEmpty(Trim(dist)) OrElse ServerText.R0(Rec.Str(o, "DiNo"), 3) = ServerText.R0(dist, 3)) _
                       .Select(Function(o) Rec.ToText(o, Rec.FileDataType)).ToArray()
        End Function

#End Region

    End Class

End Namespace

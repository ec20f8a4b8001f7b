' Stand-in for the maker's framework: TELTANORSystem.TELTANORNetBase.TELTANORClass, the signed-on user and
' the connection details of a framework client.

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>
    ''' The signed-on user (name, district, fiscal year, site, session) and the server connection.
    ''' Each value comes from its command-line key, else the LOGON settings, else a default.
    ''' </summary>
    Public Module TELTANORClass

        Friend Const DefaultPort As String = "29928"

        Private _MainForm As Form = Nothing

#Region "User"
        ''' <summary>Command-line key USER=, else the operating-system user.</summary>
        Public ReadOnly Property UserName() As String
            Get
                Dim v As String = TELTANORGlobal.CmdLineValue("USER")
                If v = "" Then v = Environment.UserName
                Return UCase(v)
            End Get
        End Property

        ''' <summary>The user's district, 3 digits: DINO= (or DI=), else setting LOGON/DINO, else 001.</summary>
        Public ReadOnly Property UserDiNo() As String
            Get
                Dim v As String = TELTANORGlobal.CmdLineValue("DINO")
                If v = "" Then v = TELTANORGlobal.CmdLineValue("DI")
                If v = "" Then v = LogonSetting("DINO")
                If v = "" Then v = "1"
                Return CoreRoutines.GetFixedLengthString(v, 3, "0"c, False)
            End Get
        End Property

        ''' <summary>
        ''' The user's fiscal year, 2 digits: FY=, else setting LOGON/FY, else the current fiscal year
        ''' (July to June, named by the year it ends in).
        ''' </summary>
        Public ReadOnly Property UserYear() As String
            Get
                Dim v As String = TELTANORGlobal.CmdLineValue("FY")
                If v = "" Then v = LogonSetting("FY")
                If v = "" Then
                    Dim today As Date = Date.Today
                    Dim fy As Integer = If(today.Month >= 7, today.Year + 1, today.Year)
                    v = (fy Mod 100).ToString("00")
                End If
                If v.Length > 2 Then v = v.Substring(v.Length - 2)
                Return CoreRoutines.GetFixedLengthString(v, 2, "0"c, False)
            End Get
        End Property

        ''' <summary>The user's site, 4 digits: SITE=, else setting LOGON/SITE, else 0000.</summary>
        Public ReadOnly Property UserSite() As String
            Get
                Dim v As String = TELTANORGlobal.CmdLineValue("SITE")
                If v = "" Then v = LogonSetting("SITE")
                Return CoreRoutines.GetFixedLengthString(v, 4, "0"c, False)
            End Get
        End Property

        ''' <summary>The session id: SID=, else the process id.</summary>
        Public ReadOnly Property SessionID() As String
            Get
                Dim v As String = TELTANORGlobal.CmdLineValue("SID")
                If v = "" Then v = CStr(Process.GetCurrentProcess().Id)
                Return v
            End Get
        End Property

        ''' <summary>A LOGON setting of the settings service, or "" when there is none.</summary>
        Private Function LogonSetting(ByVal key As String) As String
            Try
                Dim v As Object = QSSXDSProxy.SettingValue("LOGON", key, "")
                If v Is Nothing Then Return ""
                Return Trim(CStr(v))
            Catch ex As Exception
                Return ""
            End Try
        End Function
#End Region

#Region "Connection"
        ''' <summary>The server of this machine: SERVER=, else localhost.</summary>
        Public ReadOnly Property Server() As String
            Get
                Dim v As String = TELTANORGlobal.CmdLineValue("SERVER")
                If v = "" Then v = "localhost"
                Return v
            End Get
        End Property

        ''' <summary>The control-center port: PORT=, else the framework default.</summary>
        Public ReadOnly Property Port() As Integer
            Get
                Dim p As Integer
                If Integer.TryParse(TELTANORGlobal.CmdLineValue("PORT"), p) Then Return p
                Return CInt(DefaultPort)
            End Get
        End Property

        ''' <summary>
        ''' The server of a module's service: command-line key &lt;APP&gt;_&lt;MODULE&gt;_SERVER= (e.g.
        ''' QFINANCE_REQS_SERVER), else defaultServer.
        ''' </summary>
        Public Function GetServerIPFromModuleName(ByVal appName As String, ByVal moduleName As String, ByVal defaultServer As String) As String
            Dim v As String = TELTANORGlobal.CmdLineValue(appName & "_" & moduleName & "_SERVER")
            If v = "" Then v = defaultServer
            Return v
        End Function

        ''' <summary>The port of a module's service: &lt;APP&gt;_&lt;MODULE&gt;_PORT=, else defaultPort.</summary>
        Public Function GetServerPortFromModuleName(ByVal appName As String, ByVal moduleName As String, ByVal defaultPort As String) As String
            Dim v As String = TELTANORGlobal.CmdLineValue(appName & "_" & moduleName & "_PORT")
            If v = "" Then v = defaultPort
            Return v
        End Function
#End Region

#Region "Main form"
        ''' <summary>Registers the application's main window (status messages go to its status strip).</summary>
        Public Sub RegisterMainForm(ByVal theForm As Form)
            _MainForm = theForm
        End Sub

        Public ReadOnly Property MainForm() As Form
            Get
                Return _MainForm
            End Get
        End Property
#End Region

    End Module

End Namespace

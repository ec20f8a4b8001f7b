' Stand-in for the maker's framework: TELTANORSystem.TELTANORNetBase.TELTANORStartup (start-up of a
' framework client: progress display, control-center hook-up, the main server connection and the
' settings request), TELTANORCommandLineParser and TELTANORExceptionManager.

Imports System.Text.RegularExpressions
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>
    ''' Starts a framework client: TELTANORStartUp shows the progress display, SetupQCC registers with the
    ''' control center, SetupComms opens the main server connection (ClientSocket) and GetSettings asks for
    ''' the user's settings, answered through the XDS callback's DoneGettingSettings.
    ''' </summary>
    Public Class TELTANORStartup

        Private Shared _ClientSocket As TELTANORSocketProxy = Nothing
        Private Shared _ShowProgress As Boolean = True
        Private Shared _AppName As String = ""
        Private Shared _ModuleName As String = ""

        ''' <summary>
        ''' Begins start-up: remembers whether to show the progress display and shows its first step.
        ''' singleInstance asks that only one copy runs; stepCount and timeOutSeconds (-1 none) size the
        ''' progress display and the connection wait.
        ''' </summary>
        Public Shared Sub TELTANORStartUp(ByVal singleInstance As Boolean, ByVal stepCount As Integer, ByVal timeOutSeconds As Integer)
            _ShowProgress = stepCount > 0
            TELTANORGlobal.EnsureMessagePoster()
            If singleInstance AndAlso AnotherInstanceRuns() Then
                MsgBox(TELTANORGlobal.ApplicationFriendlyName & " is already running.", MsgBoxStyle.Exclamation)
                Environment.Exit(0)
            End If
            If _ShowProgress Then TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Starting " & TELTANORGlobal.ApplicationFriendlyName & "..", 10)
        End Sub

        Private Shared Function AnotherInstanceRuns() As Boolean
            Try
                Dim current As Process = Process.GetCurrentProcess()
                For Each p As Process In Process.GetProcessesByName(current.ProcessName)
                    If p.Id <> current.Id AndAlso p.MainModule IsNot Nothing AndAlso p.MainModule.FileName = current.MainModule.FileName Then Return True
                Next
            Catch ex As Exception
            End Try
            Return False
        End Function

        ''' <summary>Hooks the client up to the control center (here: the local session of this process).</summary>
        Public Shared Sub SetupQCC()
            If _ShowProgress Then
                TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Connected to TELTANORControlCenter (session " & TELTANORClass.SessionID & ")", 30)
            End If
        End Sub

        ''' <summary>
        ''' Opens the main server connection for the task, application and module; the data folder of the
        ''' server comes from the command-line key DATA=.
        ''' </summary>
        Public Sub SetupComms(ByVal taskInfo As ServerTaskInfo, ByVal appName As String, ByVal moduleName As String)
            _AppName = appName
            _ModuleName = moduleName
            Dim dataFolder As String = TELTANORGlobal.CmdLineValue("DATA")
            If dataFolder <> "" Then StandIns.Server.StoresServer.DataFolder = IO.Path.GetFullPath(dataFolder)
            If _ShowProgress Then TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Connecting to " & appName & "/" & moduleName & "..", 50)
            _ClientSocket = New TELTANORSocketProxy("", taskInfo, TELTANORClass.Server, CStr(TELTANORClass.Port), Nothing)
            If _ShowProgress Then TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Connected to " & appName & "/" & moduleName, 70)
        End Sub

        ''' <summary>The main server connection opened by SetupComms.</summary>
        Public Shared ReadOnly Property ClientSocket() As TELTANORSocketProxy
            Get
                Return _ClientSocket
            End Get
        End Property

        ''' <summary>
        ''' Asks the settings service for the user's settings of app/module/section. The answer comes
        ''' through the registered XDS callback's DoneGettingSettings after this has returned.
        ''' </summary>
        Public Shared Sub GetSettings(ByVal userName As String, ByVal appName As String, ByVal moduleName As String, ByVal section As String)
            Dim entries As QSSXDSProxy.SettingsEntryNET() = Nothing
            Try
                entries = QSSXDSProxy.LoadSettings(userName, appName, moduleName, section)
            Catch ex As Exception
                TELTANORGlobal.SetStatusLine("Settings could not be read: " & ex.Message)
            End Try
            If entries Is Nothing Then entries = New QSSXDSProxy.SettingsEntryNET() {}
            Dim cb As TELTANORXDSCallBack = TELTANORGlobal.XDSCallBack
            If cb Is Nothing Then Exit Sub
            TELTANORGlobal.PostToUIThread(Sub() cb.RaiseDoneGettingSettings(entries))
        End Sub

    End Class

    ''' <summary>
    ''' Reads the KEY=value pairs of a command line. Pairs are separated by commas or by blanks before the
    ''' next KEY=; a value may hold blanks (TITLE= Finance Reports).
    ''' </summary>
    Public Class TELTANORCommandLineParser

        Private Shared _KeyPairs As New TELTANORCmdLineDictionary
        Private Shared ReadOnly _PairPattern As New Regex("([A-Za-z_][\w\-]*)\s*=\s*(.*?)\s*(?=,|\s+[A-Za-z_][\w\-]*\s*=|$)", RegexOptions.Singleline)

        ''' <summary>Parses the command line; True when at least one pair was found.</summary>
        Public Shared Function ParseCmdLineString(ByVal cmdLine As String) As Boolean
            Dim pairs As New TELTANORCmdLineDictionary
            If Not String.IsNullOrEmpty(cmdLine) Then
                For Each m As Match In _PairPattern.Matches(cmdLine)
                    pairs(m.Groups(1).Value.ToUpperInvariant()) = m.Groups(2).Value.Trim().Trim(""""c)
                Next
            End If
            _KeyPairs = pairs
            Return pairs.Count > 0
        End Function

        ''' <summary>The pairs found by the last ParseCmdLineString.</summary>
        Public Shared ReadOnly Property GetCmdLineKeyPairs() As TELTANORCmdLineDictionary
            Get
                Return _KeyPairs
            End Get
        End Property

    End Class

    ''' <summary>Shows exceptions nobody caught in a message box.</summary>
    Public Class TELTANORExceptionManager

        ''' <summary>Handler for Application.ThreadException.</summary>
        Public Shared Sub TELTANORThreadExceptionHandler(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
            ShowException(e.Exception, False)
        End Sub

        ''' <summary>Handler for AppDomain.UnhandledException.</summary>
        Public Shared Sub TELTANORUnhandledApplicationExceptionHandler(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
            ShowException(TryCast(e.ExceptionObject, Exception), e.IsTerminating)
        End Sub

        Private Shared Sub ShowException(ByVal ex As Exception, ByVal isTerminating As Boolean)
            Dim title As String = TELTANORGlobal.ApplicationFriendlyName
            If String.IsNullOrEmpty(title) Then title = "Application"
            Dim text As String
            If ex Is Nothing Then
                text = "An unknown error has occurred."
            Else
                text = "An unexpected error has occurred:" & vbCrLf & vbCrLf & ex.Message & vbCrLf & vbCrLf & ex.GetType().FullName & vbCrLf & ex.StackTrace
            End If
            If isTerminating Then text &= vbCrLf & vbCrLf & "The application will close."
            Console.Error.WriteLine(title & ": " & text)
            Try
                MessageBox.Show(text, title & " - Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch
            End Try
        End Sub

    End Class

End Namespace

' Starts the desktop client: it parses command-line options, registers callback objects with the
' shared framework, opens the main server connection and a second connection for general-ledger
' requests, then either hands off to an external report request or loads settings and runs the
' main form. Startup is kept in order by busy-wait loops that pump Windows messages until a
' callback sets a module-level flag; __SettingsReceived, set by the settings callback, is the one
' that main waits on. The module's Friend fields (socket proxies, task info, settings) are shared
' state that the rest of the program reads after main has filled them.
Imports TELTANORSystem.TELTANORNetBase
Imports VB = Microsoft.VisualBasic
Imports TELTANORSystem

Module EntryPoint

    Public Fixed_Column_Color As Color
    Public Editable_Column_Color_Odd As Color
    Public Editable_Column_Color_Even As Color

    ''' <summary>
    ''' Fixed length, in characters, used for employee external references.
    ''' </summary>
    Friend Const EMP_EXT_REF_LEN As Integer = 6

    ''' <summary>
    ''' Process exit codes: zero for a normal exit and negative values for aborted or abnormal
    ''' exits.
    ''' </summary>
    Public Const EXIT_NORMAL = 0
    Public Const EXIT_ABORTIVE = -1
    Public Const EXIT_ABNORMAL = -2

    Friend WithEvents _SCB As New MySocketCallBack
    Friend WithEvents _XDSCB As New MyXDSCallBack

    Friend WithEvents _STCB As New MyServerTimerCallBack
    Friend WithEvents _SSCB As New MyServerStatusCallBack

    Friend _TELTANORStartup As New TELTANORStartup

    ''' <summary>
    ''' Set to True only by _XDSCB_DoneGettingSettings; main loops on it after requesting settings.
    ''' </summary>
    Public __SettingsReceived As Boolean = False
    Public __RestartPending As Boolean = False

    Dim _ReadyToShowForm As Boolean = False
    Dim _MasterfilesReceived As Boolean = False
    Dim _SendReadyReceived As Boolean = False
    Dim _InfoReturned As Boolean = False

    Friend _mainForm As New frmMain
    Friend _TaskInformation As ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo

    Friend _MySocketProxy As TELTANORSocketProxy


    Friend _Records() As String

    Friend strRetMsg As String
    Friend WarehouseUserSec As String


#Region "GLSocket Variables"
    Friend _GLSocketProxy As TELTANORSocketProxy

    Friend _GLTaskInformation As ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo

    Friend WithEvents _GLSCB As New MySocketCallBack
    Friend WithEvents _GLSTCB As New MyServerTimerCallBack
    Friend WithEvents _GLSSCB As New MyServerStatusCallBack
#End Region

    ''' <summary>
    ''' Exception handlers are attached first so that failures during the startup steps below are
    ''' also reported.
    ''' </summary>
    Public Sub main(ByVal cmdArgs() As String)

        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf TELTANORExceptionManager.TELTANORUnhandledApplicationExceptionHandler
        AddHandler Application.ThreadException, AddressOf TELTANORExceptionManager.TELTANORThreadExceptionHandler

        If cmdArgs.Length > 0 Then
            If TELTANORCommandLineParser.ParseCmdLineString(VB.Join(cmdArgs, " ")) = True Then
                TELTANORGlobal.CmdLineDictionary = TELTANORCommandLineParser.GetCmdLineKeyPairs
            End If

        Else
            ' With no arguments, the PORT and SID entries come from string resources; later steps
            ' read PORT from this dictionary.
            TELTANORGlobal.CmdLineDictionary.Add("PORT", TELTANORGlobal.GetTELTANORStringRes("PORT"))
            TELTANORGlobal.CmdLineDictionary.Add("SID", TELTANORGlobal.GetTELTANORStringRes("SID"))

        End If

        'RegisterApp to recieve callback

        TELTANORClass.RegisterMainForm(_mainForm)
        ' Callbacks are registered before TELTANORStartUp and SetupComms so that events raised
        ' while connecting reach these handlers.
        TELTANORGlobal.RegisterTerminator(_mainForm)

        TELTANORGlobal.RegisterSocketCallBack(_SCB)

        TELTANORGlobal.RegisterXDSCallBack(_XDSCB)

        TELTANORGlobal.RegisterServerTimerCallBack(_STCB)
        TELTANORGlobal.RegisterClientServerStatusCallBack(_SSCB)
        TELTANORGlobal.ApplicationFriendlyName = "Stores"

        TELTANORStartup.TELTANORStartUp(False, 9, -1)
        TELTANORStartup.SetupQCC()

        If Application.OpenForms.Count > 0 Then TELTANORGlobal.AddStatus(1, "Setup communication to TELTANORControlCenter")

        ' Identifies this client to the server; the same structure is assigned to the socket proxy
        ' once the connection exists.
        With _TaskInformation
            .Task_App = "QFAS"
            .Task_Module = "FASTSRV"
            .Task_Task = "GENERAL"
        End With

        'Setup our connection
        _TELTANORStartup.SetupComms(_TaskInformation, "QSTORES", "STORES")
        _MySocketProxy = TELTANORStartup.ClientSocket

        _MySocketProxy.TaskInfo = _TaskInformation


        ' A True result means the launch was handled as a report request (the report form has
        ' already run and closed, or setup ended), so main ends without showing the main form.
        If ExternalReportRequestManager.ProcessExternalReportRequest(cmdArgs) = True Then
            Exit Sub
        End If

        'Setup stores socket
        SetupGLSocket()

        'Lets reset the application show we can get the settings needed to populate combos
        Application.DoEvents()

        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Requesting settings to XDS..", 81)
        Application.DoEvents()
        TELTANORStartup.GetSettings(TELTANORClass.UserName, "FAS", "TALVEVO", "GENERAL")

        ' Blocks startup, while still processing Windows messages, until the settings callback
        ' sets the flag; if that callback never fires, this loop never ends.
        While __SettingsReceived = False
            Application.DoEvents()
        End While

        'Make sure we refresh the setting variables

        Dim anotherLargeSettingsHolder As New LargeStringSaver("FAS", "TALVEVO")

        ' These values are stored outside the ordinary settings and are read through
        ' LargeStringSaver.
        __SettingsOnlineTrackingTransactions = anotherLargeSettingsHolder.RetrieveLargeStringSetting("GENERAL", "TRACKINGTRANS")

        ' MRU SETUP
        Try
            Dim strAcct As String
            strAcct = anotherLargeSettingsHolder.RetrieveLargeStringSetting("GENERAL", "ACCTMRU")
            If Not String.IsNullOrEmpty(strAcct) Then
                ' The recently used accounts are stored as one string separated by backticks, e.g.
                ' "100`200" adds "100" and "200"; any failure here is ignored and leaves the list
                ' as it was.
                Dim srlst As String() = Split(strAcct, "`")
                If srlst IsNot Nothing AndAlso srlst.Length > 0 Then
                    __mruAccounts.AddRange(srlst)
                End If
            End If
        Catch e As Exception
        End Try

        ' This second request is sent without waiting on __SettingsReceived, which is already
        ' True.
        TELTANORStartup.GetSettings(TELTANORClass.UserName, "FAS", "TALVEVO", "GENERAL")

        If Not String.IsNullOrEmpty(__SettingsOnlineTrackingTransactions) Then
            Try
                ' Angle brackets are stripped so that "<A><B>" becomes "AB".
                __SettingsOnlineTrackingTransactions = __SettingsOnlineTrackingTransactions.Replace("<", "")
                __SettingsOnlineTrackingTransactions = __SettingsOnlineTrackingTransactions.Replace(">", "")
            Catch ex As Exception

            End Try

        End If

        Application.DoEvents()
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Received Settings..", 87)

        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Requesting UserSec from XDS..", 90)

        Application.DoEvents()

        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Received User Security. Setting up main form..", 93)
        Application.DoEvents()

        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Requesting Districts..", 96)
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Received all districts..", 98)
        Application.DoEvents()

        frmWait.WaitMessage = "Loading main form, please wait..."
        Try
            If frmWait.Visible = False Then frmWait.Show()
        Catch ex As Exception

        End Try

        'Setup Image list
        SetupImageLists()

        ' store the type of server data being used
        __IsQDBI = _MySocketProxy.ServerDataType = "QDBI"
        ' QDBI servers use two decimal places; any other server data type uses zero.
        __DecPrec = CInt(IIf(__IsQDBI, 2, 0))

        ' Blocks until the main form closes.
        Application.Run(_mainForm)
        Exit Sub

    End Sub

#Region "GLSock Setup"

    ''' <summary>
    ''' Opens a second socket to the QFINANCE REQS module, using its own callback objects so that
    ''' traffic on it is kept apart from the main connection's handlers.
    ''' </summary>
    Private Sub SetupGLSocket()

        'Register callback classes
        TELTANORGlobal.RegisterSocketCallBack(_GLSCB)
        TELTANORGlobal.RegisterServerTimerCallBack(_GLSTCB)
        TELTANORGlobal.RegisterClientServerStatusCallBack(_GLSSCB)

        'Setup our comms socket
        Dim strPort As String
        Dim strServer As String

        'Connect to QFINANCE and GLD REQS Socket
        strPort = TELTANORClass.GetServerPortFromModuleName("QFINANCE", "REQS", TELTANORGlobal.CmdLineDictionary.Item("PORT"))
        strServer = TELTANORClass.GetServerIPFromModuleName("QFINANCE", "REQS", TELTANORClass.Server)

        Dim pApp As String = "GLD"
        Dim pModule As String = "GLPXCM"
        Dim pTask As String = "GENERAL"

        Dim glTaskInfo As New ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo(pApp, pModule, pTask)

        ' A failure while connecting is swallowed, so startup continues and _GLSocketProxy is left
        ' unassigned.
        Try
            _GLSocketProxy = TELTANORSocketProxy.GetAdditionalSocket("STORESGLSOCKET", glTaskInfo, strServer, strPort, _GLSCB)
            _GLTaskInformation = New ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo(pApp, pModule, pTask)
            _GLSocketProxy.TaskInfo = _GLTaskInformation
        Catch ex As Exception
        End Try

    End Sub

#End Region

#Region "GLSock Callback"

    ''' <summary>
    ''' The GL socket's events are handled here with no action.
    ''' </summary>
    Private Sub _GLSCB_NotifyErrorInfo(ByVal sender As Object, ByRef lngErrorNum As Integer, ByVal strErrorInformation As String) Handles _GLSCB.NotifyErrorInfo

    End Sub

    Private Sub _GLSCB_NotifyProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus) Handles _GLSCB.NotifyProcessCommand

    End Sub

    Private Sub _GLSCB_NotifyReceiveComplete(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus) Handles _GLSCB.NotifyReceiveComplete

    End Sub

    Private Sub _GLSCB_NotifyServerTimeout(ByVal sender As Object) Handles _GLSCB.NotifyServerTimeout

    End Sub

#End Region

#Region "Other Functions"

    Friend Sub ShowAbout()
        Try
            GUI.GlobalDialogs.TELTANORAbout.LaunchAbout()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Pumps Windows messages until the ByRef flag becomes True; a module field passed in is read
    ''' directly, so a callback that sets it ends the loop, and the result is always True.
    ''' </summary>
    Friend Function ServerResponse(ByRef BooToCheckFor As Boolean) As Boolean
        While BooToCheckFor = False
            Application.DoEvents()
        End While
        Return True
    End Function

    ''' <summary>
    ''' Cuts fixed-length records out of a set of buffers. The array size assumes every buffer
    ''' except the last is as long as the first: for {"AAABBB","CCC"} with RecordLen 3, (6*1+3)\3-1
    ''' gives upper bound 2, and the loops fill "AAA", "BBB", "CCC". Buffers that are Nothing or
    ''' blank add no records, and each buffer's trailing characters beyond a whole record are not
    ''' used.
    ''' </summary>
    Friend Function SplitRecords(ByVal RecordBuffers() As String, ByVal RecordLen As Integer) As String()

        Dim count As Integer = 0
        Dim arRecords() As String = Nothing
        Dim startpos As Integer
        ReDim arRecords(((RecordBuffers(0).Length * (RecordBuffers.Length - 1)) + RecordBuffers(RecordBuffers.Length - 1).Length) \ RecordLen - 1)
        For i As Integer = 0 To UBound(RecordBuffers)

            startpos = 1
            For c As Integer = 0 To If(RecordBuffers(i) Is Nothing, 0, RecordBuffers(i).Length) \ RecordLen - 1

                'added recordbuffer(i) to avoid out of range error
                If RecordBuffers(i) IsNot Nothing AndAlso RecordBuffers(i).Trim <> "" Then
                    count = count + 1
                    Call Mid(RecordBuffers(i), startpos, RecordLen)
                    arRecords(count - 1) = Mid(RecordBuffers(i), startpos, RecordLen)
                    startpos = startpos + RecordLen
                End If
            Next
        Next
        Return arRecords
    End Function

    Private Sub SetupImageLists()

    End Sub

    ''' <summary>
    ''' Queues the district master file and requests it; completion is reported through
    ''' _XDSCB_DoneGettingMF.
    ''' </summary>
    Private Sub LoadMasterFiles()

        QSSXDSProxy.ADDMF("GLDSYS.DISTRICT", " ")
        QSSXDSProxy.GetRequestedMF()
    End Sub

    ''' <summary>
    ''' Returns Nothing for a Nothing input, otherwise the pieces between "|" characters, e.g. "A|B"
    ''' gives {"A","B"}.
    ''' </summary>
    Private Function GetArrayOfQPColumnDictionaryKeys(ByVal pDicString As String) As String()

        Dim retVal As String()
        If pDicString Is Nothing Then
            retVal = Nothing

        Else
            retVal = Split(pDicString, "|")
        End If

        Return retVal

    End Function

#End Region

#Region "Callback For XDS functions"
    Private Sub _XDSCB_DoneGettingMF(ByVal sender As Object) Handles _XDSCB.DoneGettingMF

        _MasterfilesReceived = True
        Application.DoEvents()
        TELTANORGlobal.ShowProgress(TELTANORGlobal.ApplicationFriendlyName, "Done getting Masterfiles. Launching application..", 99)

    End Sub

    ''' <summary>
    ''' Copies server settings into module-level variables, using the default given in each
    ''' SettingValue call when a setting is absent.
    ''' </summary>
    Private Sub _XDSCB_DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry As QSSXDSProxy.SettingsEntryNET()) Handles _XDSCB.DoneGettingSettings

        ReportPresets.DefaultWarrantPresets.GlobalSaveActivated = HPYesNoToBoolean(QSSXDSProxy.SettingValue("GENERAL", "SAVEPRESETS", "N"))

        ' Each preset's stored setting is looked up under the dictionary key and parsed by the
        ' preset itself.
        For Each kvp In ReportPresets.DefaultWarrantPresets.PresetsDictionary

            Dim theSetting As String = QSSXDSProxy.SettingValue("GENERAL", kvp.Key)
            kvp.Value.ParsePreset(theSetting)

        Next

        __SettingsClearSearchResultsWhenAddScreenIsLaunched = HPYesNoToBoolean(QSSXDSProxy.SettingValue("GENERAL", "CLEARGRIDINADDMODE", "Y"), True)
        __SettingsAutoLaunchReceiptSummaryScreen = HPYesNoToBoolean(QSSXDSProxy.SettingValue("GENERAL", "AUTOLAUNCHRECEIPT", "Y"), True)
        __SettingsAutoCopyDefaultAccount = HPYesNoToBoolean(QSSXDSProxy.SettingValue("GENERAL", "AUTOCOPYDEFACCT", "Y"), True)

        __SettingsCreditsGridDisplayIndexOrder = QSSXDSProxy.SettingValue("GENERAL", "CRCOLUMNORDER", "")
        __SettingsBatchCreditsGridDisplayIndexOrder = QSSXDSProxy.SettingValue("GENERAL", "CBCOLUMNORDER", "")

        SettingsExpandedNodes = QSSXDSProxy.SettingValue("GENERAL", "EXPANDEDNODES", Nothing)
        SettingsLastSelectedNode = QSSXDSProxy.SettingValue("GENERAL", "LASTSELNODE", Nothing)

        Dim tmp As Integer = 0

        ' Integer.TryParse sets the target to 0 when the text does not parse, so a stored
        ' non-numeric value gives 0 even where the default is "1".
        Integer.TryParse(QSSXDSProxy.SettingValue("GENERAL", "IPSISUPDT", "0"), tmp)
        __SettingsISUPDTInstaprintSettings = CType(tmp, frmMasterfileMaintenanceFormBase.InstaprintSettings)
        Integer.TryParse(QSSXDSProxy.SettingValue("GENERAL", "SAUPDTDEF", "0"), __SettingsAdjustMentReplacementDropdownIdx)

        Integer.TryParse(QSSXDSProxy.SettingValue("GENERAL", "RCPTSORT", "0"), __SettingsBatchReceiptsSortingDropdownIdx)

        Integer.TryParse(QSSXDSProxy.SettingValue("GENERAL", "SKTRKSITE", "0"), __SettingsOnlineTrackingSiteSelection)
        Integer.TryParse(QSSXDSProxy.SettingValue("GENERAL", "SKTRKFYPR", "1"), __SettingsOnlineTrackingFYProcessing)
        Integer.TryParse(QSSXDSProxy.SettingValue("GENERAL", "SKTRKSORT", "0"), __SettingsOnlineTrackingSorting)
        Integer.TryParse(QSSXDSProxy.SettingValue("GENERAL", "SKTRKPAGESIZE", "0"), __SettingsOnlineTrackingPageSize)
        __SettingsOnlineTrackingSitesString = QSSXDSProxy.SettingValue("GENERAL", "SKTRKSITES", String.Empty)

        SettingsFavoritesManagerSavedBytesCount = QSSXDSProxy.SettingValue("GENERAL", "FAVMANLENGTH", "0")

        ' Must stay the last step: main resumes as soon as this is True and then reads the
        ' variables set above.
        __SettingsReceived = True

    End Sub

#End Region

#Region "QCC Callback functions"

    Private Sub _SCB_NotifyProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus) Handles _SCB.NotifyProcessCommand


    End Sub

#End Region

End Module

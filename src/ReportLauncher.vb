' Sends report, picklist, post-to-BI, global-delete-issue and duplicate-picklist requests to the
' server through the shared socket proxy and callback object in EntryPoint. The UI thread is
' blocked in a DoEvents loop until a callback handler reports a final status. Each public launcher
' waits for the shared _IsProcessing flag to clear and then sets it. It attaches its own status
' handler plus HandleTimeout, sends one command, and spins until the handler or HandleTimeout
' clears the flag. Handlers fill a shared static result object, which the launcher saves before
' its own call and restores afterwards, so a request started from a UI event during the wait does
' not overwrite an outer one. GetReportForm separately maps a report name to the form that
' displays it.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures

Public Class ReportLauncher
  Inherits Object

  ' New functions: PostBI and Global delete issue are the services enabled through the application.
  Public Class ReportRequestResponse
    ''' <summary>
    ''' The parameterless and two-argument constructors chain to the three-argument one. A default
    ''' response therefore has IsOK False and no job number or error text, which ToString reports as
    ''' an unexpected error.
    ''' </summary>
    Public Sub New()
      Me.New(False, Nothing)
    End Sub

    Public Sub New(ok As Boolean, jobNo As String)
      Me.New(ok, jobNo, Nothing)
    End Sub

    Public Sub New(ok As Boolean, jobNo As String, errMsg As String)
      Me.IsOK = ok
      Try
        Me.JobNumber = jobNo
      Catch ex As Exception
      End Try
      Me.ErrMsg = errMsg
    End Sub

    Public Property ErrMsg As String

    Public Property IsOK() As Boolean
    Public Property JobNumber As String
    ''' <summary>
    ''' Each response gets its own StringBuilder. The status handlers append every 02 data chunk
    ''' here, one line per piece returned by the split.
    ''' </summary>
    Public Property JobScriptInfo() As System.Text.StringBuilder = New System.Text.StringBuilder
    ''' <summary>
    ''' Set only by ProcessGeneratePickList, from the first six characters of the success reply.
    ''' </summary>
    Public Property PickListNumber As String

    ''' <summary>
    ''' Success takes precedence over ErrMsg: a response with IsOK True reports success even when
    ''' ErrMsg holds text, which is what the 04 branches of the PostBI and global delete handlers
    ''' produce. A failed response with empty ErrMsg, such as the default one, gives the generic
    ''' message.
    ''' </summary>
    Public Overrides Function ToString() As String
      Dim txt As String = Nothing
      If (Me.IsOK) Then
        txt = "Report request processed successfully. Job No: " & Me.JobNumber
      Else
        If String.IsNullOrEmpty(Me.ErrMsg) Then
          txt = "Unexpected error in processing report request"
        Else
          txt = "Report request failed. (" & Me.ErrMsg & ")"
        End If
      End If
      Return txt
    End Function

    ''' <summary>
    ''' Same three outcomes as ToString, with the picklist number added on success. For job "J1" and
    ''' picklist "000123" the text ends "Job No: J1 Picklist No: 000123".
    ''' </summary>
    Public Function ToPickListStatusString() As String
      Dim txt As String = Nothing
      If (Me.IsOK) Then
        txt = "Picklist generation request processed successfully. Job No: " & Me.JobNumber & " Picklist No: " & Me.PickListNumber
      Else
        If String.IsNullOrEmpty(Me.ErrMsg) Then
          txt = "Unexpected error in processing request"
        Else
          txt = "Picklist generation request failed. (" & Me.ErrMsg & ")"
        End If
      End If
      Return txt
    End Function
  End Class

#Region "Generate Pick List RS1120"

  ''' <summary>
  ''' Result slot shared by all four NotifyProcessCommand handlers. The active launcher replaces it
  ''' with a fresh response before sending and reads it back after its wait loop ends.
  ''' </summary>
  Private Shared _requestReportResult As ReportRequestResponse

  ''' <summary>
  ''' Blocks until one of these happens: the FASTRPT task answers with 03, 04 or any other final
  ''' status, the handler throws, or a timeout is raised. Spec.ToString supplies the request line.
  ''' </summary>
  Public Shared Function RequestReport(ByRef SearchSocket As TELTANORSocketProxy, Spec As IReportRequestParms) As ReportRequestResponse
    ' Waits for any request already in flight. DoEvents keeps the UI and socket callbacks running
    ' so that request can finish and clear the flag.
    While _IsProcessing
      Application.DoEvents()
    End While

    _IsProcessing = True
    ' Keeps the outer request's result in case this call was entered through DoEvents from another
    ' launcher's wait loop; it is restored before returning.
    Dim waitingResult As ReportRequestResponse = _requestReportResult
    _requestReportResult = New ReportRequestResponse()

    Dim sline As String = Spec.ToString
    ' The callback object is shared by every request, so caching is turned off and earlier records
    ' are cleared before this send. The reply is then handled per message through
    ' NotifyProcessCommand.
    EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
    EntryPoint._SCB.ResetRecords()
    AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessRequestReport
    AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
    ' Command 02, option 01, status 00 for the report task. These are the same codes held as
    ' defaults by CurrCmd, CurrOpt and CurrStatus.
    Const strCmd As String = STR_02
    Const strOpt As String = STR_01
    Const strStatus As String = STR_00
    Dim qdbi As String = "Y"
    Dim SIT As New TELTANORDataStructures.ServerTaskInfo("QFAS", "FASTRPT", "GENERAL")
    ' SendCommand returns before the reply arrives. The handler runs later, from socket callbacks
    ' pumped by the DoEvents loop below.
    EntryPoint._MySocketProxy.SendCommand(SIT, New TELTANORDataStructures.ServerCommandInfo(SIT, strCmd, strOpt, strStatus, qdbi, sline))
    ' Ends only when ProcessRequestReport or HandleTimeout sets _IsProcessing to False. If neither
    ' a reply nor a timeout ever arrives, this loop keeps running.
    While _IsProcessing
      Application.DoEvents()
    End While
    ' The process handler has already detached itself on any final status, so only the timeout
    ' handler is removed here.
    RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
    ' A request started by a UI event while another waited puts that one's result back before
    ' it returns.
    Dim result As ReportRequestResponse = _requestReportResult
    _requestReportResult = waitingResult
    Return result
  End Function

  ''' <summary>
  ''' Handles every NotifyProcessCommand message for a report request by its status code. 01 picks
  ''' the script line width, 02 appends data, and 03, 04 or any other code ends the wait.
  ''' </summary>
  Private Shared Sub ProcessRequestReport(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    ' Static keeps the width between messages, so the 01 reply sets the width used for the later
    ' 02 chunks. The value also carries over into the next request until another 01 arrives.
    Static MAX_SCRIPT_LINE_LENGTH As Integer = 72
    Try
      Select Case MH.strStatus
        Case STR_01 ' REQUEST RECEIVED
          ' __IsQDBI selects 128-character lines; otherwise lines are 72 characters.
          If (__IsQDBI) Then
            MAX_SCRIPT_LINE_LENGTH = 128
          Else
            MAX_SCRIPT_LINE_LENGTH = 72
          End If
        Case STR_02 ' DATA FROM SERVER
          Dim ScriptLines As String() = Nothing

          ' A Nothing message or an empty split result adds nothing to JobScriptInfo.
          If (strInfo IsNot Nothing) Then
            ScriptLines = SplitStringIntoFixedSizeStringArray(strInfo, MAX_SCRIPT_LINE_LENGTH)
          End If

          If (ScriptLines Is Nothing OrElse ScriptLines.Length < 1) Then
          Else
            For Each scriptLine As String In ScriptLines
              _requestReportResult.JobScriptInfo.AppendLine(scriptLine)
            Next
          End If
        ' Success: the trimmed server text becomes the job number, so a reply of "  J0042 " gives
        ' "J0042".
        Case STR_03 ' SUCCESS
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessRequestReport
          With _requestReportResult
            .IsOK = True
            .JobNumber = Trim(strInfo)
            .ErrMsg = Nothing
          End With
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessRequestReport
          ' Clearing the flag is what releases RequestReport's wait loop. It comes after the
          ' result is filled, so the launcher reads a complete response.
          _IsProcessing = False
        Case STR_04 ' FAILED
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessRequestReport
          ' Failure replaces the whole response, so script lines gathered from earlier 02 messages
          ' are not returned.
          _requestReportResult = New ReportRequestResponse(False, Nothing, Trim(strInfo))
          _IsProcessing = False
        Case Else
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessRequestReport
          _requestReportResult = New ReportRequestResponse(False, Nothing, "Unknown server response in ProcessRequestReport!!")
          _IsProcessing = False
      End Select
    Catch ex As Exception
      ' On an exception the handler detaches and ends the wait, leaving the result as it stood.
      ' For example, the fresh response with IsOK False and no ErrMsg is returned, which ToString
      ' shows as an unexpected error.
      RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessRequestReport
      _IsProcessing = False
    End Try
  End Sub

  ''' <summary>
  ''' Same request cycle as RequestReport, but it sends command 03 to the FASTPL task and reads a
  ''' picklist number as well as a job number from the success reply.
  ''' </summary>
  Public Shared Function GeneratePickList(ByRef SearchSocket As TELTANORSocketProxy, Spec As IReportRequestParms) As ReportRequestResponse
    While _IsProcessing
      Application.DoEvents()
    End While

    _IsProcessing = True
    Dim waitingResult As ReportRequestResponse = _requestReportResult
    _requestReportResult = New ReportRequestResponse()

    Dim sline As String = Spec.ToString
    EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
    EntryPoint._SCB.ResetRecords()
    AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGeneratePickList
    AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
    Const strCmd As String = STR_03 ' Generate Pick List = 03
    Const strOpt As String = STR_01
    Const strStatus As String = STR_00
    Dim qdbi As String = "Y"
    Dim SIT As New TELTANORDataStructures.ServerTaskInfo("QFAS", "FASTPL", "GENERAL")
    EntryPoint._MySocketProxy.SendCommand(SIT, New TELTANORDataStructures.ServerCommandInfo(SIT, strCmd, strOpt, strStatus, qdbi, sline))
    While _IsProcessing
      Application.DoEvents()
    End While
    RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
    Dim result As ReportRequestResponse = _requestReportResult
    _requestReportResult = waitingResult
    Return result
  End Function

  ''' <summary>
  ''' Mirrors ProcessRequestReport except for how the success reply is split.
  ''' </summary>
  Private Shared Sub ProcessGeneratePickList(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Static MAX_SCRIPT_LINE_LENGTH As Integer = 72
    Try
      Select Case MH.strStatus
        Case STR_01 ' REQUEST RECEIVED
          If (__IsQDBI) Then
            MAX_SCRIPT_LINE_LENGTH = 128
          Else
            MAX_SCRIPT_LINE_LENGTH = 72
          End If
        Case STR_02 ' DATA FROM SERVER
          Dim ScriptLines As String() = Nothing

          If (strInfo IsNot Nothing) Then
            ScriptLines = SplitStringIntoFixedSizeStringArray(strInfo, MAX_SCRIPT_LINE_LENGTH)
          End If

          If (ScriptLines Is Nothing OrElse ScriptLines.Length < 1) Then
          Else
            For Each scriptLine As String In ScriptLines
              _requestReportResult.JobScriptInfo.AppendLine(scriptLine)
            Next
          End If
        Case STR_03 ' SUCCESS
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGeneratePickList
          'GLOBAL PICKLIST NUMBER
          With _requestReportResult
            .IsOK = True
            ' The reply must be at least six characters: the first six are the picklist number and
            ' the trimmed rest is the job number. For "000123 J0042" this gives "000123" and
            ' "J0042". A shorter or Nothing reply throws, and the Catch below detaches the handler
            ' and ends the wait.
            .PickListNumber = strInfo.Substring(0, 6)
            .JobNumber = Trim(strInfo.Substring(6))
            .ErrMsg = Nothing
          End With
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGeneratePickList
          _IsProcessing = False
        Case STR_04 ' FAILED
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGeneratePickList
          _requestReportResult = New ReportRequestResponse(False, Nothing, Trim(strInfo))
          _IsProcessing = False
        Case Else
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGeneratePickList
          _requestReportResult = New ReportRequestResponse(False, Nothing, "Unknown server response in ProcessGeneratePickList!!")
          _IsProcessing = False
      End Select
    Catch ex As Exception
      RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGeneratePickList
      _IsProcessing = False
    End Try
  End Sub

#End Region

#Region "Auto Post BI routines"
  ''' <summary>
  ''' Posts to BI through the FASTISS task with command 12 and option 01. GlobalDeleteIssue sends
  ''' the same command with option 02.
  ''' </summary>
  Public Shared Function AutoPostBI(ByRef SearchSocket As TELTANORSocketProxy, Spec As IReportRequestParms) As ReportRequestResponse
    While _IsProcessing
      Application.DoEvents()
    End While

    _IsProcessing = True
    Dim waitingResult As ReportRequestResponse = _requestReportResult
    _requestReportResult = New ReportRequestResponse()

    Dim sline As String = Spec.ToString
    EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
    EntryPoint._SCB.ResetRecords()
    'if it is PostBI
    AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessAutoPostBI

    AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
    Const strCmd As String = STR_12         'Post BI
    Const strOpt As String = STR_01         'Post BI
    Const strStatus As String = STR_00      'This is the default status for Post BI
    Dim qdbi As String = "Y"
    Dim SIT As New TELTANORDataStructures.ServerTaskInfo("QFAS", "FASTISS", "GENERAL")
    EntryPoint._MySocketProxy.SendCommand(SIT, New TELTANORDataStructures.ServerCommandInfo(SIT, strCmd, strOpt, strStatus, qdbi, sline))
    While _IsProcessing
      Application.DoEvents()
    End While
    RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
    Dim result As ReportRequestResponse = _requestReportResult
    _requestReportResult = waitingResult
    Return result
  End Function

  ''' <summary>
  ''' Same status handling as ProcessRequestReport, except that a 04 reply is returned with IsOK
  ''' True.
  ''' </summary>
  Private Shared Sub ProcessAutoPostBI(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Static MAX_SCRIPT_LINE_LENGTH As Integer = 72
    Try
      Select Case MH.strStatus
        Case STR_01 ' REQUEST RECEIVED
          If (__IsQDBI) Then
            MAX_SCRIPT_LINE_LENGTH = 128
          Else
            MAX_SCRIPT_LINE_LENGTH = 72
          End If
        Case STR_02 ' DATA FROM SERVER
          Dim ScriptLines As String() = Nothing

          If (strInfo IsNot Nothing) Then
            ScriptLines = SplitStringIntoFixedSizeStringArray(strInfo, MAX_SCRIPT_LINE_LENGTH)
          End If

          If (ScriptLines Is Nothing OrElse ScriptLines.Length < 1) Then
          Else
            For Each scriptLine As String In ScriptLines
              _requestReportResult.JobScriptInfo.AppendLine(scriptLine)
            Next
          End If
        Case STR_03 ' SUCCESS
          'if it is Auto PostBI
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessAutoPostBI

          'global PostBI issuance number
          With _requestReportResult
            .IsOK = True
            .JobNumber = Trim(strInfo)
            .ErrMsg = Nothing
          End With
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessAutoPostBI
          _IsProcessing = False
        Case STR_04 ' FAILED
          'if it is Auto PostBI
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessAutoPostBI
          ' A 04 reply produces IsOK True with the trimmed server text in ErrMsg and no job
          ' number, the same as in ProcessGlobalDeleteIssue.
          _requestReportResult = New ReportRequestResponse(True, Nothing, Trim(strInfo))
          _IsProcessing = False
        Case Else
          'if it is Auto PostBI
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessAutoPostBI

          _requestReportResult = New ReportRequestResponse(False, Nothing, "Unknown server response in ProcessAutoPostBI!!")
          _IsProcessing = False
      End Select
    Catch ex As Exception
      'if it is Auto PostBI
      RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessAutoPostBI

      _IsProcessing = False
    End Try
  End Sub
#End Region


#Region "Global delete issue routine"
  ''' <summary>
  ''' Same cycle as AutoPostBI against the FASTISS task, with option 02 in place of 01.
  ''' </summary>
  Public Shared Function GlobalDeleteIssue(ByRef SearchSocket As TELTANORSocketProxy, Spec As IReportRequestParms) As ReportRequestResponse
    While _IsProcessing
      Application.DoEvents()
    End While

    _IsProcessing = True
    Dim waitingResult As ReportRequestResponse = _requestReportResult
    _requestReportResult = New ReportRequestResponse()

    Dim sline As String = Spec.ToString
    EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
    EntryPoint._SCB.ResetRecords()

    'if it is Global Delete
    AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGlobalDeleteIssue

    AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
    Const strCmd As String = STR_12      'Global Delete
    Const strOpt As String = STR_02         'default option for gloabl delete issue
    Const strStatus As String = STR_00      'This is the default status for Post BI or Global Delete when user wants to start without a P/L number
    Dim qdbi As String = "Y"
    Dim SIT As New TELTANORDataStructures.ServerTaskInfo("QFAS", "FASTISS", "GENERAL")
    EntryPoint._MySocketProxy.SendCommand(SIT, New TELTANORDataStructures.ServerCommandInfo(SIT, strCmd, strOpt, strStatus, qdbi, sline))
    While _IsProcessing
      Application.DoEvents()
    End While
    RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
    Dim result As ReportRequestResponse = _requestReportResult
    _requestReportResult = waitingResult
    Return result
  End Function

  ''' <summary>
  ''' Same status handling as ProcessAutoPostBI; only the handler it detaches and the unknown-status
  ''' text differ.
  ''' </summary>
  Private Shared Sub ProcessGlobalDeleteIssue(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Static MAX_SCRIPT_LINE_LENGTH As Integer = 72
    Try
      Select Case MH.strStatus
        Case STR_01 ' REQUEST RECEIVED
          If (__IsQDBI) Then
            MAX_SCRIPT_LINE_LENGTH = 128
          Else
            MAX_SCRIPT_LINE_LENGTH = 72
          End If
        Case STR_02 ' DATA FROM SERVER
          Dim ScriptLines As String() = Nothing

          If (strInfo IsNot Nothing) Then
            ScriptLines = SplitStringIntoFixedSizeStringArray(strInfo, MAX_SCRIPT_LINE_LENGTH)
          End If

          If (ScriptLines Is Nothing OrElse ScriptLines.Length < 1) Then
          Else
            For Each scriptLine As String In ScriptLines
              _requestReportResult.JobScriptInfo.AppendLine(scriptLine)
            Next
          End If
        Case STR_03 ' SUCCESS
          'if it is Global Delete
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGlobalDeleteIssue

          'global delete issue issuance number
          ' We rely strictly on the status code returned from the server.
          With _requestReportResult
            .IsOK = True
            .JobNumber = Trim(strInfo)
            .ErrMsg = Nothing
          End With
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGlobalDeleteIssue
          _IsProcessing = False
        Case STR_04 ' FAILED
          'if it is Global Delete
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGlobalDeleteIssue

          'added as Success status to handle success codes that result in the display of dialogs.
          'Any other status codes that need to be displayed by running the proxy parser should be handled 
          'here in the List of Supported codes by Proxy
          _requestReportResult = New ReportRequestResponse(True, Nothing, Trim(strInfo))
          _IsProcessing = False
        Case Else
          'if it is Global Delete
          RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGlobalDeleteIssue

          _requestReportResult = New ReportRequestResponse(False, Nothing, "Unknown server response in GlobalDeleteIssue()!!")
          _IsProcessing = False
      End Select
    Catch ex As Exception
      'if it is Global Delete
      RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGlobalDeleteIssue

      _IsProcessing = False
    End Try
  End Sub
#End Region

#Region "Check Pick List Duplication"
  ''' <summary>
  ''' Key fields sent to the FASTPL task to ask whether a picklist number is already in use.
  ''' </summary>
  Public Class DuplicatePickListCheckRequest
    Public Dist As String
    Public WH As String
    Public FY As String
    Public PickListNo As String

    Public Sub New(dist As String, wh As String, fy As String, plNo As String)
      Me.Dist = dist
      Me.WH = wh
      Me.FY = fy
      Me.PickListNo = plNo
    End Sub

    ''' <summary>
    ''' Builds the request line by concatenating Dist, WH, the year from getFullYear and PickListNo.
    ''' The three fixed-length fields are requested at widths 3, 2 and 6, with '0' as the fill
    ''' character.
    ''' </summary>
    Public Overrides Function ToString() As String
      Dim sb As New System.Text.StringBuilder()

      sb.Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
      sb.Append(CoreRoutines.GetFixedLengthString(Me.WH, 2, "0"c, False))
      sb.Append(getFullYear(Me.FY))
      sb.Append(CoreRoutines.GetFixedLengthString(Me.PickListNo, 6, "0"c, False))

      Return sb.ToString()
    End Function
  End Class

  ''' <summary>
  ''' Answer to a duplicate check. PLExists is True only when the server replies with status 03.
  ''' </summary>
  Public Class DuplicatePickListCheckInfo
    Public PLExists As Boolean

    Public Sub New(exists As Boolean)
      Me.PLExists = exists
    End Sub
  End Class

  ''' <summary>
  ''' Separate result slot for duplicate checks, saved and restored in the same way as
  ''' _requestReportResult.
  ''' </summary>
  Private Shared _getDuplicatePickListCheckInfo As DuplicatePickListCheckInfo = Nothing

  ''' <summary>
  ''' Unlike the other launchers, it asks the callback to cache records and listens on
  ''' NotifyReceiveComplete, so its handler runs once a whole reply has been received. It still
  ''' shares _IsProcessing, so it waits behind any report, picklist, PostBI or delete request.
  ''' </summary>
  Friend Shared Function GetDuplicatePickListCheckInfo(parms As DuplicatePickListCheckRequest) As DuplicatePickListCheckInfo
    While _IsProcessing
      Application.DoEvents()
    End While

    _IsProcessing = True
    Dim waitingResult As DuplicatePickListCheckInfo = _getDuplicatePickListCheckInfo
    EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    EntryPoint._SCB.ResetRecords()
    AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetDuplicatePickListCheckInfo
    AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

    ' Defaults to False. A timeout leaves this object untouched, so in that case the check reports
    ' that the picklist does not exist.
    _getDuplicatePickListCheckInfo = New DuplicatePickListCheckInfo(False)

    Dim strCmd As String = STR_07
    Dim strOpt As String = STR_01
    Dim strStatus As String = STR_00

    Dim SIT As New TELTANORDataStructures.ServerTaskInfo("QFAS", "FASTPL", "GENERAL")

    ' Command 07, option 01 on FASTPL, with "Y" passed in the same slot the other launchers fill
    ' from qdbi.
    EntryPoint._MySocketProxy.SendCommand(SIT, New TELTANORDataStructures.ServerCommandInfo(SIT, strCmd, strOpt, strStatus, "Y", parms.ToString()))

    While _IsProcessing
      Application.DoEvents()
    End While
    RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

    Dim result As DuplicatePickListCheckInfo = _getDuplicatePickListCheckInfo
    _getDuplicatePickListCheckInfo = waitingResult
    Return result
  End Function

  Private Shared Sub ProcessGetDuplicatePickListCheckInfo(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    ' Replies for other commands or options are ignored, which leaves the handler attached and the
    ' wait running.
    If MH.strCmd = STR_07 And MH.strOption = STR_01 Then
      RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetDuplicatePickListCheckInfo

      Select Case MH.strStatus
        ' Any status but 03 counts as not a duplicate, including 04 and unexpected codes.
        Case STR_03       ' DUPLICATE PL No
          _getDuplicatePickListCheckInfo.PLExists = True
        Case Else
          _getDuplicatePickListCheckInfo.PLExists = False
      End Select

      _IsProcessing = False
    End If
  End Sub
#End Region

  ''' <summary>
  ''' Returns a new form for the report name in RReq, or Nothing when RReq is Nothing or the name is
  ''' not listed. Each form receives the sender, the tree node and the request unchanged.
  ''' </summary>
  Public Shared Function GetReportForm(sender As Object, refNode As LinkNode, RReq As ReportRequest) As VirtualReportForm
    Dim RF As VirtualReportForm

    If (RReq Is Nothing) Then
      RF = Nothing
    Else
      Select Case RReq.RepName

        'Standing Order Reports
        Case "WH1100"
          RF = New frmWH1100(sender, refNode, RReq)
        Case "WL1100"
          RF = New frmWL1100(sender, refNode, RReq)
        Case "WS1100"
          RF = New frmWS1100(sender, refNode, RReq)
        Case "SI1100"
          RF = New frmSI1100(sender, refNode, RReq)
        Case "FC1100"
          RF = New frmFC1100(sender, refNode, RReq)
        Case "SS1100"
          RF = New frmSS1100(sender, refNode, RReq)
        Case "SC1100"
          RF = New frmSC1100(sender, refNode, RReq)
        Case "KS1100"
          RF = New frmKS1100(sender, refNode, RReq)
        Case "SK1100"
          RF = New frmSK1100(sender, refNode, RReq)
        Case "SK1150"
          RF = New frmSK1150(sender, refNode, RReq)
        Case "SK1200"
          RF = New frmSK1200(sender, refNode, RReq)
        Case "SK1300"
          RF = New frmSK1300(sender, refNode, RReq)
        Case "SK1205"
          RF = New frmSK1205(sender, refNode, RReq)
        Case "ST1010"
          RF = New frmST1010(sender, refNode, RReq)
        Case "SO1100"
          RF = New frmSO1100(sender, refNode, RReq)
        Case "SO1200"
          RF = New frmSO1200(sender, refNode, RReq)

        Case "BO1100"
          RF = New frmBO1100(sender, refNode, RReq)

          'Special Requisition Reports
        Case "SR1100"
          RF = New frmSR1100(sender, refNode, RReq)

          'Issue-System Reports
        Case "IS1100"
          RF = New frmIS1100(sender, refNode, RReq)

          'Consignment Reports
        Case "CR1100"
          RF = New frmCR1100(sender, refNode, RReq)

          'Inactive Stock Account Reports
        Case "CA1100"
          RF = New frmCA1100(sender, refNode, RReq)

          'Billing & Invoicing Reports
        Case "BI1100"
          RF = New frmBI1100(sender, refNode, RReq)
        Case "BI1101"
          RF = New frmBI1101(sender, refNode, RReq)
        Case "BI1102"
          RF = New frmBI1102(sender, refNode, RReq)
        Case "BI1103"
          RF = New frmBI1103(sender, refNode, RReq)
        Case "BI1110"
          RF = New frmBI1110(sender, refNode, RReq)

          'IA1200
        Case "IA1200"
          RF = New frmIA1200(sender, refNode, RReq)

          'Picklist IS Report
        Case "PL1100"
          RF = New frmPL1100(sender, refNode, RReq)

          'IS1110
        Case "IS1110"
          RF = New frmIS1110(sender, refNode, RReq)

          'Cross Reference
        Case "ST1500"
          RF = New frmST1500(sender, refNode, RReq)

          'Change Management Report
        Case "ST1600"
          RF = New frmST1600(sender, refNode, RReq)

          'TA1100 Report
        Case "TA1100"
          RF = New frmTA1100(sender, refNode, RReq)

        Case "SA1100", "SA1000"
          ' SA1000 and SA1100 share the SA1100 report form.
          RF = New frmSA1100(sender, refNode, RReq)

          'RC1100 Report - Reqr. Rtce. Lvl 1 Cat. Dist.
        Case "RC1100"
          RF = New frmRC1100(sender, refNode, RReq)

          'IS1130 Report - Return Goods by WH/Reqr
        Case "IS1130"
          RF = New frmIS1130(sender, refNode, RReq)

          'IS1140 Report - Special Request Returns
        Case "IS1140"
          RF = New frmIS1140(sender, refNode, RReq)

          'PL1200 Report - Picklist Management PL1200
        Case "PL1200"
          RF = New frmPL1200(sender, refNode, RReq)

          'PL0100 Report - Picklist Maintenance PL0100
        Case "PL0100"
          RF = New frmPL0100(sender, refNode, RReq)

          'BI1200 Report - Billing Invoice Customer Invoice
        Case "BI1200", "IB1200"
          ' IB1200 shares the BI1200 form.
          RF = New frmBI1200(sender, refNode, RReq)

          'Stock on Hand Report - STRYRE
        Case "FY1200", "STRYRE"
          ' FY1200 and STRYRE both open the STRYRE form.
          RF = New frmSTRYRE(sender, refNode, RReq)

          'Stock Account Inquiry Report - IA1100
        Case "IA1100"
          RF = New frmIA1100(sender, refNode, RReq)

          'Fiscal Year End Report - FY1300
        Case "FY1300"
          RF = New frmFY1300(sender, refNode, RReq)

        Case Else
          ' Unlisted names yield Nothing, so callers must check the result before using the form.
          RF = Nothing

      End Select
    End If

    Return RF

  End Function

  ''' <summary>
  ''' Raised by the shared callback when the server does not answer. It detaches every
  ''' NotifyProcessCommand handler this class uses, without checking which launcher is waiting. It
  ''' then clears _IsProcessing, so the wait loop exits with whatever result was set, by default an
  ''' IsOK False response with no ErrMsg.
  ''' </summary>
  Private Shared Sub HandleTimeout(ByVal sender As Object)
    ' Each removal has its own Try, so an exception in one does not stop the rest.
    Try
      RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessRequestReport
    Catch ex As Exception
    End Try

    Try
      RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGeneratePickList
    Catch ex As Exception
    End Try

    Try
      RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessAutoPostBI
    Catch ex As Exception
    End Try

    Try
      RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGlobalDeleteIssue
    Catch ex As Exception
    End Try

    Try
      RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
    Catch ex As Exception
    End Try
    _IsProcessing = False
  End Sub

  ''' <summary>
  ''' Single busy flag shared by all launchers. It is True from the moment a launcher claims it
  ''' until a handler or HandleTimeout clears it, and clearing it is what ends every wait loop.
  ''' </summary>
  Private Shared _IsProcessing As Boolean = False
  ''' <summary>
  ''' Default command, option and status codes, equal to those RequestReport sends. They are exposed
  ''' through the public properties below, whose setters are private.
  ''' </summary>
  Private Shared _currCmd As String = STR_02
  Private Shared _currOpt As String = STR_01
  Private Shared _currStatus As String = STR_00
  ''' <summary>
  ''' Maps each launched report request to its form. The setter is private, so outside code can
  ''' change the contents but cannot replace the dictionary.
  ''' </summary>
  Private Shared _currLaunchedReportsDictionary As New Dictionary(Of ReportRequest, VirtualReportForm)

  Public Shared Property CurrLaunchedReportsDictionary As Dictionary(Of ReportRequest, VirtualReportForm)
    Get
      Return _currLaunchedReportsDictionary
    End Get
    Private Set(ByVal value As Dictionary(Of ReportRequest, VirtualReportForm))
      _currLaunchedReportsDictionary = value
    End Set
  End Property

  Public Shared Property CurrCmd() As String
    Get
      Return _currCmd
    End Get
    Private Set(cmd As String)
      _currCmd = cmd
    End Set
  End Property

  Public Shared Property CurrOpt() As String
    Get
      Return _currOpt
    End Get
    Private Set(opt As String)
      _currOpt = opt
    End Set
  End Property

  Public Shared Property CurrStatus() As String
    Get
      Return _currStatus
    End Get
    Private Set(status As String)
      _currStatus = status
    End Set
  End Property

  ''' <summary>
  ''' Two-digit codes used both as command and option values in requests and as status values in
  ''' replies. As statuses, 01 is request received, 02 is data, 03 is success and 04 is failure.
  ''' </summary>
  Private Const STR_00 = "00"
  Private Const STR_01 = "01"
  Private Const STR_02 = "02"
  Private Const STR_03 = "03"
  Private Const STR_04 = "04"
  Private Const STR_05 = "05"
  Private Const STR_06 = "06"
  Private Const STR_07 = "07"
  Private Const STR_08 = "08"
  Private Const STR_09 = "09"
  Private Const STR_10 = "10"
  Private Const STR_11 = "11"
  Private Const STR_12 = "12" ' Post to BI and Global Delete Issue
End Class

' Sends picklist, fiscal-year-end, warehouse-parameter, open-fiscal-year, record-count and
' issue-approval requests to a server, and blocks the caller until a handler on the shared
' callback object _SCB reports the answer. Each public function waits for _IsProcessing to clear
' and then claims it. It configures _SCB, attaches its handler plus HandleTimeout, and sends a
' ServerTaskInfo/ServerCommandInfo pair. It then pumps messages with Application.DoEvents until
' the handler sets _IsProcessing back to False. Each handler detaches itself, stores the outcome
' in a Shared result field and releases the flag; the function reads that field and restores the
' value it held on entry.
Imports System.Runtime.CompilerServices
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy

Partial Public Class MasterfileBroker

    ''' <summary>
    ''' Command code used by both issue-approval requests, GetIssueHeaderRecordsForApproval and
    ''' UpdateIssueApprovals.
    ''' </summary>
    Private Const STR_13 As String = "13"

#Region "Picklist"

    ''' <summary>
    ''' Sends a modified picklist item and returns the server's verdict: success with the record
    ''' parsed from the reply, or failure carrying the server's text. The caller is held in a
    ''' DoEvents loop until the reply handler or HandleTimeout releases _IsProcessing.
    ''' </summary>
    Public Shared Function ModifyPicklistItem(ByRef SearchSocket As TELTANORSocketProxy,
                                              ByVal Parms As MasterfileBroker.PL_ITEMRecord) _
    As MasterfileBroker.MasterfileAddChangeDeleteResult

        ' Waits for any other request of this class to finish; DoEvents lets that request's
        ' handler run, and that handler is what clears the flag.
        While _IsProcessing
            Application.DoEvents()
        End While
        ' Claiming the flag before touching _SCB keeps a second request from reconfiguring the
        ' shared callback or overwriting the shared result while this one is outstanding.
        _IsProcessing = True
        ' A request started by a UI event while another waited puts that one's result back before it returns.
        Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim strInfo As String = Parms.ToModifyRequestString

        ' Record caching and status suppression prepare _SCB to collect the reply quietly;
        ' ResetRecords discards anything left from the previous request so the handler sees only
        ' this one's data.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        Dim ServerTask As New ServerTaskInfo
        Dim ServerCmd As New ServerCommandInfo
        ServerTask = New ServerTaskInfo("FAS", "FASTPL", "GENERAL")
        ServerCmd = New ServerCommandInfo(ServerTask, STR_04, STR_01, STR_00, "Y", strInfo)
        ' Presetting a failed result means the caller still gets a failure rather than a stale
        ' value if the handler exits through its Catch block without assigning one.
        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, Nothing)
        'Launch the request
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessModifyPicklistItem
        ' Both handlers are attached before SendCommand so a reply arriving during the send is not
        ' missed; each is detached again by the reply handler itself.
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        SearchSocket.SendCommand(ServerTask, ServerCmd)

        ' Second wait: spins until the reply handler or HandleTimeout sets _IsProcessing to False.
        While _IsProcessing
            Application.DoEvents()
        End While

        ' The result is read before the saved value is put back, because
        ' _addChangeDeleteMasterfileRecord is shared with UpdateIssueApprovals.
        Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Reply handler for ModifyPicklistItem, raised when the reply is complete. It detaches itself
    ''' first so a later request's reply never reaches it. Status STR_03 becomes a success result
    ''' holding the parsed PL_ITEMRecord, and every other status becomes a failure with the reply
    ''' text as message. Every path, including the Catch, clears _IsProcessing so the waiting caller
    ''' resumes.
    ''' </summary>
    Private Shared Sub ProcessModifyPicklistItem(ByVal sender As Object, ByRef MH As MessageHeaderNET,
    ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessModifyPicklistItem
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Select Case MH.strStatus
                Case STR_03 'OK
                    Dim tmpPicklistRecord As New MasterfileBroker.PL_ITEMRecord
                    ' The value returned by Parse is cast back to PL_ITEMRecord; a reply that
                    ' cannot be parsed or cast throws into the Catch, leaving the preset failure
                    ' result.
                    tmpPicklistRecord = CType(tmpPicklistRecord.Parse(strInfo), MasterfileBroker.PL_ITEMRecord)
                    _addChangeDeleteMasterfileRecord =
                        New MasterfileAddChangeDeleteResult(True, Nothing, tmpPicklistRecord)
                    _IsProcessing = False
                ' The server's text in strInfo becomes the error message of the failed result.
                Case Else 'an error occurred
                    _addChangeDeleteMasterfileRecord =
                        New MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
                    _IsProcessing = False
            End Select

        Catch ex As Exception
            ' Clearing the flag here keeps the caller's wait loop from spinning forever after a
            ' parse error.
            _IsProcessing = False
        End Try

    End Sub

    ''' <summary>
    ''' Starts a server job that fills a pick list and returns a ReportRequestResponse with the job
    ''' number plus any job script lines streamed back before completion. It listens on
    ''' NotifyProcessCommand, so its handler sees each intermediate message of the exchange and not
    ''' only the final one.
    ''' </summary>
    Public Shared Function AutofillPickList(ByRef SearchSocket As TELTANORSocketProxy,
                                            ByVal parms As frmPL1200.PL1200RequestParms) _
   As ReportLauncher.ReportRequestResponse

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As ReportLauncher.ReportRequestResponse = _generatePickListResult

        ' A fresh response object must exist before sending because the handler appends script
        ' lines to its JobScriptInfo as STR_02 messages arrive.
        _generatePickListResult = New ReportLauncher.ReportRequestResponse

        Dim strInfo As String = parms.ToServerRequestString
        ' No caching: the data is consumed message by message in the handler rather than read from
        ' _SCB.Records at the end.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessAutofillPickList
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim ServerTask As New ServerTaskInfo
        Dim ServerCmd As New ServerCommandInfo
        ServerTask = New ServerTaskInfo("QFAS", "FASTPL", "GENERAL")
        ServerCmd = New ServerCommandInfo(ServerTask, STR_06, STR_01, STR_00, "Y", strInfo)

        _MySocketProxy.SendCommand(ServerTask, ServerCmd)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As ReportLauncher.ReportRequestResponse = _generatePickListResult
        _generatePickListResult = waitingResult
        Return result

    End Function

    ''' <summary>
    ''' Shared result for AutofillPickList; the handler fills it in place and the function restores
    ''' the previous value after reading it.
    ''' </summary>
    Private Shared _generatePickListResult As ReportLauncher.ReportRequestResponse

    ''' <summary>
    ''' Multi-message handler for AutofillPickList. STR_01 sets the script line width, and STR_02
    ''' appends script text. STR_03 marks success and records the trimmed job number, STR_04
    ''' replaces the result with a new response built from the trimmed text, and any other status
    ''' ends the request with an error message. Only those last three end the exchange, so only they
    ''' detach the handlers and clear _IsProcessing.
    ''' </summary>
    Private Shared Sub ProcessAutofillPickList(ByVal sender As Object, ByRef MH As MessageHeaderNET,
    ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        ' Static, so the width survives between messages and between calls: it starts at 72 once
        ' and afterwards keeps whatever the last STR_01 message set. Each STR_02 block is split
        ' into pieces of this width, each appended as one line.
        Static strcode_length As Integer = 72

        Try
            Select Case MH.strStatus
                Case STR_01
                    ' The width follows __IsQDBI at the moment the STR_01 message arrives: 128
                    ' when set, otherwise 72.
                    strcode_length = If(__IsQDBI, 128, 72)
                Case STR_02
                    Dim strRA() As String = Nothing
                    ' Nothing is split when the message carries no text; the guard below then
                    ' skips the append.
                    If strInfo IsNot Nothing Then strRA = modGlobal.SplitStringIntoFixedSizeStringArray(strInfo, strcode_length)


                    ' A missing or empty split leaves JobScriptInfo unchanged and the request
                    ' still waiting for its final message.
                    If strRA Is Nothing OrElse strRA.Length < 1 Then Exit Select
                    For Each str As String In strRA
                        _generatePickListResult.JobScriptInfo.AppendLine(str)
                    Next

                ' Completion updates the response created by AutofillPickList in place, keeping
                ' every script line already appended.
                Case STR_03
                    RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessAutofillPickList
                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                    With _generatePickListResult
                        .IsOK = True
                        .JobNumber = Trim$(strInfo)
                        .ErrMsg = Nothing
                    End With
                    _IsProcessing = False
                ' STR_04 discards any accumulated script lines by replacing the whole response
                ' object.
                Case STR_04
                    RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessAutofillPickList
                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                    _generatePickListResult = New ReportLauncher.ReportRequestResponse(True, Nothing,
                                                                                       Trim$(strInfo))
                    _IsProcessing = False
                ' An unrecognised status also ends the request, so the caller gets a failure
                ' response instead of waiting on.
                Case Else
                    RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessAutofillPickList
                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                    _generatePickListResult = New ReportLauncher.ReportRequestResponse(False, Nothing,
                    "Unknown server response in ProcessAutofillPickList!!")
                    _IsProcessing = False
            End Select

        Catch ex As Exception
            ' On an exception the exchange is abandoned: handlers are detached, the flag is
            ' cleared, and the caller receives the result object as it stood at that point.
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessAutofillPickList
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _IsProcessing = False
        End Try
    End Sub

#End Region

#Region "Fiscal Year End/Year End"

    ''' <summary>
    ''' Launches the fiscal-year-end journal entry job and returns its job number and script text.
    ''' The flow mirrors AutofillPickList, with the parameters' ToString as the message and options
    ''' STR_06/STR_03 on the FASTCM task.
    ''' </summary>
    Public Shared Function LaunchFYEndJobFY1200(ByRef SearchSocket As TELTANORSocketProxy,
                                              ByVal parms As frmSTRYRE.FY1200RequestParms) _
   As ReportLauncher.ReportRequestResponse
        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As ReportLauncher.ReportRequestResponse = _launchFYEndJobFY1200Result
        _launchFYEndJobFY1200Result = New ReportLauncher.ReportRequestResponse

        Dim strInfo As String = parms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessLaunchFYEndJobFY1200
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim ServerTask As New ServerTaskInfo
        Dim ServerCmd As New ServerCommandInfo
        'Launch Job To do the JE (FY1200)
        ServerTask = New ServerTaskInfo("QFAS", "FASTCM", "GENERAL")
        ServerCmd = New ServerCommandInfo(ServerTask, STR_06, STR_03, STR_00, "Y", strInfo)
        _MySocketProxy.SendCommand(ServerTask, ServerCmd)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As ReportLauncher.ReportRequestResponse = _launchFYEndJobFY1200Result
        _launchFYEndJobFY1200Result = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Shared result for LaunchFYEndJobFY1200, filled in place by its handler and restored to its
    ''' earlier value once read.
    ''' </summary>
    Private Shared _launchFYEndJobFY1200Result As ReportLauncher.ReportRequestResponse
    ''' <summary>
    ''' Follows the same message sequence as ProcessAutofillPickList: STR_01 picks the line width,
    ''' STR_02 streams script lines, and STR_03, STR_04 or any other status ends the exchange. Its
    ''' Static width is separate from the pick-list handler's, so a width set during a pick-list
    ''' request does not carry over here.
    ''' </summary>
    Private Shared Sub ProcessLaunchFYEndJobFY1200(ByVal sender As Object, ByRef MH As MessageHeaderNET,
    ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        Static strcode_length As Integer = 72


        Try
            Select Case MH.strStatus
                Case STR_01
                    strcode_length = If(__IsQDBI, 128, 72)
                Case STR_02
                    Dim strRA() As String = Nothing
                    If strInfo IsNot Nothing Then strRA = modGlobal.SplitStringIntoFixedSizeStringArray(strInfo, strcode_length)

                    If strRA Is Nothing OrElse strRA.Length < 1 Then Exit Select
                    For Each str As String In strRA
                        _launchFYEndJobFY1200Result.JobScriptInfo.AppendLine(str)
                    Next

                Case STR_03
                    RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessLaunchFYEndJobFY1200
                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                    ' Success keeps the script lines collected so far and stores the trimmed job
                    ' number.
                    With _launchFYEndJobFY1200Result
                        .IsOK = True
                        .JobNumber = Trim$(strInfo)
                        .ErrMsg = Nothing
                    End With
                    RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessLaunchFYEndJobFY1200
                    _IsProcessing = False
                Case STR_04
                    RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessLaunchFYEndJobFY1200
                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                    _launchFYEndJobFY1200Result = New ReportLauncher.ReportRequestResponse(True, Nothing,
                                                                                       Trim$(strInfo))
                    _IsProcessing = False
                Case Else
                    RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessLaunchFYEndJobFY1200
                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                    _launchFYEndJobFY1200Result = New ReportLauncher.ReportRequestResponse(False, Nothing,
                    "Unknown server response in ProcessRequestReport()!!")
                    _IsProcessing = False

            End Select

        Catch ex As Exception
            ' An exception ends the wait with the result as it stood, so IsOK holds whatever it
            ' held when the failure occurred.
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessLaunchFYEndJobFY1200
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _IsProcessing = False
        End Try



    End Sub

#End Region

#Region "Purchase Orders"

#Region "Screen Level"

    ''' <summary>
    ''' Asks the server to validate warehouse parameters and returns a ValidateWHParmsResult: built
    ''' with Nothing on success, or with the server's message on a validation error. Any other
    ''' status, an exception, or a reply that never sets the field leaves the return value Nothing.
    ''' Callers therefore have to check for Nothing as well as for a message.
    ''' </summary>
    Public Shared Function ValidateWHParmsInfo(ByRef SearchSocket As TELTANORSocketProxy,
                                               parms As ValidateWHParmsInfoGetParms) _
    As ValidateWHParmsResult
        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As ValidateWHParmsResult = _ValidateWHParmsInfoResult
        Dim strInfo As String = parms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateWHParmsInfo
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' Cleared before sending so that only this request's handler can produce a non-Nothing
        ' result.
        _ValidateWHParmsInfoResult = Nothing
        Dim ServerTask As New ServerTaskInfo
        Dim ServerCmd As New ServerCommandInfo
        ServerTask = New ServerTaskInfo("FAS", "FASTAC", "GENERAL")
        ServerCmd = New ServerCommandInfo(ServerTask, STR_02, STR_02, STR_00, "Y", strInfo)
        SearchSocket.SendCommand(ServerTask, ServerCmd)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As ValidateWHParmsResult = _ValidateWHParmsInfoResult
        _ValidateWHParmsInfoResult = waitingResult
        Return result
    End Function

    Private Shared _ValidateWHParmsInfoResult As ValidateWHParmsResult
    ''' <summary>
    ''' Reply handler for ValidateWHParmsInfo; it detaches itself and HandleTimeout before looking
    ''' at the status, and every path clears _IsProcessing.
    ''' </summary>
    Private Shared Sub ProcessValidateWHParmsInfo(ByVal sender As Object, ByRef MH As MessageHeaderNET,
    ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessValidateWHParmsInfo
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Select Case MH.strStatus
                Case STR_03 'OK
                    _ValidateWHParmsInfoResult = New ValidateWHParmsResult(Nothing)
                    _IsProcessing = False
                Case STR_04 'Error in validation
                    _ValidateWHParmsInfoResult = New ValidateWHParmsResult(strInfo)
                    _IsProcessing = False
                ' Unknown status: the result stays Nothing.
                Case Else
                    _IsProcessing = False

            End Select
        Catch ex As Exception
            _IsProcessing = False
        End Try

    End Sub

    ''' <summary>
    ''' Fetches the open fiscal year information. It returns an OpenFYInfo built from the reply text
    ''' on status STR_03, and Nothing in every other case, including STR_04, which carries no
    ''' message back to the caller.
    ''' </summary>
    Public Shared Function GetOpenFYInfo(ByRef SearchSocket As TELTANORSocketProxy,
                                         searchParms As OpenFYInfoGetParms) As OpenFYInfo
        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As OpenFYInfo = _GetOpenFYInfoResult
        Dim strInfo As String = searchParms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetOpenFYInfo
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' Reset to Nothing so a failed request cannot return a value left by an earlier call.
        _GetOpenFYInfoResult = Nothing
        Dim ServerTask As New ServerTaskInfo
        Dim ServerCmd As New ServerCommandInfo
        ServerTask = New ServerTaskInfo("FAS", "FASTCM", "GENERAL")
        ServerCmd = New ServerCommandInfo(ServerTask, STR_06, STR_01, STR_00, "Y", strInfo)
        SearchSocket.SendCommand(ServerTask, ServerCmd)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As OpenFYInfo = _GetOpenFYInfoResult
        _GetOpenFYInfoResult = waitingResult
        Return result
    End Function

    Private Shared _GetOpenFYInfoResult As OpenFYInfo
    ''' <summary>
    ''' Reply handler for GetOpenFYInfo: only status STR_03 produces a value, built by passing the
    ''' raw reply text to the OpenFYInfo constructor.
    ''' </summary>
    Private Shared Sub ProcessGetOpenFYInfo(ByVal sender As Object, ByRef MH As MessageHeaderNET,
    ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetOpenFYInfo
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Select Case MH.strStatus
                Case STR_03 'OK
                    _GetOpenFYInfoResult = New OpenFYInfo(strInfo)
                    _IsProcessing = False
                ' STR_04 and any other status only release the waiting caller, leaving the result
                ' Nothing.
                Case STR_04 'Error in validation
                    _IsProcessing = False
                Case Else
                    _IsProcessing = False
            End Select
        Catch ex As Exception
            _IsProcessing = False
        End Try

    End Sub

    ''' <summary>
    ''' Fetches year-end record counts the same way GetOpenFYInfo fetches the open fiscal year, with
    ''' option STR_02 instead of STR_01. The result is Nothing unless the server answers STR_03.
    ''' </summary>
    Public Shared Function GetYearEndRecCountInfo(ByRef SearchSocket As TELTANORSocketProxy,
                                                  searchParms As YearEndRecCountInfoGetParms) _
    As YearEndRecCountInfo
        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As YearEndRecCountInfo = _GetYearEndRecCountInfoResult
        Dim strInfo As String = searchParms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetYearEndRecCountInfo
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _GetYearEndRecCountInfoResult = Nothing
        Dim ServerTask As New ServerTaskInfo
        Dim ServerCmd As New ServerCommandInfo
        ServerTask = New ServerTaskInfo("FAS", "FASTCM", "GENERAL")
        ServerCmd = New ServerCommandInfo(ServerTask, STR_06, STR_02, STR_00, "Y", strInfo)
        SearchSocket.SendCommand(ServerTask, ServerCmd)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As YearEndRecCountInfo = _GetYearEndRecCountInfoResult
        _GetYearEndRecCountInfoResult = waitingResult
        Return result
    End Function

    Private Shared _GetYearEndRecCountInfoResult As YearEndRecCountInfo
    ''' <summary>
    ''' Reply handler for GetYearEndRecCountInfo; STR_03 builds the result from the reply text, and
    ''' every other outcome leaves it Nothing.
    ''' </summary>
    Private Shared Sub ProcessGetYearEndRecCountInfo(ByVal sender As Object, ByRef MH As MessageHeaderNET,
    ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetYearEndRecCountInfo
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Select Case MH.strStatus
                Case STR_03 'OK
                    _GetYearEndRecCountInfoResult = New YearEndRecCountInfo(strInfo)
                    _IsProcessing = False
                Case STR_04 'Error in validation
                    _IsProcessing = False
                Case Else
                    _IsProcessing = False
            End Select
        Catch ex As Exception
            _IsProcessing = False
        End Try

    End Sub

#End Region

#End Region

#Region "Issue Approvals Interface"

    ''' <summary>
    ''' Fetches issue header records awaiting approval and returns them as an array. It returns
    ''' Nothing when the server reports an error, sends no records, or sends records that do not
    ''' parse.
    ''' </summary>
    Public Shared Function GetIssueHeaderRecordsForApproval(ByRef SearchSocket As TELTANORSocketProxy,
                                                            searchParms As IssueApprovalsSearchParms) _
    As ISSUERecord()

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As ISSUERecord() = _GetIssueHeaderRecords
        Dim strInfo As String = searchParms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetIssueHeaderRecordsForApproval
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' A one-element array holding a blank ISSUERecord is seeded here. Its DatabaseName and
        ' RecordName label the command, and the handler parses through that same element. The
        ' seeding must therefore happen before SendCommand.
        _GetIssueHeaderRecords = New ISSUERecord() {New ISSUERecord()}
        Dim ServerTask As New ServerTaskInfo
        Dim ServerCmd As New ServerCommandInfo
        ServerTask = New ServerTaskInfo("FAS", "FASTISS", "GENERAL")
        ServerCmd = New ServerCommandInfo(ServerTask, STR_13, STR_01, STR_00, "Y", strInfo)
        ' The command carries the database and record names taken from the blank record.
        ServerCmd.DatabaseName = _GetIssueHeaderRecords(0).DatabaseName
        ServerCmd.RecordName = _GetIssueHeaderRecords(0).RecordName
        SearchSocket.SendCommand(ServerTask, ServerCmd)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As ISSUERecord() = _GetIssueHeaderRecords
        _GetIssueHeaderRecords = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Reply handler for GetIssueHeaderRecordsForApproval. Records are collected in _SCB's record
    ''' cache, which is why the request turns on CACHE_RECORDS. When the reply completes, the
    ''' handler reads them all at once, parses them through the seeded record, and copies the parsed
    ''' records into a new ISSUERecord array.
    ''' </summary>
    Private Shared Sub ProcessGetIssueHeaderRecordsForApproval(ByVal sender As Object, ByRef MH As MessageHeaderNET,
    ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetIssueHeaderRecordsForApproval
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Select Case MH.strStatus
                Case STR_03
                    ' _SCB.Records holds the cached raw record strings of this reply; ResetRecords
                    ' in the request cleared older ones.
                    Dim strArr() As String = _SCB.Records

                    If strArr Is Nothing Then
                        _GetIssueHeaderRecords = Nothing
                        _IsProcessing = False
                        Exit Sub
                    End If

                    ' A first element of Nothing counts as no records, the same as a missing
                    ' array.
                    If strArr(LBound(strArr)) Is Nothing Then
                        _GetIssueHeaderRecords = Nothing
                        _IsProcessing = False
                        Exit Sub
                    End If

                    ' The seeded blank record at index 0 acts as the parser, so the field must
                    ' still hold the seeded array at this point.
                    Dim tmpRecordArr() As MasterfileRecordBase = _GetIssueHeaderRecords(0).ParseMultipleIssueHeaderRecords(strArr)

                    If tmpRecordArr Is Nothing Then
                        _GetIssueHeaderRecords = Nothing
                        _IsProcessing = False
                        Exit Sub
                    End If

                    ' Same empty check on the parsed array: a missing array or a first entry of
                    ' Nothing yields Nothing.
                    If tmpRecordArr(LBound(tmpRecordArr)) Is Nothing Then
                        _GetIssueHeaderRecords = Nothing
                        _IsProcessing = False
                        Exit Sub
                    End If

                    ' ReDim replaces the seeded array with one slot per parsed record; for
                    ' example, three parsed records give indices 0 to 2.
                    ReDim _GetIssueHeaderRecords(tmpRecordArr.Length - 1)
                    Dim i As Integer = 0
                    ' Each element is cast to ISSUERecord as it is read; an element of another
                    ' type throws, and the Catch then returns Nothing.
                    For Each rec As MasterfileBroker.ISSUERecord In tmpRecordArr
                        _GetIssueHeaderRecords(i) = rec
                        i += 1
                    Next

                    _IsProcessing = False
                Case STR_04
                    _GetIssueHeaderRecords = Nothing
                    _IsProcessing = False
                Case Else
                    _GetIssueHeaderRecords = Nothing
                    _IsProcessing = False
            End Select
        Catch ex As Exception
            ' Any failure, including a bad cast partway through the copy, returns Nothing rather
            ' than a partly filled array.
            _GetIssueHeaderRecords = Nothing
            _IsProcessing = False
        End Try

    End Sub

    ''' <summary>
    ''' Sends approval updates as a multi-message exchange. An opening message (status STR_01, no
    ''' text) goes first, then one message per item (status STR_02), then a closing message (status
    ''' STR_03). The result comes back through _addChangeDeleteMasterfileRecord, which is shared
    ''' with ModifyPicklistItem.
    ''' </summary>
    Public Shared Function UpdateIssueApprovals(ByRef SearchSocket As TELTANORSocketProxy,
                                                ByVal Parms As IssueApprovalsUpdateParms) _
   As MasterfileBroker.MasterfileAddChangeDeleteResult

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim strInfo As String = Nothing

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        Dim ServerTask As New ServerTaskInfo
        Dim ServerCmd As New ServerCommandInfo
        ServerTask = New ServerTaskInfo("FAS", "FASTISS", "GENERAL")
        ' Opening message: option STR_02 with status STR_01 and a message of Nothing.
        ServerCmd = New ServerCommandInfo(ServerTask, STR_13, STR_02, STR_01, "Y", strInfo)
        SearchSocket.SendCommand(ServerTask, ServerCmd)
        ' With no items, only the opening and closing messages are sent.
        If Parms.ItemCount > 0 Then
            For Each item As IssueApprovalsUpdateDef In Parms.Items
                ' ServerCmd is reused for every item, so each field is set again on each pass
                ' instead of relying on what the previous send left in it.
                ServerCmd.CMD = STR_13
                ServerCmd.OPT = STR_02
                ServerCmd.Status = STR_02
                ServerCmd.Message = item.ToString
                ' Each item message declares one record whose size comes from
                ' IssueApprovalsUpdateDef.SIZE; both numbers are formatted by
                ' GetFormattedNumericValue with the same arguments.
                ServerCmd.RecordSize = modGlobal.GetFormattedNumericValue(IssueApprovalsUpdateDef.SIZE, 0, 4, False)
                ServerCmd.NumberOfRecords = modGlobal.GetFormattedNumericValue(1.ToString, 0, 4, False)
                SearchSocket.SendCommand(ServerTask, ServerCmd)
            Next
        End If

        ' Failure is preset, as in ModifyPicklistItem, so the caller never sees an earlier
        ' request's result if the handler assigns none.
        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, Nothing)
        'Launch the request
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateIssueApprovals
        ' The handlers are attached only now, after the opening and item messages have gone out
        ' and just before the closing message.
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' Closing message: status STR_03 with an empty message, after which the caller waits for
        ' the handler to release _IsProcessing.
        ServerCmd = New ServerCommandInfo(ServerTask, STR_13, STR_02, STR_03, "Y", "")
        SearchSocket.SendCommand(ServerTask, ServerCmd)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result
    End Function

#End Region

End Class

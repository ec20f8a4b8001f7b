Imports System.Data.SqlClient
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class MasterfileBroker


    Private Const STR_11 As String = "11"
    Private Const STR_14 As String = "14"

    Private Shared _GetBackIssueItemRecords() As MasterfileBroker.BACK_ISSUERecord
    Private Shared _GetIssueItemLine As MasterfileBroker.ISSUE_ITEMRecord
    Private Shared _GetIssueBackIssueCountsInfo As MasterfileBroker.IssueBackIssueCountsInfo

#Region "BACK_ISSUE MasterFile Maintenance Functions - Spawned Thread Logic"

    ''' <summary>
    ''' Sends a request to the Load Balancer object to execute a data retrieval task to get the back issue records.
    ''' </summary>
    Public Shared Function GetBackIssueRecords(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As MasterfileBroker.MasterfileGetParms.BackIssuesGetParms) As MasterfileBroker.BACK_ISSUERecord()

        ' Wait for any earlier request to finish before claiming the shared state. DoEvents keeps
        ' the Windows Forms message loop running, so the earlier request's handler can run and
        ' clear the flag. The call blocks its caller but not the UI.
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        _IsProcessing = True
        ' A request started by a UI event while another waited puts that one's result back
        ' before it returns.
        Dim waitingResult As MasterfileBroker.BACK_ISSUERecord() = _GetBackIssueItemRecords

        Dim SearchOptsStr As String = searchParms.ToString()

        ' Records are cached so the handler can read the whole answer from _SCB.Records.
        ' ResetRecords drops the previous request's records so they are not parsed as this answer.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        'Catch the event from the sub that gets the records.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessGetBackIssueRecords
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

        ' A one-element array holding a blank record. Its DatabaseName and RecordName fill the
        ' command below, and the handler calls its parse method. On a "03" answer with data it is
        ' replaced by the parsed records. On "04" or empty data it becomes Nothing, so callers
        ' must check for Nothing.
        _GetBackIssueItemRecords = {New MasterfileBroker.BACK_ISSUERecord}


        Dim ThisServerTaskInfo As New ServerTaskInfo
        Dim ThisServerCommandInfo As New ServerCommandInfo
        ThisServerTaskInfo = New ServerTaskInfo("FAS", "FASTISS", "GENERAL")
        ThisServerCommandInfo = New ServerCommandInfo(ThisServerTaskInfo,
                                                      STR_11,
                                                      STR_01,
                                                      STR_00,
                                                      "Y", SearchOptsStr)
        ThisServerCommandInfo.DatabaseName = _GetBackIssueItemRecords(0).DatabaseName
        ThisServerCommandInfo.RecordName = _GetBackIssueItemRecords(0).RecordName

        'Do the actual BACK_ISSUE_ITEM record request here.

        'Finally...send the command and the parameters.
        SearchSocket.SendCommand(ThisServerTaskInfo, ThisServerCommandInfo)

        'Wait for the busy thread to allow us to continue. (Timeouts will also free up the thread.)
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        Try
            ' Removes the handlers again for the path where the receive handler never ran.
            ' Removing a handler that is already detached has no effect.
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessGetBackIssueRecords
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

        Catch ex As Exception

        End Try

        Dim result As MasterfileBroker.BACK_ISSUERecord() = _GetBackIssueItemRecords
        _GetBackIssueItemRecords = waitingResult
        Return result

    End Function

    ''' <summary>
    ''' Used to capture event notification that the LB is finished getting the BACK_ISSUE_ITEM record.
    ''' </summary>
    ''' <param name="sender">Value representing the object from which the event is being triggered from.</param>
    ''' <param name="MH" >Message header ByRef object that contains information about the transaction.</param>
    ''' <param name="strInfo">The output from the transactions.</param>
    Private Shared Sub ProcessGetBackIssueRecords(ByVal sender As Object,
                                                  ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                  ByVal strInfo As String,
                                                  ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Try
            ' Each handler detaches itself first, so answers to later requests do not reach it.
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessGetBackIssueRecords
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

            ' "03" is the success status with records in the cache. Any other status is treated as
            ' no result.
            Select Case MH.strStatus
                Case STR_03
                    Dim ReceivedValues() As String = EntryPoint._SCB.Records
                    If ReceivedValues Is Nothing Then
                        _GetBackIssueItemRecords = Nothing
                        _IsProcessing = False
                        Exit Sub
                    End If

                    ' An array whose first slot is empty is treated the same as no data.
                    If ReceivedValues(LBound(ReceivedValues)) Is Nothing Then
                        _GetBackIssueItemRecords = Nothing
                        _IsProcessing = False
                        Exit Sub
                    End If
                    Dim ReturnedRecords() As MasterfileRecordBase = _GetBackIssueItemRecords(0).ParseMultipleBackIssueItemRecords(ReceivedValues)

                    If ReturnedRecords Is Nothing Then
                        _GetBackIssueItemRecords = Nothing
                        _IsProcessing = False
                        Exit Sub
                    End If

                    If ReturnedRecords(LBound(ReturnedRecords)) Is Nothing Then
                        _GetBackIssueItemRecords = Nothing
                        _IsProcessing = False
                        Exit Sub
                    End If

                    ' The array is sized to the parsed count, so three parsed records fill indices
                    ' 0 to 2. Every parsed record must be a BACK_ISSUERecord for the cast to
                    ' succeed.
                    ReDim _GetBackIssueItemRecords((ReturnedRecords.Length - 1))
                    Dim i As Integer = 0
                    For Each thisMasterfileRecordBase As MasterfileRecordBase In ReturnedRecords
                        _GetBackIssueItemRecords(i) = CType(thisMasterfileRecordBase, BACK_ISSUERecord)
                        i += 1
                    Next

                    _IsProcessing = False
                Case Else
                    _GetBackIssueItemRecords = Nothing
                    _IsProcessing = False
            End Select

        Catch ex As Exception
            _GetBackIssueItemRecords = Nothing
            _IsProcessing = False
        End Try
    End Sub

#End Region

#Region "BACK_ISSUE_ITEM MasterFile Maintenance Functions - Spawned Thread Logic"

    ''' <summary>
    ''' Sends a request to the Load Balancer object to post an issue back.
    ''' </summary>
    Public Shared Function PostIssueBack(ByRef SearchSocket As TELTANORSocketProxy, ByVal Parms As MasterfileBroker.IssueBackPostingRequestParms) As MasterfileBroker.MasterfileAddChangeDeleteResult

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        _IsProcessing = True
        Dim waitingResult As MasterfileBroker.MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim RequestBuffer As String = Parms.ToString()

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        Dim ThisServerTaskInfo As New ServerTaskInfo
        Dim ThisServerCommandInfo As New ServerCommandInfo
        ThisServerTaskInfo = New ServerTaskInfo("FAS", "FASTISS", "GENERAL")
        ThisServerCommandInfo = New ServerCommandInfo(ThisServerTaskInfo,
                                                      STR_11,
                                                      STR_02,
                                                      STR_00, "Y", RequestBuffer)
        ' RecordSize carries the length of the request buffer. NumberOfRecords is 1 because the
        ' whole request goes as one buffer.
        ThisServerCommandInfo.RecordSize = GetFormattedNumericValue(RequestBuffer.Length, 0, 4, False)
        ThisServerCommandInfo.NumberOfRecords = GetFormattedNumericValue(1.ToString(), 0, 4, False)

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessPostIssueBack
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

        ' The default result is a failure with no message. A handler that never runs leaves the
        ' caller with a failed result, not the previous call's result.
        _addChangeDeleteMasterfileRecord = New MasterfileBroker.MasterfileAddChangeDeleteResult(False, Nothing, Nothing)

        'Finally...send the command and the parameters.
        SearchSocket.SendCommand(ThisServerTaskInfo, ThisServerCommandInfo)

        'Wait for the busy thread to allow us to continue. (Timeouts will also free up the thread.)
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result

    End Function

    ''' <summary>
    ''' Used to capture event notification that the LB is finished processing the issue back posting request.
    ''' </summary>
    ''' <param name="sender">Value representing the object from which the event is being triggered from.</param>
    ''' <param name="MH" >Message header ByRef object that contains information about the transaction.</param>
    ''' <param name="strInfo">The output from the transactions.</param>
    Private Shared Sub ProcessPostIssueBack(ByVal sender As Object,
                                            ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                            ByVal strInfo As String,
                                            ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessPostIssueBack
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

            Select Case MH.strStatus
                Case STR_03
                    _addChangeDeleteMasterfileRecord = New MasterfileBroker.MasterfileAddChangeDeleteResult(True, Nothing, Nothing)
                    _IsProcessing = False
                Case Else
                    ' Any status other than "03" is a failure, with the server's text in strInfo
                    ' carried as the message.
                    _addChangeDeleteMasterfileRecord = New MasterfileBroker.MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
                    _IsProcessing = False
            End Select

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sends an outstanding back-issue cancel and waits for the answer. The request is built like
    ''' PostIssueBack's and differs only in the option code "03".
    ''' </summary>
    Public Shared Function CancelOutstandingBI(ByRef SearchSocket As TELTANORSocketProxy, ByVal Parms As MasterfileBroker.IssueBackPostingRequestParms) As MasterfileBroker.MasterfileAddChangeDeleteResult

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        _IsProcessing = True
        Dim waitingResult As MasterfileBroker.MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim RequestBuffer As String = Parms.ToString()

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        Dim ThisServerTaskInfo As New ServerTaskInfo
        Dim ThisServerCommandInfo As New ServerCommandInfo
        ThisServerTaskInfo = New ServerTaskInfo("FAS", "FASTISS", "GENERAL")
        ThisServerCommandInfo = New ServerCommandInfo(ThisServerTaskInfo,
                                                      STR_11,
                                                      STR_03,
                                                      STR_00, "Y", RequestBuffer)
        ThisServerCommandInfo.RecordSize = GetFormattedNumericValue(RequestBuffer.Length, 0, 4, False)
        ThisServerCommandInfo.NumberOfRecords = GetFormattedNumericValue(1.ToString(), 0, 4, False)

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessCancelOutstandingBI
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

        _addChangeDeleteMasterfileRecord = New MasterfileBroker.MasterfileAddChangeDeleteResult(False, Nothing, Nothing)

        'Finally...send the command and the parameters.
        SearchSocket.SendCommand(ThisServerTaskInfo, ThisServerCommandInfo)

        'Wait for the busy thread to allow us to continue. (Timeouts will also free up the thread.)
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result

    End Function

    ''' <summary>
    ''' Used to capture event notification that the LB is finished processing the cancel request for outstanding back issues.
    ''' </summary>
    ''' <param name="sender">Value representing the object from which the event is being triggered from.</param>
    ''' <param name="MH" >Message header ByRef object that contains information about the transaction.</param>
    ''' <param name="strInfo">The output from the transactions.</param>
    Private Shared Sub ProcessCancelOutstandingBI(ByVal sender As Object,
                                                  ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                  ByVal strInfo As String,
                                                  ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessCancelOutstandingBI
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

            Select Case MH.strStatus
                Case STR_03
                    _addChangeDeleteMasterfileRecord = New MasterfileBroker.MasterfileAddChangeDeleteResult(True, Nothing, Nothing)
                    _IsProcessing = False
                Case Else
                    _addChangeDeleteMasterfileRecord = New MasterfileBroker.MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
                    _IsProcessing = False
            End Select

        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "ISSUE_ITEM MasterFile Maintenance Functions - Spawned Thread Logic"

    ''' <summary>
    ''' Requests issue item lines and returns the first one, or Nothing when the answer is not "03"
    ''' or carries no parsable record.
    ''' </summary>
    Public Shared Function GetIssueItemLine(ByRef SearchSocket As TELTANORSocketProxy, parms As MasterfileBroker.MasterfileGetParms.IssueItemLineGetParms) As MasterfileBroker.ISSUE_ITEMRecord

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        _IsProcessing = True
        Dim waitingResult As MasterfileBroker.ISSUE_ITEMRecord = _GetIssueItemLine

        Dim SearchOptsStr As String = parms.ToString()

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessGetIssueItemLine
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

        ' Cleared so that a failed or empty answer returns Nothing rather than the previous call's
        ' item line.
        _GetIssueItemLine = Nothing

        Dim ThisServerTaskInfo As New ServerTaskInfo
        Dim ThisServerCommandInfo As New ServerCommandInfo
        ThisServerTaskInfo = New ServerTaskInfo("FAS", "FASTISS", "GENERAL")
        ThisServerCommandInfo = New ServerCommandInfo(ThisServerTaskInfo,
                                                      STR_03,
                                                      STR_02,
                                                      STR_00, "Y", SearchOptsStr)

        'Finally...send the command and the parameters.
        SearchSocket.SendCommand(ThisServerTaskInfo, ThisServerCommandInfo)

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Dim result As MasterfileBroker.ISSUE_ITEMRecord = _GetIssueItemLine
        _GetIssueItemLine = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Used to capture event notification that the LB is finished getting the ISSUE_ITEM record.
    ''' </summary>
    ''' <param name="sender">Value representing the object from which the event is being triggered from.</param>
    ''' <param name="MH" >Message header ByRef object that contains information about the transaction.</param>
    ''' <param name="strInfo">The output from the transactions.</param>
    Private Shared Sub ProcessGetIssueItemLine(ByVal sender As Object,
                                               ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                               ByVal strInfo As String,
                                               ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessGetIssueItemLine
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

            Select Case MH.strStatus
                Case STR_03
                    'Do any other needed process for asserting the command buffer is OK to process.
                    Dim ReceivedValues() As String = EntryPoint._SCB.Records
                    If ReceivedValues Is Nothing Then
                        _IsProcessing = False
                        Exit Sub
                    End If
                    If ReceivedValues(LBound(ReceivedValues)) Is Nothing Then
                        _IsProcessing = False
                        Exit Sub
                    End If
                    ' Only the first parsed record is kept. A parse or cast error is swallowed and
                    ' the result stays Nothing.
                    Try
                        Dim ReturnedRecords() As MasterfileRecordBase = (New MasterfileBroker.ISSUE_ITEMRecord).ParseMultipleIssueItemRecords(ReceivedValues)
                        _GetIssueItemLine = CType(ReturnedRecords(0), MasterfileBroker.ISSUE_ITEMRecord)
                    Catch ex As Exception

                    End Try
                    _IsProcessing = False
                Case Else
                    'The routine that called this function can check for a value of NOTHING as signaling a failure.
                    _IsProcessing = False
            End Select

        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "ISSUE MasterFile Maintenance Functions - Spawned Thread Logic"

    ''' <summary>
    ''' Adds or changes an issue record together with its item lines. Success returns the record
    ''' parsed from the server answer.
    ''' </summary>
    Public Shared Function AddChangeIssueRecord(ByRef SearchSocket As TELTANORSocketProxy, ByVal Parms As MasterfileBroker.ISSUERecord, ByVal sampleObjectInstance As MasterfileRecordBase, commitOp As MasterfileBroker.MasterfileCommitOperation) As MasterfileBroker.MasterfileAddChangeDeleteResult

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        _IsProcessing = True
        Dim waitingResult As MasterfileBroker.MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim RequestBuffer As String = Parms.ToString()

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        Dim ThisServerTaskInfo As New ServerTaskInfo
        Dim ThisServerCommandInfo As New ServerCommandInfo

        ' ServerOP stays Nothing for any commitOp other than Add or Change. Deletes go through
        ' DeleteIssueRecord.
        Dim ServerOP As String = Nothing
        Select Case commitOp
            Case MasterfileCommitOperation.Add
                ServerOP = STR_01
            Case MasterfileCommitOperation.Change
                ServerOP = STR_02
        End Select

        ThisServerTaskInfo = New ServerTaskInfo("FAS", "FASTISS", "GENERAL")
        ' An issue is committed as a sequence on one command: a header send with status "01"
        ' carrying the issue record, one send per item line with status "02", then a closing send
        ' with status "03" and an empty message. The answer is awaited only after the closing
        ' send.
        ThisServerCommandInfo = New ServerCommandInfo(ThisServerTaskInfo,
                                                      STR_04,
                                                      ServerOP,
                                                      STR_01, "Y", "")
        ThisServerCommandInfo.DatabaseName = sampleObjectInstance.DatabaseName
        ThisServerCommandInfo.RecordName = sampleObjectInstance.RecordName
        ThisServerCommandInfo.RecordSize = GetFormattedNumericValue(sampleObjectInstance.Size.ToString(), 0, 4, False)
        ThisServerCommandInfo.NumberOfRecords = GetFormattedNumericValue(1.ToString(), 0, 4, False)

        ' The issue record is padded with spaces to the ISSUE size for the server's data type.
        ' That size can differ from sampleObjectInstance.Size, which is what RecordSize reports.
        ThisServerCommandInfo.Message = CoreRoutines.GetFixedLengthString(RequestBuffer, STRSYS.ISSUE.GetSize(EntryPoint._MySocketProxy.ServerDataType), " "c, True)

        SearchSocket.SendCommand(ThisServerTaskInfo, ThisServerCommandInfo)

        ' ThisServerCommandInfo is reused for every send, and each item send overwrites
        ' DatabaseName and RecordName. The closing send at 441 therefore carries the last item
        ' line's names, or the issue's names when ItemRecords is Nothing or empty.
        If (Parms.ItemRecords IsNot Nothing) Then
            For Each ThisIssueItemRecord As MasterfileBroker.ISSUE_ITEMRecord In Parms.ItemRecords
                ThisServerCommandInfo.CMD = STR_04
                ThisServerCommandInfo.OPT = ServerOP
                ThisServerCommandInfo.Status = STR_02
                ThisServerCommandInfo.DatabaseName = ThisIssueItemRecord.DatabaseName
                ThisServerCommandInfo.RecordName = ThisIssueItemRecord.RecordName
                ThisServerCommandInfo.RecordSize = GetFormattedNumericValue(MasterfileBroker.ISSUE_ITEMRecord.ADDREQUESTBUFFERSIZE, 0, 4, False)
                ThisServerCommandInfo.NumberOfRecords = GetFormattedNumericValue(1.ToString(), 0, 4, False)
                ' Each item line is padded to ADDREQUESTBUFFERSIZE, the same value sent as its
                ' RecordSize, so the declared and actual lengths match.
                ThisServerCommandInfo.Message = CoreRoutines.GetFixedLengthString(ThisIssueItemRecord.ToAddRequestString(), MasterfileBroker.ISSUE_ITEMRecord.ADDREQUESTBUFFERSIZE, " "c, True)
                SearchSocket.SendCommand(ThisServerTaskInfo, ThisServerCommandInfo)
            Next
        End If

        ' The result is preloaded with sampleObjectInstance so the handler can call Parse on it to
        ' build the returned record from the server text. Setting it after the header and item
        ' sends is safe because no handler is attached yet.
        _addChangeDeleteMasterfileRecord = New MasterfileBroker.MasterfileAddChangeDeleteResult(False, Nothing, sampleObjectInstance)

        ThisServerCommandInfo.CMD = STR_04
        ThisServerCommandInfo.OPT = ServerOP
        ThisServerCommandInfo.Status = STR_03
        ThisServerCommandInfo.Message = ""


        ' Handlers are attached only before the closing send. The header and item sends go out
        ' with no completion handler attached by this method.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessAddChangeIssueRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

        'Finally...send the command and the parameters.
        SearchSocket.SendCommand(ThisServerTaskInfo, ThisServerCommandInfo)

        'Wait for the busy thread to allow us to continue. (Timeouts will also free up the thread.)
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        ' For an Add, a result with no record gets the submitted Parms as its record. The failure
        ' branch sets the record to Nothing, so Parms is attached there as well.
        If commitOp = MasterfileCommitOperation.Add Then
            If _addChangeDeleteMasterfileRecord.UpdatedOrAddedOrDeletedRecord Is Nothing Then
                _addChangeDeleteMasterfileRecord.UpdatedOrAddedOrDeletedRecord = Parms
            End If
        End If

        Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result

    End Function

    ''' <summary>
    ''' Used to capture event notification that the LB is finished processing the Add/Change request for the ISSUE record.
    ''' </summary>
    ''' <param name="sender">Value representing the object from which the event is being triggered from.</param>
    ''' <param name="MH" >Message header ByRef object that contains information about the transaction.</param>
    ''' <param name="strInfo">The output from the transactions.</param>
    Private Shared Sub ProcessAddChangeIssueRecord(ByVal sender As Object,
                                                   ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                   ByVal strInfo As String,
                                                   ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessAddChangeIssueRecord
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

            Select Case MH.strStatus
                Case STR_03
                    'Do any other needed process for asserting the command buffer is OK to process.
                    _addChangeDeleteMasterfileRecord = New MasterfileBroker.MasterfileAddChangeDeleteResult(True, Nothing, _addChangeDeleteMasterfileRecord.UpdatedOrAddedOrDeletedRecord.Parse(strInfo))
                Case Else
                    _addChangeDeleteMasterfileRecord = New MasterfileBroker.MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
            End Select

        Catch ex As Exception
        Finally
            ' Clearing the flag in Finally means the waiting caller resumes once this handler
            ' runs, even if Parse throws.
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends an issue delete request and waits for the answer. The result carries success or the
    ''' server's message and no record.
    ''' </summary>
    Public Shared Function DeleteIssueRecord(ByRef SearchSocket As TELTANORSocketProxy, ByVal Parms As MasterfileBroker.DeleteIssueRequestParms) As MasterfileBroker.MasterfileAddChangeDeleteResult

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        _IsProcessing = True
        Dim waitingResult As MasterfileBroker.MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim RequestBuffer As String = Parms.ToString()

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        Dim ThisServerTaskInfo As New ServerTaskInfo
        Dim ThisServerCommandInfo As New ServerCommandInfo
        ThisServerTaskInfo = New ServerTaskInfo("FAS", "FASTISS", "GENERAL")
        ' Delete passes the request buffer through the constructor and sets no RecordSize or
        ' NumberOfRecords, unlike the posting calls.
        ThisServerCommandInfo = New ServerCommandInfo(ThisServerTaskInfo,
                                                      STR_05,
                                                      STR_01,
                                                      STR_00, "Y", RequestBuffer)

        _addChangeDeleteMasterfileRecord = New MasterfileBroker.MasterfileAddChangeDeleteResult(False, Nothing, Nothing)
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessDeleteIssueRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

        'Finally...send the command and the parameters.
        SearchSocket.SendCommand(ThisServerTaskInfo, ThisServerCommandInfo)

        'Wait for the busy thread to allow us to continue. (Timeouts will also free up the thread.)
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result

    End Function

    ''' <summary>
    ''' Used to capture event notification that the LB is finished processing the Delete request for the ISSUE record.
    ''' </summary>
    ''' <param name="sender">Value representing the object from which the event is being triggered from.</param>
    ''' <param name="MH" >Message header ByRef object that contains information about the transaction.</param>
    ''' <param name="strInfo">The output from the transactions.</param>
    Private Shared Sub ProcessDeleteIssueRecord(ByVal sender As Object,
                                                ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                ByVal strInfo As String,
                                                ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessDeleteIssueRecord
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

            Select Case MH.strStatus
                Case STR_03
                    _addChangeDeleteMasterfileRecord = New MasterfileBroker.MasterfileAddChangeDeleteResult(True, Nothing, Nothing)
                    _IsProcessing = False
                Case Else
                    _addChangeDeleteMasterfileRecord = New MasterfileBroker.MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
                    _IsProcessing = False
            End Select

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Requests back-issue counts for an issue. Returns Nothing when the server answer is not "03",
    ''' carries no data, or fails to parse.
    ''' </summary>
    Public Shared Function GetIssueBackIssueCountsInfo(ByRef SearchSocket As TELTANORSocketProxy, Parms As MasterfileBroker.IssueBackIssueCountsRequestParms) As MasterfileBroker.IssueBackIssueCountsInfo

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        _IsProcessing = True
        Dim waitingResult As MasterfileBroker.IssueBackIssueCountsInfo = _GetIssueBackIssueCountsInfo

        Dim RequestBuffer As String = Parms.ToString()

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        Dim ThisServerTaskInfo As New ServerTaskInfo
        Dim ThisServerCommandInfo As New ServerCommandInfo
        ' Cleared before sending so that a failed or empty answer returns Nothing rather than the
        ' previous call's counts.
        _GetIssueBackIssueCountsInfo = Nothing
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessGetIssueBackIssueCountsInfo
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

        ThisServerTaskInfo = New ServerTaskInfo("FAS", "FASTISS", "GENERAL")
        ThisServerCommandInfo = New ServerCommandInfo(ThisServerTaskInfo,
                                                      STR_14,
                                                      STR_01,
                                                      STR_01, "Y", RequestBuffer)

        'Finally...send the command and the parameters.
        SearchSocket.SendCommand(ThisServerTaskInfo, ThisServerCommandInfo)

        'Wait for the busy thread to allow us to continue. (Timeouts will also free up the thread.)
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        Dim result As MasterfileBroker.IssueBackIssueCountsInfo = _GetIssueBackIssueCountsInfo
        _GetIssueBackIssueCountsInfo = waitingResult
        Return result

    End Function


    ''' <summary>
    ''' Receives the counts answer and clears the busy flag on every status and on an exception.
    ''' </summary>
    Private Shared Sub ProcessGetIssueBackIssueCountsInfo(ByVal sender As Object,
                                                          ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                          ByVal strInfo As String,
                                                          ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessGetIssueBackIssueCountsInfo
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout

            Select Case MH.strStatus
                Case STR_03
                    'Do any other needed process for asserting the command buffer is OK to process.
                    Dim ReceivedValues() As String = EntryPoint._SCB.Records
                    ' Only the first cached record is parsed. Any status other than "03" leaves
                    ' the result as Nothing.
                    If ReceivedValues IsNot Nothing Then
                        _GetIssueBackIssueCountsInfo = IssueBackIssueCountsInfo.Parse(ReceivedValues(0))
                    End If
                    _IsProcessing = False
                Case Else
                    _IsProcessing = False
            End Select

        Catch ex As Exception

            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessGetIssueBackIssueCountsInfo
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf MasterfileBroker.HandleTimeout
            _IsProcessing = False
        End Try
    End Sub

#End Region

#Region "CancelIssueItemRecord MasterFile Maintenance Functions - Spawned Thread Logic"

    ''' <summary>
    ''' Sends a request to the Load Balancer object to execute a MasterFile Server Cancel request
    ''' for an ISSUE_ITEM record which has not yet been received.
    ''' </summary>
    Public Shared Function CancelIssueItemRecord(ByRef SearchSocket As TELTANORSocketProxy, ByVal Parms As MasterfileBroker.CancelIssueItemRequestParms) As MasterfileBroker.MasterfileAddChangeDeleteResult

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        _IsProcessing = True
        Dim waitingResult As MasterfileBroker.MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim RequestBuffer As String = Parms.ToString()

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        Dim ThisServerTaskInfo As New ServerTaskInfo
        Dim ThisServerCommandInfo As New ServerCommandInfo
        ThisServerTaskInfo = New ServerTaskInfo("FAS", "FASTISS", "GENERAL")
        ThisServerCommandInfo = New ServerCommandInfo(ThisServerTaskInfo,
                                                      STR_05,
                                                      STR_02,
                                                      STR_00, "Y", "")
        ' RecordSize is a fixed value here rather than RequestBuffer.Length as in PostIssueBack.
        ' The request goes in Message, not through the constructor.
        ThisServerCommandInfo.RecordSize = GetFormattedNumericValue(CancelIssueItemRequestParms.SIZE, 0, 4, False)
        ThisServerCommandInfo.NumberOfRecords = GetFormattedNumericValue(1.ToString(), 0, 4, False)
        ThisServerCommandInfo.Message = RequestBuffer

        _addChangeDeleteMasterfileRecord = New MasterfileBroker.MasterfileAddChangeDeleteResult(False, Nothing, Nothing)

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf MasterfileBroker.ProcessCancelIssueItemRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        'Finally...send the command and the parameters.
        SearchSocket.SendCommand(ThisServerTaskInfo, ThisServerCommandInfo)

        'Wait for the busy thread to allow us to continue. (Timeouts will also free up the thread.)
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

        Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result

    End Function

#End Region


End Class

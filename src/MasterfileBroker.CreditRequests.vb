' Shared, blocking request methods for credit records, credit restocking-fee info and picklist
' items, each paired with a private handler that receives the server's reply. Each public method
' waits until the shared _IsProcessing flag is clear, then sets it. It resets the _SCB callback's
' record cache, seeds a shared result field, attaches its handler and HandleTimeout, and sends a
' command to the FAS server task. It then pumps Windows messages until the handler clears the
' flag. Each handler detaches itself first, turns the reply status and cached records into the
' result field, and clears the flag, which releases the waiting caller.
Imports TELTANORSystem.TELTANORNetControls.GeneralControls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines


Partial Public Class MasterfileBroker

    'add/change/delete

    Private Shared Sub ProcessCancelIssueItemRecord(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As Global.TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' Reports a single add/change/delete outcome through _addChangeDeleteMasterfileRecord: a
        ' STR_03 status gives a success with no message and no record, and any other status gives
        ' a failure carrying strInfo as its message.
        Try
            ' VB AddHandler does not merge duplicate subscriptions, so both handlers are detached
            ' on the first reply; otherwise the next request's AddHandler would stack a second
            ' copy and the reply would be processed twice.
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCancelIssueItemRecord
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Select Case MH.strStatus
                Case STR_03
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing, Nothing)
                    _IsProcessing = False
                Case Else
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
                    _IsProcessing = False
            End Select
        Catch ex As Exception

        End Try
    End Sub

#Region "Credit Routines"

    ''' <summary>
    ''' Fetches the credit records that match searchParms. It sends command STR_02 with option
    ''' STR_01 and returns the parsed array, or Nothing when nothing is found or the reply fails.
    ''' GetCreditRecordsForIssueItem is identical except that it sends option STR_02.
    ''' </summary>
    Public Shared Function GetCreditRecordsForIssue(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As MasterfileGetParms.CreditsGetParms) As CREDITRecord()
        ' Application.DoEvents keeps the UI responsive while another request holds the flag; the
        ' same pumping is what lets a UI event re-enter one of these methods.
        While _IsProcessing
            Application.DoEvents()
        End While
        ' The flag is claimed as soon as the wait ends, with no other statement in between, so a
        ' request entered from DoEvents after this point waits in its own loop.
        _IsProcessing = True
        ' A request started by a UI event while another waited puts that one's result back
        ' before it returns.
        Dim waitingResult As CREDITRecord() = _GetCreditRecords

        Dim Parms As String = searchParms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        ' Clears records cached by an earlier reply, so the handler's _SCB.Records holds only this
        ' request's rows.
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        ' Handlers are attached before SendCommand, so a reply that comes back at once still has a
        ' handler waiting for it.
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetCreditRecords
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' A single blank CREDITRecord is seeded here. It supplies DatabaseName and RecordName for
        ' the command, and ProcessGetCreditRecords later calls ParseMultipleCreditRecords on
        ' element 0 of it, so the seed must still be in place when the reply arrives.
        _GetCreditRecords = New CREDITRecord() {New CREDITRecord()}
        Dim STI As ServerTaskInfo = Nothing
        Dim SCI As ServerCommandInfo = Nothing


        STI = New ServerTaskInfo("FAS", "FASTCR", "GENERAL")
        SCI = New ServerCommandInfo(STI, STR_02, STR_01, STR_00, "Y", Parms)
        SCI.DatabaseName = _GetCreditRecords(0).DatabaseName
        SCI.RecordName = _GetCreditRecords(0).RecordName
        SearchSocket.SendCommand(STI, SCI)

        ' The handler clears _IsProcessing on every path it reaches, so this loop ends once a
        ' reply or the timeout handler has run.
        While _IsProcessing
            Application.DoEvents()
        End While
        ' The result is read out first and only then is the waiting caller's value restored,
        ' because both live in the same shared field.
        Dim result As CREDITRecord() = _GetCreditRecords
        _GetCreditRecords = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Same request as GetCreditRecordsForIssue except for option STR_02 on the command.
    ''' </summary>
    Public Shared Function GetCreditRecordsForIssueItem(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As MasterfileGetParms.CreditsGetParms) As CREDITRecord()
        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As CREDITRecord() = _GetCreditRecords

        Dim Parms As String = searchParms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetCreditRecords
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' The seed serves the same purpose as in GetCreditRecordsForIssue: it names the database
        ' and record, and it is the parser instance the handler uses.
        _GetCreditRecords = New CREDITRecord() {New CREDITRecord()}
        Dim STI As ServerTaskInfo = Nothing
        Dim SCI As ServerCommandInfo = Nothing


        STI = New ServerTaskInfo("FAS", "FASTCR", "GENERAL")
        SCI = New ServerCommandInfo(STI, STR_02, STR_02, STR_00, "Y", Parms)
        SCI.DatabaseName = _GetCreditRecords(0).DatabaseName
        SCI.RecordName = _GetCreditRecords(0).RecordName
        SearchSocket.SendCommand(STI, SCI)

        While _IsProcessing
            Application.DoEvents()
        End While
        Dim result As CREDITRecord() = _GetCreditRecords
        _GetCreditRecords = waitingResult
        Return result
    End Function
    ''' <summary>
    ''' Shared between a request and its handler: it holds the seed before the reply arrives and the
    ''' parsed records, or Nothing, afterwards.
    ''' </summary>
    Private Shared _GetCreditRecords() As CREDITRecord
    ''' <summary>
    ''' Set by ProcessGetCreditRestockingFeeInfo only for a STR_03 reply; otherwise it stays Nothing
    ''' as seeded.
    ''' </summary>
    Private Shared _GetCreditRestockingFeeInfo As CreditRestockingFeeInfo

    ''' <summary>
    ''' Turns the cached reply rows into typed CREDITRecord objects. Every exit path clears
    ''' _IsProcessing, including the Catch.
    ''' </summary>
    Private Shared Sub ProcessGetCreditRecords(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As Global.TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetCreditRecords
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Select Case MH.strStatus
                ' Status 03 or 04 clears the busy flag here. Any other status also clears it and
                ' returns no records.
                Case STR_03
                    ' The rows were collected by _SCB under CACHE_RECORDS mode during the request.
                    Dim Records() As String = _SCB.Records
                    If Records Is Nothing Then
                        _GetCreditRecords = Nothing
                        _IsProcessing = False
                    Else
                        ' Only the first slot is tested, so an array whose first entry is Nothing
                        ' is treated as an empty reply.
                        If Records(LBound(Records)) Is Nothing Then
                            _GetCreditRecords = Nothing
                            _IsProcessing = False
                        Else
                            ' The blank seeded record acts as the parser; it returns base-typed
                            ' records that are copied below into the typed array.
                            Dim RecsFound() As MasterfileRecordBase = _GetCreditRecords(0).ParseMultipleCreditRecords(Records)
                            If RecsFound Is Nothing Then
                                _GetCreditRecords = Nothing
                                _IsProcessing = False
                            Else
                                If RecsFound(LBound(RecsFound)) Is Nothing Then
                                    _GetCreditRecords = Nothing
                                    _IsProcessing = False
                                Else
                                    ' Sized to match the parsed array; for example, 3 parsed
                                    ' records give ReDim (2), and slots 0 to 2 are filled in
                                    ' order.
                                    ReDim _GetCreditRecords(RecsFound.Length - 1)
                                    Dim CNT As Integer = 0
                                    ' For Each casts each element to CREDITRecord. A parsed
                                    ' element of another type throws, and the Catch then leaves
                                    ' the result as Nothing.
                                    For Each creditRec As CREDITRecord In RecsFound
                                        _GetCreditRecords(CNT) = creditRec
                                        CNT += 1
                                    Next
                                    _IsProcessing = False
                                End If
                            End If
                        End If
                    End If
                Case STR_04
                    _GetCreditRecords = Nothing
                    _IsProcessing = False
                Case Else
                    _GetCreditRecords = Nothing
                    _IsProcessing = False
            End Select
        Catch ex As Exception
            ' Any failure while parsing or copying returns Nothing and still releases the waiting
            ' caller.
            _GetCreditRecords = Nothing
            _IsProcessing = False
        End Try
    End Sub
    ''' <summary>
    ''' Adds or changes one credit record with command STR_03: the Add operation sends option STR_01
    ''' and Change sends option STR_03. Any other commitOp leaves the option Nothing. The returned
    ''' AddCreditResult starts as a failure that holds sampleObjectInstance.
    ''' </summary>
    Public Shared Function AddChangeCreditRecord(ByRef SearchSocket As TELTANORSocketProxy, ByVal Parms As CREDITRecord, ByVal sampleObjectInstance As MasterfileRecordBase,
                                                 ByVal commitOp As MasterfileCommitOperation) As AddCreditResult
        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As AddCreditResult = _addCreditRecordResult

        Dim Message As String = Parms.ToAddRequestString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        Dim STI As ServerTaskInfo = Nothing
        Dim SCI As ServerCommandInfo = Nothing

        Dim Opt As String = Nothing
        Select Case commitOp
            Case MasterfileCommitOperation.Add
                Opt = STR_01
            Case MasterfileCommitOperation.Change
                Opt = STR_03
            Case Else
        End Select

        STI = New ServerTaskInfo("FAS", "FASTCR", "GENERAL")
        SCI = New ServerCommandInfo(STI, STR_03, Opt, STR_01, "Y", "")
        SCI.DatabaseName = sampleObjectInstance.DatabaseName
        SCI.RecordName = sampleObjectInstance.RecordName
        ' Record size comes from the sample instance's Size, and the record count is 1, both
        ' passed through GetFormattedNumericValue with the same arguments.
        SCI.RecordSize = GetFormattedNumericValue(sampleObjectInstance.Size.ToString, 0, 4, False)
        SCI.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4, False)

        ' The request string is fitted to CREDITRecord.CUSTOMSIZE with a space fill before it is
        ' sent.
        SCI.Message = GetFixedLengthString(Message, CREDITRecord.CUSTOMSIZE, " "c, True)
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeCreditRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' Seeded as a failure that carries the sample record, because ProcessAddChangeCreditRecord
        ' parses the reply through that record. If the reply has no rows, this failure is what the
        ' caller gets.
        _addCreditRecordResult = New AddCreditResult(New MasterfileAddChangeDeleteResult(False, Nothing, sampleObjectInstance))
        SearchSocket.SendCommand(STI, SCI)
        While _IsProcessing
            Application.DoEvents()
        End While
        Dim result As AddCreditResult = _addCreditRecordResult
        _addCreditRecordResult = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Sends a batch of credit records as a run of STR_04 commands on one ServerCommandInfo: an
    ''' opening header, one send per record and a closing send. For example, 2 records make 4 sends,
    ''' and an empty array makes 2. Only SaveResult of the final result is returned.
    ''' </summary>
    Public Shared Function AddChangeCreditBatchRecord(ByRef SearchSocket As TELTANORSocketProxy, ByVal Parms() As CREDITRecord, ByVal sampleObjectInstance As MasterfileRecordBase,
                                                 ByVal commitOp As MasterfileCommitOperation) As MasterfileAddChangeDeleteResult
        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As AddCreditResult = _addCreditRecordResult
        Dim Message As String = ""
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        Dim STI As ServerTaskInfo = Nothing
        Dim SCI As ServerCommandInfo = Nothing

        Dim Opt As String = Nothing
        Select Case commitOp
            Case MasterfileCommitOperation.Add
                Opt = STR_01
            Case MasterfileCommitOperation.Change
                Opt = STR_03
            Case Else
        End Select

        STI = New ServerTaskInfo("FAS", "FASTCR", "GENERAL")
        ' The opening header goes out with an empty message and a record size of 0.
        SCI = New ServerCommandInfo(STI, STR_04, Opt, STR_01, "Y", "")

        SCI.DatabaseName = sampleObjectInstance.DatabaseName
        SCI.RecordName = sampleObjectInstance.RecordName
        SCI.RecordSize = GetFormattedNumericValue(0, 0, 4, False)
        SCI.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4, False)
        SCI.Message = GetFixedLengthString(Message, 0, " "c, True)
        SearchSocket.SendCommand(STI, SCI)
        ' Each record reuses and overwrites the same SCI. Status STR_02 marks it as a record in
        ' the batch, and its size is its own request string's length.
        For Each pRecord As CREDITRecord In Parms
            Message = pRecord.ToAddRequestString
            SCI.CMD = STR_04
            SCI.OPT = Opt
            SCI.Status = STR_02
            SCI.DatabaseName = pRecord.DatabaseName
            SCI.RecordName = pRecord.RecordName
            ' RecordSize is the record's own string length and the message is padded to that same
            ' length, so it is sent unpadded.
            SCI.RecordSize = GetFormattedNumericValue(Message.Length, 0, 4, False)
            SCI.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4, False)
            SCI.Message = GetFixedLengthString(Message, Message.Length, " "c, True)
            SearchSocket.SendCommand(STI, SCI)
        Next

        ' The handlers and the seeded result are set only after the record sends and before the
        ' closing send. DatabaseName and RecordName still hold the last record's values when the
        ' closing command goes out.
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeCreditRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _addCreditRecordResult = New AddCreditResult(New MasterfileAddChangeDeleteResult(False, Nothing, sampleObjectInstance))

        ' The closing send keeps CMD STR_04 and the option but sets status STR_03 and an empty
        ' message.
        SCI.CMD = STR_04
        SCI.OPT = Opt
        SCI.Status = STR_03
        SCI.Message = ""
        SearchSocket.SendCommand(STI, SCI)
        While _IsProcessing
            Application.DoEvents()
        End While
        Dim result As MasterfileAddChangeDeleteResult = _addCreditRecordResult.SaveResult
        _addCreditRecordResult = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Result slot shared by AddChangeCreditRecord, AddChangeCreditBatchRecord and
    ''' ProcessAddChangeCreditRecord.
    ''' </summary>
    Private Shared _addCreditRecordResult As AddCreditResult
    ''' <summary>
    ''' Completes the seeded AddCreditResult from the reply. Unlike the other handlers here, it
    ''' clears _IsProcessing and calls ResetServerRespondFlag in Finally, so both happen on every
    ''' path, including the early Exit Sub and any exception.
    ''' </summary>
    Private Shared Sub ProcessAddChangeCreditRecord(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String,
                                              ByVal ServerReqStatus As Global.TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeCreditRecord
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Select Case MH.strStatus
                Case STR_03
                    Dim result As AddCreditResult = _addCreditRecordResult
                    Try
                        Dim records() As String = _SCB.Records
                        ' With no cached rows the seeded failure result is left as it is. Exit Sub
                        ' still runs the Finally block.
                        If records Is Nothing Then
                            _IsProcessing = False
                            Exit Sub
                        End If
                        With result.SaveResult
                            .IsSuccessful = True
                            ' The parse goes through the sample record stored in the seed, and its
                            ' output replaces the returned record list.
                            .UpdatedOrAddedOrDeletedRecords = .UpdatedOrAddedOrDeletedRecord.ParseMultipleCreditRecords(records)
                            .ContainsMultipleRecords = True

                            ' strInfo carries two 12-character fields, pending and resolved back
                            ' issues, at offsets 0 and 12; each is trimmed and converted with a
                            ' second argument of 2. If strInfo is shorter than 24 characters,
                            ' Substring throws and the inner Catch keeps whatever was already set,
                            ' with IsSuccessful still True.
                            Dim num As String = Trim(strInfo.Substring(0, 12))
                            result.BackIssuesPending = QSSHPNET.QDBISignedNumToVar(num, 2)
                            num = Trim(strInfo.Substring(12, 12))
                            result.BackIssuesResolved = QSSHPNET.QDBISignedNumToVar(num, 2)
                        End With

                    Catch ex As Exception

                    End Try
                    ' Clears only the local variable; _addCreditRecordResult is what the caller
                    ' reads.
                    result = Nothing
                Case Else
                    ' On any status but STR_03 the seed is replaced by a failure that carries
                    ' strInfo as its message.
                    _addCreditRecordResult = New AddCreditResult(New MasterfileAddChangeDeleteResult(False, strInfo, False,
                                                                                               Nothing))
            End Select
        Catch ex As Exception

        Finally
            ' This resets _MySocketProxy, not the SearchSocket the request was sent on.
            _MySocketProxy.ResetServerRespondFlag(True)
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Changes only a credit record's description with command STR_03 and option STR_03. The
    ''' message is sent as built, and its length is used as the record size. The reply is handled by
    ''' ProcessChangeAdjustmentAndCreditDescription.
    ''' </summary>
    Public Shared Function ChangeCreditDescription(ByRef SearchSocket As TELTANORSocketProxy, ByVal Parms As CREDITRecord) As MasterfileAddChangeDeleteResult
        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        Dim Message As String = Parms.ToChangeDescriptionRequestString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        Dim STI As ServerTaskInfo = Nothing
        Dim SCI As ServerCommandInfo = Nothing


        STI = New ServerTaskInfo("FAS", "FASTCR", "GENERAL")
        SCI = New ServerCommandInfo(STI, STR_03, STR_03, "00", "Y", "")
        SCI.RecordSize = GetFormattedNumericValue(Message.Length.ToString, 0, 4, False)
        SCI.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4, False)
        SCI.Message = Message
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessChangeAdjustmentAndCreditDescription
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' Seeded as a failure, so if the handler leaves the field as it is, the caller gets a
        ' failure.
        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False)
        SearchSocket.SendCommand(STI, SCI)
        While _IsProcessing
            Application.DoEvents()
        End While
        Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Fetches restocking-fee information with command STR_03 and option STR_02. It returns Nothing
    ''' unless the reply has status STR_03.
    ''' </summary>
    Public Shared Function GetCreditRestockingFeeInfo(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As CreditRestockingFeeGetParms) As CreditRestockingFeeInfo
        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As CreditRestockingFeeInfo = _GetCreditRestockingFeeInfo

        Dim ParmString As String = parms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetCreditRestockingFeeInfo
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' Seeded Nothing, so only a STR_03 reply produces a value.
        _GetCreditRestockingFeeInfo = Nothing
        Dim STI As ServerTaskInfo = Nothing
        Dim SCI As ServerCommandInfo = Nothing


        STI = New ServerTaskInfo("FAS", "FASTCR", "GENERAL")
        SCI = New ServerCommandInfo(STI, STR_03, STR_02, STR_00, "Y", ParmString)
        SearchSocket.SendCommand(STI, SCI)


        While _IsProcessing
            Application.DoEvents()
        End While
        Dim result As CreditRestockingFeeInfo = _GetCreditRestockingFeeInfo
        _GetCreditRestockingFeeInfo = waitingResult
        Return result
    End Function
    Private Shared Sub ProcessGetCreditRestockingFeeInfo(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As Global.TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetCreditRestockingFeeInfo
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Select Case MH.strStatus
                Case STR_03
                    ' The fee information is parsed from strInfo, not from the cached record rows.
                    _GetCreditRestockingFeeInfo = New CreditRestockingFeeInfo().Parse(strInfo)
                    _IsProcessing = False
                ' Status 04 clears the flag without a result. Any other status except 03 also
                ' clears the flag without a result.
                Case STR_04
                    _IsProcessing = False
                Case Else
                    _IsProcessing = False
            End Select
        Catch ex As Exception
            _IsProcessing = False
        End Try
    End Sub
#End Region

#Region "Picklist Item Routines"
    ''' <summary>
    ''' Picklist-item counterpart of GetCreditRecordsForIssue. It sends to task FASTPL and seeds a
    ''' blank PL_ITEMRecord, which also acts as the parser.
    ''' </summary>
    Public Shared Function GetPLItemRecords(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As MasterfileGetParms.PicklistsGetParms) As PL_ITEMRecord()
        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As PL_ITEMRecord() = _GetPLItemRecords

        Dim Parms As String = searchParms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPLItemRecords
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' The seed's DatabaseName and RecordName go into the command, and ProcessGetPLItemRecords
        ' parses through element 0 of it.
        _GetPLItemRecords = New PL_ITEMRecord() {New PL_ITEMRecord()}
        Dim STI As ServerTaskInfo = Nothing
        Dim SCI As ServerCommandInfo = Nothing


        STI = New ServerTaskInfo("FAS", "FASTPL", "GENERAL")
        SCI = New ServerCommandInfo(STI, STR_02, STR_01, STR_00, "Y", Parms)
        SCI.DatabaseName = _GetPLItemRecords(0).DatabaseName
        SCI.RecordName = _GetPLItemRecords(0).RecordName
        SearchSocket.SendCommand(STI, SCI)

        While _IsProcessing
            Application.DoEvents()
        End While
        Dim result As PL_ITEMRecord() = _GetPLItemRecords
        _GetPLItemRecords = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Holds the seed before the reply arrives and the parsed items, or Nothing, afterwards.
    ''' </summary>
    Private Shared _GetPLItemRecords() As PL_ITEMRecord
    Private Shared Sub ProcessGetPLItemRecords(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As Global.TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' Same flow as ProcessGetCreditRecords: only the first slot of each array is tested,
        ' parsing goes through the seed, and every path, including the Catch, clears the flag.
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPLItemRecords
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Select Case MH.strStatus
                Case STR_03
                    Dim Records() As String = _SCB.Records
                    If Records Is Nothing Then
                        _GetPLItemRecords = Nothing
                        _IsProcessing = False
                    Else
                        If Records(LBound(Records)) Is Nothing Then
                            _GetPLItemRecords = Nothing
                            _IsProcessing = False
                        Else
                            ' Casting each parsed element to PL_ITEMRecord in the loop below
                            ' throws for any other type, and the Catch then returns Nothing.
                            Dim RecsFound() As MasterfileRecordBase = _GetPLItemRecords(0).ParseMultiplePL_ITEMRecords(Records)
                            If RecsFound Is Nothing Then
                                _GetPLItemRecords = Nothing
                                _IsProcessing = False
                            Else
                                If RecsFound(LBound(RecsFound)) Is Nothing Then
                                    _GetPLItemRecords = Nothing
                                    _IsProcessing = False
                                Else
                                    ' For example, 2 parsed items give ReDim (1), which fills
                                    ' slots 0 and 1.
                                    ReDim _GetPLItemRecords(RecsFound.Length - 1)
                                    Dim CNT As Integer = 0
                                    For Each plItemRec As PL_ITEMRecord In RecsFound
                                        _GetPLItemRecords(CNT) = plItemRec
                                        CNT += 1
                                    Next
                                    _IsProcessing = False
                                End If
                            End If
                        End If
                    End If
                ' Statuses other than 03 return no records and clear the busy flag.
                Case STR_04
                    _GetPLItemRecords = Nothing
                    _IsProcessing = False
                Case Else
                    _GetPLItemRecords = Nothing
                    _IsProcessing = False
            End Select
        Catch ex As Exception
            _GetPLItemRecords = Nothing
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a picklist item with command STR_04 and option STR_02; the request string from Parms
    ''' is sent as the parameter text.
    ''' </summary>
    Public Shared Function DeletePicklistItem(ByRef SearchSocket As TELTANORSocketProxy, ByVal Parms As PicklistItemDeleteRequestParms) As MasterfileAddChangeDeleteResult
        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim Message As String = Parms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        Dim STI As ServerTaskInfo = Nothing
        Dim SCI As ServerCommandInfo = Nothing

        STI = New ServerTaskInfo("FAS", "FASTPL", "GENERAL")
        SCI = New ServerCommandInfo(STI, STR_04, STR_02, STR_00, "Y", Message)
        ' Seeded as a failure before the handlers are attached and the command is sent.
        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, Nothing)
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessDeletePicklistItem
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        SearchSocket.SendCommand(STI, SCI)

        While _IsProcessing
            Application.DoEvents()
        End While
        Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result
    End Function
    Private Shared Sub ProcessDeletePicklistItem(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String,
                                                 ByVal ServerReqStatus As Global.TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' A STR_03 status counts as a successful delete, and any other status is a failure that
        ' carries strInfo as its message.
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessDeletePicklistItem
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Select Case MH.strStatus
                Case STR_03
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing, Nothing)
                    _IsProcessing = False
                Case Else
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
                    _IsProcessing = False
            End Select
        Catch ex As Exception

        End Try
    End Sub
#End Region
#Region "Add Picklists Only"
#End Region
#Region "Add Picklist items"
#End Region
#Region "PL Item Check Routines"
#End Region


End Class

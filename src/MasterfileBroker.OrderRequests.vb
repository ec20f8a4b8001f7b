' Sends order add, change and delete requests, item cancels, back-order adjustments, order deletes
' and issue header and item queries to the server through a socket proxy, and makes each call
' block until the matching reply handler has run. Each public function waits on the shared
' _IsProcessing flag and then sets it. It prepares the shared _SCB callback object, attaches its
' own Process handler plus HandleTimeout, sends one or more commands, and pumps
' Application.DoEvents until the flag is cleared. Results come back through shared fields that the
' handler overwrites. Each function saves that field's prior value first and restores it after
' reading its own result.
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures

Partial Public Class MasterfileBroker

#Region "[Masterfile Add/Change/Delete]     "

    ''' <summary>
    ''' Builds an order header add, change or delete command from Parms and a record template, sends
    ''' it, and returns whatever ProcessAddOrderHeaderRecord leaves in
    ''' _addChangeDeleteMasterfileRecord. sampleObjectInstance supplies the database name, record
    ''' name and size for the command. It is also kept in the pending result so the handler can call
    ''' its Parse on the reply text. If commitOp matches none of the three cases, Operation stays
    ''' Nothing and is sent that way.
    ''' </summary>
    Public Shared Function AddChangeOrderHeaderRecord(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy,
                                                      ByVal Parms As IDataRequestParms,
                                                      ByVal sampleObjectInstance As MasterfileRecordBase,
                                                      ByVal commitOp As MasterfileCommitOperation) As MasterfileAddChangeDeleteResult
        ' Waits out any request already in flight. DoEvents keeps the UI pumping and lets socket
        ' callbacks run, and only those callbacks can clear the flag.
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        ' The flag is claimed before any shared state is touched. In this request only the reply
        ' handler clears it, inside its Finally block.
        _IsProcessing = True
        ' A request started by a UI event while another waited puts that one's result back
        ' before it returns.
        Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim AddOrderRequest As String = Parms.ToString
        ' Puts _SCB in record-caching mode and drops records left over from an earlier request, so
        ' that the reply is not mixed with stale data.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        Dim s As New TELTANORDataStructures.ServerTaskInfo
        Dim o As New TELTANORDataStructures.ServerCommandInfo
        Dim Operation As String = Nothing
        ' The option code comes from commitOp: Add gives STR_02, Change gives STR_03 and Delete
        ' gives STR_04.
        Select Case commitOp
            Case MasterfileCommitOperation.Add

                Operation = STR_02


            Case MasterfileCommitOperation.Change

                Operation = STR_03


            Case MasterfileCommitOperation.Delete

                Operation = STR_04

        End Select

        ' Every request in this region of the file uses this same task triple. Only the command,
        ' option and status codes differ.
        s = New TELTANORDataStructures.ServerTaskInfo("FAS",
                                             "FASTORD",
                                             "GENERAL")
        ' The message argument is empty here. The request text is assigned to o.Message further
        ' down, where CMD, OPT and Status are set again to the same values.
        o = New TELTANORDataStructures.ServerCommandInfo(s,
                                                STR_02,
                                                Operation,
                                                STR_00,
                                                "Y",
                                                "")

        ' set info
        With sampleObjectInstance
            o.DatabaseName = .DatabaseName
            o.RecordName = .RecordName
            ' The size and the record count, which is always 1 here, are both turned into text by
            ' GetFormattedNumericValue with the arguments 0, 4, False.
            o.RecordSize = GetFormattedNumericValue(.Size.ToString, 0, 4, False)
        End With

        o.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4, False)
        ' The pending result starts as a failure that holds the template. This must be in place
        ' before SendCommand, because the handler reads UpdatedOrAddedOrDeletedRecord from it in
        ' order to parse the reply.
        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, sampleObjectInstance)

        o.CMD = STR_02
        o.OPT = Operation
        o.Status = STR_00
        o.Message = AddOrderRequest

        ' Both handlers are attached before the send so that an early reply still finds them. The
        ' reply handler detaches both of them.
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddOrderHeaderRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        SearchSocket.SendCommand(s, o)

        ' This spins until the reply handler clears _IsProcessing. Other UI events can run
        ' re-entrantly during this wait.
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        ' Reads this call's result, then puts back the value that was saved at entry.
        Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Reply handler for the order header request. On status STR_03 it parses strInfo through the
    ''' template into a successful result. Any other status gives a failure whose message is
    ''' strInfo.
    ''' </summary>
    Private Shared Sub ProcessAddOrderHeaderRecord(ByVal sender As Object,
                                                   ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET,
                                                   ByVal strInfo As String,
                                                   ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddOrderHeaderRecord
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'get record info
            Select Case MH.strStatus
                Case STR_03
                    ' Parse is called on the template that the calling function stored. The parsed
                    ' record becomes the record returned to the caller.
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing,
                                                          _addChangeDeleteMasterfileRecord.UpdatedOrAddedOrDeletedRecord.Parse(strInfo))
                Case Else
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
            End Select
        Catch ex As Exception
            ' An exception from Parse or from building the result is turned into a failure that
            ' carries the exception text and no record.
            _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, ex.Message, Nothing)
        Finally
            ' This is in Finally so the caller's wait loop ends even if Parse throws. In that case
            ' the result is a failure carrying the exception message.
            _MySocketProxy.ResetServerRespondFlag(True)
            _IsProcessing = False
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as the header version, with three differences. Parms is itself the template. Add
    ''' requests are serialized with ToAddRequestString and others with ToString. The command code
    ''' is STR_03, and the request text goes straight into the command constructor.
    ''' </summary>
    Public Shared Function AddChangeOrderItemRecord(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy,
                                                      ByVal Parms As STORES_ORDR_ITEMRecord,
                                                      ByVal commitOp As MasterfileCommitOperation) As MasterfileAddChangeDeleteResult

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        _IsProcessing = True
        Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        ' IIf evaluates both of its arguments before it chooses one, so ToAddRequestString and
        ' ToString both run on every call. Its Object result is converted to String.
        Dim AddOrderRequest As String =
                               IIf(commitOp = MasterfileCommitOperation.Add, Parms.ToAddRequestString, Parms.ToString)
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        Dim s As New TELTANORDataStructures.ServerTaskInfo
        Dim o As New TELTANORDataStructures.ServerCommandInfo
        Dim Operation As String = Nothing


        Select Case commitOp
            Case MasterfileCommitOperation.Add

                Operation = STR_02


            Case MasterfileCommitOperation.Change

                Operation = STR_03


            Case MasterfileCommitOperation.Delete

                Operation = STR_04

        End Select

        s = New TELTANORDataStructures.ServerTaskInfo("FAS",
                                             "FASTORD",
                                             "GENERAL")
        ' The request text is the message argument here, so nothing is assigned to o.Message
        ' afterwards.
        o = New TELTANORDataStructures.ServerCommandInfo(s,
                                                    STR_03,
                                                    Operation,
                                                    STR_00,
                                                    "Y",
                                                    AddOrderRequest)

        ' set info
        With Parms
            o.DatabaseName = .DatabaseName
            o.RecordName = .RecordName
            o.RecordSize = GetFormattedNumericValue(.Size.ToString, 0, 4, False)
        End With

        o.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4, False)
        ' Parms is stored as the template, so the handler parses the reply into the same record
        ' type that was sent.
        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, Parms)

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeOrderItemRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        SearchSocket.SendCommand(s, o)

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Reply handler for the order item add, change and delete request. It mirrors the header
    ''' handler and reads the template from the pending result.
    ''' </summary>
    Private Shared Sub ProcessAddChangeOrderItemRecord(ByVal sender As Object,
                                                       ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET,
                                                       ByVal strInfo As String,
                                                       ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeOrderItemRecord
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'get record info
            Select Case MH.strStatus
                Case STR_03
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing,
                                                          _addChangeDeleteMasterfileRecord.UpdatedOrAddedOrDeletedRecord.Parse(strInfo))
                Case Else
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo, Nothing)

            End Select
        Catch ex As Exception
            _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, ex.Message, Nothing)
        Finally
            ' Because this sits in Finally, the waiting caller is released whichever branch ran,
            ' including the exception path.
            _MySocketProxy.ResetServerRespondFlag(True)
            _IsProcessing = False
        End Try

    End Sub

    ''' <summary>
    ''' Sends three commands on the same task: first status STR_01 with an empty message, then
    ''' status STR_02 carrying the cancel text, then status STR_03 with an empty message. Handlers
    ''' are attached only after the first two sends and before the third.
    ''' </summary>
    Public Shared Function CancelOrderItemRecord(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy,
                                                 ByVal Parms As CancelOrderItemRequestParms) As MasterfileAddChangeDeleteResult
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        _IsProcessing = True
        Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim CancelOrderItemRequest As String = Parms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        Dim s As New TELTANORDataStructures.ServerTaskInfo
        Dim o As New TELTANORDataStructures.ServerCommandInfo
        s = New TELTANORDataStructures.ServerTaskInfo("FAS",
                                             "FASTORD",
                                             "GENERAL")
        o = New TELTANORDataStructures.ServerCommandInfo(s,
                                                    STR_03,
                                                    STR_04,
                                                    STR_01,
                                                    "Y",
                                                    "")
        ' The first send goes out with only the constructor values. Size, count and message are
        ' not set yet.
        SearchSocket.SendCommand(s, o)
        ' The same command object is changed in place and then sent a second time. Its size comes
        ' from the shared CancelOrderItemRequestParms.SIZE rather than from the instance.
        With o
            .CMD = STR_03
            .OPT = STR_04
            .Status = STR_02
            .RecordSize = GetFormattedNumericValue(CancelOrderItemRequestParms.SIZE, 0, 4, False)
            .NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4, False)
            .Message = CancelOrderItemRequest
        End With
        SearchSocket.SendCommand(s, o)

        ' No template is stored. A successful cancel reply therefore returns no record, only the
        ' success flag.
        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, Nothing)

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCancelOrderItemRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' A fresh command object with status STR_03 is built for the third send, so the request
        ' text set earlier is not carried over.
        o = New TELTANORDataStructures.ServerCommandInfo(s,
                                            STR_03,
                                            STR_04,
                                            STR_03,
                                            "Y",
                                            "")

        SearchSocket.SendCommand(s, o)

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Reply handler for the cancel request. It clears _IsProcessing in each status branch rather
    ''' than in a Finally block. Status STR_03 gives success with no record, and any other status
    ''' gives a failure with strInfo as the message.
    ''' </summary>
    Private Shared Sub ProcessCancelOrderItemRecord(ByVal sender As Object,
                                                ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET,
                                                ByVal strInfo As String,
                                                ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCancelOrderItemRecord
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'get record info
            Select Case MH.strStatus
                Case STR_03
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing,
                                                                                         Nothing)
                    _IsProcessing = False

                Case Else
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
                    _IsProcessing = False

            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends one back-order adjustment command with command STR_03 and option STR_05, carrying the
    ''' request text in the constructor. Only the record size and count are set afterwards; database
    ''' and record names are not set.
    ''' </summary>
    Public Shared Function AdjustOrderItemBackOrderRecord(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy,
                                                 ByVal Parms As AdjustOrderItemBackOrderRequestParms) As MasterfileAddChangeDeleteResult

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        _IsProcessing = True
        Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim AdjustOrderItemBackOrderRequest As String = Parms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        Dim s As New TELTANORDataStructures.ServerTaskInfo
        Dim o As New TELTANORDataStructures.ServerCommandInfo
        s = New TELTANORDataStructures.ServerTaskInfo("FAS",
                                             "FASTORD",
                                             "GENERAL")
        o = New TELTANORDataStructures.ServerCommandInfo(s,
                                                    STR_03,
                                                    STR_05,
                                                    STR_00,
                                                    "Y",
                                                    AdjustOrderItemBackOrderRequest)

        With o
            ' The size comes from the shared AdjustOrderItemBackOrderRequestParms.SIZE, so every
            ' request of this type reports the same size.
            .RecordSize = GetFormattedNumericValue(AdjustOrderItemBackOrderRequestParms.SIZE, 0, 4, False)
            .NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4, False)
        End With

        ' The pending result has no template, so success carries no record.
        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, Nothing)

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAdjustOrderItemBackOrderRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        SearchSocket.SendCommand(s, o)

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Reply handler for the back-order adjustment. Status STR_03 gives success with no record, and
    ''' any other status gives a failure carrying strInfo. Each branch clears the flag itself.
    ''' </summary>
    Private Shared Sub ProcessAdjustOrderItemBackOrderRecord(ByVal sender As Object,
                                                ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET,
                                                ByVal strInfo As String,
                                                ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAdjustOrderItemBackOrderRecord
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'get record info
            Select Case MH.strStatus
                Case STR_03
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing,
                                                                                           Nothing)
                    _IsProcessing = False

                Case Else
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
                    _IsProcessing = False

            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Deletes an order with one command: command STR_02 and option STR_04, with the request text
    ''' in the constructor. No size, count, database or record name is set on the command.
    ''' </summary>
    Public Shared Function DeleteOrderRecord(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy,
                                                 ByVal Parms As DeleteOrderRequestParms) As MasterfileAddChangeDeleteResult

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        _IsProcessing = True
        Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim DeleteOrderRequest As String = Parms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        Dim s As New TELTANORDataStructures.ServerTaskInfo
        Dim o As New TELTANORDataStructures.ServerCommandInfo
        s = New TELTANORDataStructures.ServerTaskInfo("FAS",
                                             "FASTORD",
                                             "GENERAL")
        o = New TELTANORDataStructures.ServerCommandInfo(s,
                                               STR_02,
                                               STR_04,
                                               STR_00,
                                               "Y",
                                               DeleteOrderRequest)

        ' Result starts as a failure without a record, which the handler replaces.
        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, Nothing)

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessDeleteOrderRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        SearchSocket.SendCommand(s, o)

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Reply handler for the order delete. It follows the same status handling as the cancel and
    ''' back-order handlers.
    ''' </summary>
    Private Shared Sub ProcessDeleteOrderRecord(ByVal sender As Object,
                                                ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET,
                                                ByVal strInfo As String,
                                                ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessDeleteOrderRecord
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'get record info
            Select Case MH.strStatus
                Case STR_03
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing,
                                                                                           Nothing)
                    _IsProcessing = False

                Case Else
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
                    _IsProcessing = False

            End Select
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "[Get Issue Header and Issue Item]      "

    ''' <summary>
    ''' Shared result for issue header queries. While a request is pending, element 0 is a blank
    ''' ISSUERecord. That record supplies the command's database and record names and is also the
    ''' parser for the reply. The handler then replaces the array with the parsed records or with
    ''' Nothing.
    ''' </summary>
    Private Shared _GetIssueHeaderRecords() As ISSUERecord
    ''' <summary>
    ''' Queries issue headers matching searchParms and returns the parsed records. It returns
    ''' Nothing when the reply is empty, has a status other than STR_03, or fails to parse.
    ''' </summary>
    Public Shared Function GetIssueHeaderRecords(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy,
                                                ByVal searchParms As MasterfileGetParms.IssueHeaderAndDetailGetParms) As ISSUERecord()
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        _IsProcessing = True
        Dim waitingResult As ISSUERecord() = _GetIssueHeaderRecords

        Dim s As String = searchParms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        'set up the callback function for processing the server response message 
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetIssueHeaderRecords
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' The single-element template array must exist before the names are read below and before
        ' any reply arrives, because the handler calls ParseMultipleIssueHeaderRecords on element
        ' 0.
        ReDim _GetIssueHeaderRecords(0)
        _GetIssueHeaderRecords(0) = New ISSUERecord

        'set up the command pass to the sever
        Dim ts As New TELTANORDataStructures.ServerTaskInfo
        Dim c As New TELTANORDataStructures.ServerCommandInfo
        ts = New TELTANORDataStructures.ServerTaskInfo("FAS",
                                                            "FASTISS",
                                                            "GENERAL")

        ' The header query uses command STR_02. The item query uses STR_03 with the same option
        ' STR_01 and status STR_00.
        c = New TELTANORDataStructures.ServerCommandInfo(ts,
                                                    STR_02,
                                                    STR_01,
                                                    STR_00,
                                                    "Y",
                                                    s)
        With _GetIssueHeaderRecords(0)
            c.DatabaseName = .DatabaseName
            c.RecordName = .RecordName
        End With

        SearchSocket.SendCommand(ts, c)

        'wait for all the messages to be receive from the server
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        ' The result may be Nothing, so callers must check it before indexing.
        Dim result As ISSUERecord() = _GetIssueHeaderRecords
        _GetIssueHeaderRecords = waitingResult
        Return result

    End Function

    ''' <summary>
    ''' Reply handler for the issue header query. It reads every record string that _SCB cached for
    ''' this reply and parses them all through the template.
    ''' </summary>
    Private Shared Sub ProcessGetIssueHeaderRecords(ByVal sender As Object,
                            ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET,
                            ByVal strInfo As String,
                            ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Try
            'Just to clear the delegate 
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetIssueHeaderRecords
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'get record info
            Select Case MH.strStatus
                ' Status "03" means records are available. Status "04" gives Nothing. Any other
                ' status also gives Nothing.
                Case STR_03

                    ' Two guards run first. A missing array, or a Nothing first element found
                    ' through LBound, ends the request with a Nothing result before any parsing.
                    Dim records() As String = _SCB.Records
                    If (records Is Nothing) Then _GetIssueHeaderRecords = Nothing : _IsProcessing = False : Exit Sub
                    If (records(LBound(records)) Is Nothing) Then _GetIssueHeaderRecords = Nothing : _IsProcessing = False : Exit Sub

                    ' The parsed array is typed as the base class. The For Each below converts
                    ' each element to ISSUERecord, so an element of another type throws
                    ' InvalidCastException, which the Catch turns into a Nothing result.
                    Dim parsed() As MasterfileRecordBase = _GetIssueHeaderRecords(0).ParseMultipleIssueHeaderRecords(records)
                    If (parsed Is Nothing) Then _GetIssueHeaderRecords = Nothing : _IsProcessing = False : Exit Sub
                    If (parsed(LBound(parsed)) Is Nothing) Then _GetIssueHeaderRecords = Nothing : _IsProcessing = False : Exit Sub
                    ' Resizing replaces the template array. For example, three parsed records give
                    ' indexes 0 to 2, filled in order by the loop.
                    ReDim _GetIssueHeaderRecords(parsed.Length - 1)

                    Dim iIndex As Int32 = 0

                    For Each obj As ISSUERecord In parsed
                        _GetIssueHeaderRecords(iIndex) = obj
                        iIndex += 1
                    Next
                    _IsProcessing = False

                ' Status STR_04 and any unlisted status are handled the same way: Nothing is
                ' returned and the caller is released.
                Case STR_04
                    _GetIssueHeaderRecords = Nothing
                    _IsProcessing = False

                Case Else
                    _GetIssueHeaderRecords = Nothing
                    _IsProcessing = False

            End Select

        Catch ex As Exception
            ' Any exception during parsing or copying also yields Nothing and still releases the
            ' waiting caller.
            _GetIssueHeaderRecords = Nothing
            _IsProcessing = False
        End Try

    End Sub

    ''' <summary>
    ''' Shared result for issue item queries. It follows the same template-then-result pattern as
    ''' _GetIssueHeaderRecords but holds ISSUE_ITEMRecord elements.
    ''' </summary>
    Private Shared _GetIssueItemRecords() As ISSUE_ITEMRecord
    ''' <summary>
    ''' Queries issue items matching searchParms. It returns the parsed records, or Nothing on an
    ''' empty reply, on a status other than STR_03, or on a parse failure.
    ''' </summary>
    Public Shared Function GetIssueItemRecords(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy,
                                                ByVal searchParms As MasterfileGetParms.IssueHeaderAndDetailGetParms) As ISSUE_ITEMRecord()
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        _IsProcessing = True
        Dim waitingResult As ISSUE_ITEMRecord() = _GetIssueItemRecords

        Dim s As String = searchParms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        'set up the callback function for processing the server response message 
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetIssueItemRecords
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' Element 0 must be the blank ISSUE_ITEMRecord before the send, because both the names
        ' copied to the command and the handler's parse call depend on it.
        ReDim _GetIssueItemRecords(0)
        _GetIssueItemRecords(0) = New ISSUE_ITEMRecord

        'set up the command pass to the sever
        Dim ts As New TELTANORDataStructures.ServerTaskInfo
        Dim c As New TELTANORDataStructures.ServerCommandInfo
        ts = New TELTANORDataStructures.ServerTaskInfo("FAS",
                                                            "FASTISS",
                                                            "GENERAL")

        ' Command STR_03 selects items where the header query uses STR_02. The search text from
        ' searchParms is the message.
        c = New TELTANORDataStructures.ServerCommandInfo(ts,
                                                    STR_03,
                                                    STR_01,
                                                    STR_00,
                                                    "Y",
                                                    s)
        With _GetIssueItemRecords(0)
            c.DatabaseName = .DatabaseName
            c.RecordName = .RecordName
        End With

        SearchSocket.SendCommand(ts, c)

        'wait for all the messages to be receive from the server
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Dim result As ISSUE_ITEMRecord() = _GetIssueItemRecords
        _GetIssueItemRecords = waitingResult
        Return result

    End Function

    ''' <summary>
    ''' Reply handler for the issue item query. It takes the same path as the header handler but
    ''' parses with ParseMultipleIssueItemRecords.
    ''' </summary>
    Private Shared Sub ProcessGetIssueItemRecords(ByVal sender As Object,
                            ByRef MH As TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET,
                            ByVal strInfo As String,
                            ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Try
            'Just to clear the delegate 
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetIssueItemRecords
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            'get record info
            Select Case MH.strStatus
                Case STR_03


                    ' A missing record array, or a Nothing first element, gives a Nothing result
                    ' and releases the caller without parsing.
                    Dim records() As String = _SCB.Records
                    If (records Is Nothing) Then _GetIssueItemRecords = Nothing : _IsProcessing = False : Exit Sub
                    If (records(LBound(records)) Is Nothing) Then _GetIssueItemRecords = Nothing : _IsProcessing = False : Exit Sub

                    ' Each parsed element is later converted to ISSUE_ITEMRecord by the loop. A
                    ' mismatched element throws InvalidCastException, and the Catch turns that
                    ' into Nothing.
                    Dim parsed() As MasterfileRecordBase = _GetIssueItemRecords(0).ParseMultipleIssueItemRecords(records)
                    If (parsed Is Nothing) Then _GetIssueItemRecords = Nothing : _IsProcessing = False : Exit Sub
                    If (parsed(LBound(parsed)) Is Nothing) Then _GetIssueItemRecords = Nothing : _IsProcessing = False : Exit Sub
                    ' The array is resized to exactly the parsed count, which discards the
                    ' template held at index 0.
                    ReDim _GetIssueItemRecords(parsed.Length - 1)

                    Dim iIndex As Int32 = 0

                    For Each obj As ISSUE_ITEMRecord In parsed
                        _GetIssueItemRecords(iIndex) = obj
                        iIndex += 1
                    Next

                    _IsProcessing = False

                Case STR_04
                    _GetIssueItemRecords = Nothing
                    _IsProcessing = False

                Case Else
                    _GetIssueItemRecords = Nothing
                    _IsProcessing = False

            End Select

        Catch ex As Exception
            ' Clearing the flag here keeps the caller's wait loop from spinning forever after a
            ' parse failure.
            _GetIssueItemRecords = Nothing
            _IsProcessing = False
        End Try
    End Sub

#End Region


End Class

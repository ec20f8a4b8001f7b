' Sends receipt, receipt-detail, receipt-deletion, AUP/CUP and adjustment-search requests to the
' server and blocks the caller until the reply has been handled. Each public function pumps
' Windows messages until the shared _IsProcessing flag clears, then sets it itself and saves the
' current value of its result field. It then configures the shared callback object (_SCB, or
' _GLSCB for purchasing), attaches a reply handler and HandleTimeout, and sends one or more
' commands. Each handler defined here reads MH.strStatus, treats STR_03 as success, writes the
' outcome into its shared result field and clears _IsProcessing, which ends the caller's wait. The
' deletion and AUP/CUP requests go out as a header message, one message per item, and an end code.
Imports System.Data.SqlClient
Imports TELTANOR.SharedDatabaseInterface
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Common
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANOR.QSSNETDatabases
Imports TELTANORSystem.qssnetutilitiesvb8.modProgress
Imports stdole
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.QSSNETBase.TELTANORNetReportGeneration.QSSNETReportGeneration


Partial Public Class MasterfileBroker

    ''' <summary>
    ''' Command code sent with the adjustment search in SearchADJUSTMENTRecord.
    ''' </summary>
    Private Const STR_05 As String = "05"

    ''' <summary>
    ''' Set True when AddReceiptRecordForPurchasing starts. ProcessAddReceiptRecordForPurchasing
    ''' clears it on status STR_03 or on an error status, so the caller's second wait loop keeps
    ''' running through intermediate STR_01 and STR_02 replies.
    ''' </summary>
    Private Shared _IsValidating As Boolean

    ''' <summary>
    ''' Result buffer for SearchADJUSTMENTRecord. Before the request goes out it is seeded with a
    ''' one-element array holding the caller's sample record.
    ''' </summary>
    Private Shared _SearchMasterfileRecordResult() As MasterfileRecordBase

    ''' <summary>
    ''' Filled by ProcessGetReceiptDetails. It stays Nothing when the server finds no records, the
    ''' cache is empty, another status arrives or parsing throws.
    ''' </summary>
    Private Shared _GetReceiptDetailsInfo() As ReceiptDetailsInfo
    ''' <summary>
    ''' Filled from the reply text by ProcessGetDeleteReceiptsAUPCUPInfo on status STR_03, and left
    ''' Nothing otherwise.
    ''' </summary>
    Private Shared _GetDeleteReceiptsAUPCUPInfo As DeleteReceiptsComputeAUPCUPInfo
    ''' <summary>
    ''' Reset to False before each GL receipt send. The STR_03 branch of ProcessAddGLReceiptRecord
    ''' is the one place in this class that sets it True.
    ''' </summary>
    Private Shared _addGLReceiptRecordResult As Boolean
    ''' <summary>
    ''' Replaced with a new object at the start of each purchasing call, then filled in by the
    ''' handler during both the validation send and the commit send.
    ''' </summary>
    Private Shared _addReceiptRecordForPurchasingResult As AddReceiptToPurchasingResult

    ''' <summary>
    ''' Sends one receipt record to the FASTRCT task on the given socket. It returns True when the
    ''' reply status is STR_03; any other status leaves the False that was set before sending.
    ''' </summary>
    Public Shared Function AddGLReceiptRecord(ByRef SearchSocket As TELTANORSocketProxy, Parms As AddGLReceiptParms) As Boolean
        '----------------------------------------------------------------------------------------------
        'Unit:	modSTORESAPI
        'Func:	AddGLReceiptRecord
        'Desc:	Add a GL receipt record to the STORES_RECEIPT db
        'NOTE:	This function is meant to run in its own application
        'Oct:	10/06/2017 12:00AM
        'File:  STORES_DB
        '----------------------------------------------------------------------------------------------
        Do While _IsProcessing
            ' DoEvents keeps the Windows message loop running while this call waits for an earlier
            ' request to release _IsProcessing.
            System.Windows.Forms.Application.DoEvents()
        Loop
        _IsProcessing = True
        ' A request started by a UI event while another waited puts that one's result back before it returns.
        Dim waitingResult As Boolean = _addGLReceiptRecordResult

        Dim strParms As String = Parms.ToString


        With EntryPoint._SCB
            ' Records are cached on the callback object, and ResetRecords drops any left over from
            ' an earlier request.
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        ''' ADD THE CACHE RECORD TO THE STORES_RECEIPT TABLE
        Dim tskInfo As New ServerTaskInfo("FAS", "FASTRCT", "GENERAL")
        Dim Command As New ServerCommandInfo(tskInfo, STR_02, STR_04, STR_00, "Y", strParms)
        ' The record size is the length of the whole parameter string and the record count is one,
        ' because the record goes out in a single message.
        Command.RecordSize = GetFormattedNumericValue(strParms.Length, 0, 4, False)
        Command.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4, False)

        ' These handlers are added on every call and removed by ProcessAddGLReceiptRecord when the
        ' reply arrives, so repeated calls do not stack subscriptions as long as each request gets
        ' a reply.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddGLReceiptRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' Cleared after the prior value was saved, so that only this request's reply can set it
        ' True.
        _addGLReceiptRecordResult = False

        SearchSocket.SendCommand(tskInfo, Command)

Leave:
        ' Waits until a handler clears _IsProcessing.
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Dim result As Boolean = _addGLReceiptRecordResult
        _addGLReceiptRecordResult = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Runs on the receive-complete event for a GL receipt send. It detaches itself and
    ''' HandleTimeout first, so replies to later requests do not reach it.
    ''' </summary>
    Private Shared Sub ProcessAddGLReceiptRecord(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        '----------------------------------------------------------------------------------------------
        'Unit:	modSTORESAPI
        'Func:	ProcessAddGLReceiptRecord
        'Desc:	After the AddGLReceiptRecord command has been transmitted successfully a RECEIVE
        '       event is fired, which causes this routine to process the response from the server
        'Oct:	10/06/2017 12:00AM
        'File:  STORES_DB
        '----------------------------------------------------------------------------------------------
        Try

            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddGLReceiptRecord
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout


            ' Only STR_03 counts as success; every other status leaves the result False.
            Select Case MH.strStatus
                Case STR_03
                    _addGLReceiptRecordResult = True
            End Select

        Catch ex As Exception
        Finally
            ' The Finally block runs whether or not the status check throws, so the server-respond
            ' flag is reset and the waiting caller is released in every case.
            EntryPoint._MySocketProxy.ResetServerRespondFlag(True)
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends the record to the PORCV task over the GL socket in two phases. The first send has
    ''' ValidateOnly True; the second, with ValidateOnly False, is sent only if validation
    ''' succeeded.
    ''' </summary>
    Public Shared Function AddReceiptRecordForPurchasing(Parms As AddReceiptToPurchasingParms) As AddReceiptToPurchasingResult
        '----------------------------------------------------------------------------------------------
        'Unit:	modSTORESAPI
        'Func:	AddReceiptRecordForPurchasing
        'Desc:	Validate, then add a receipt record for purchasing
        'NOTE:	This function is meant to run in its own application.
        'Oct:	03/31/2020 12:00AM
        'File:  STORES_DB
        '----------------------------------------------------------------------------------------------
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        _IsProcessing = True
        ' Saved here and put back before either return below.
        Dim waitingResult As AddReceiptToPurchasingResult = _addReceiptRecordForPurchasingResult
        _IsValidating = True
        ' A fresh result object ensures that fields from an earlier purchasing request cannot
        ' carry into this one.
        _addReceiptRecordForPurchasingResult = New AddReceiptToPurchasingResult

        ' Validation phase: the server checks the record without adding it.
        Parms.ValidateOnly = True
        Dim strParms As String = Parms.ToString()

        With EntryPoint._GLSCB
            ' Caching is off because the handler reads the validation reply from strInfo through
            ' NotifyProcessCommand, not from cached records.
            .Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
            .ResetRecords()
            .SuppressStatus = True
        End With

        ''' SEND THE RECEIPT TO PURCHASING
        Dim tskInfo As New ServerTaskInfo("GLD", "PORCV", "GENERAL")
        Dim Command As New ServerCommandInfo(tskInfo, STR_02, STR_02, STR_00, "Y", strParms)
        ' ProcessAddReceiptRecordForPurchasing never detaches itself, so each event is
        ' unsubscribed before it is subscribed again. Without this, the handler would run once for
        ' every earlier call.
        RemoveHandler EntryPoint._GLSCB.NotifyProcessCommand, AddressOf ProcessAddReceiptRecordForPurchasing
        RemoveHandler EntryPoint._GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._GLSCB.NotifyProcessCommand, AddressOf ProcessAddReceiptRecordForPurchasing
        AddHandler EntryPoint._GLSCB.NotifyServerTimeout, AddressOf HandleTimeout

        EntryPoint._GLSocketProxy.SendCommand(tskInfo, Command)

Leave:
        ' This loop ends at the first validation reply of any status, because the handler clears
        ' _IsProcessing in its Finally block.
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' Keeps pumping until a STR_03 or error reply clears _IsValidating. Example: replies
        ' STR_02 then STR_03. The STR_02 reply ends the loop above with Succeeded True, and the
        ' STR_03 reply ends this one.
        Do While _IsValidating
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' A failed validation returns at once with the server's trimmed text in ErrorMsg, and the
        ' add is never sent.
        If (_addReceiptRecordForPurchasingResult.Succeeded = False) Then
            Dim result As AddReceiptToPurchasingResult = _addReceiptRecordForPurchasingResult
            _addReceiptRecordForPurchasingResult = waitingResult
            Return result
        Else
            ' Commit phase: the same parameters are serialized again with ValidateOnly False.
            Parms.ValidateOnly = False
            strParms = Parms.ToString()
            With EntryPoint._GLSCB
                ' Switches to cached records and to the receive-complete event for the commit
                ' reply.
                .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
                .ResetRecords()
                .SuppressStatus = True
                ' Removing before adding keeps a single subscription on these events, as in the
                ' validation phase.
                RemoveHandler .NotifyReceiveComplete, AddressOf ProcessAddReceiptRecordForPurchasing
                RemoveHandler .NotifyServerTimeout, AddressOf HandleTimeout
                AddHandler EntryPoint._GLSCB.NotifyReceiveComplete, AddressOf ProcessAddReceiptRecordForPurchasing
                AddHandler EntryPoint._GLSCB.NotifyServerTimeout, AddressOf HandleTimeout
            End With

            Command = New ServerCommandInfo(tskInfo, STR_02, STR_02, STR_00, "Y", strParms)
            ' The validation reply cleared _IsProcessing, so it is set again here for the loop
            ' below to wait on.
            _IsProcessing = True
            EntryPoint._GLSocketProxy.SendCommand(tskInfo, Command)
            Do While _IsProcessing
                System.Windows.Forms.Application.DoEvents()
            Loop
            ' If the commit reply has status STR_01, the result still holds the validation
            ' outcome, because that status changes nothing.
            Dim result As AddReceiptToPurchasingResult = _addReceiptRecordForPurchasingResult
            _addReceiptRecordForPurchasingResult = waitingResult
            Return result
        End If
    End Function

    ''' <summary>
    ''' Shared by both phases. It does not detach itself, and every reply clears _IsProcessing in
    ''' Finally whatever its status.
    ''' </summary>
    Private Shared Sub ProcessAddReceiptRecordForPurchasing(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        '----------------------------------------------------------------------------------------------
        'Unit:	modSTORESAPI
        'Func:	ProcessAddReceiptRecordForPurchasing
        'Desc:	After the AddReceiptRecordForPurchasing command has been transmitted successfully a RECEIVE
        '       event is fired, which causes this routine to process the response from the server
        'Oct:	03/31/2020 12:00AM
        'File:  STORES_DB
        '----------------------------------------------------------------------------------------------
        Try
            ' STR_01 changes nothing. STR_02 marks success but leaves _IsValidating set. STR_03
            ' marks success and ends validation. Any other status records failure with the trimmed
            ' reply text and ends validation.
            Select Case MH.strStatus
                Case STR_01
                    'DO NOTHING

                Case STR_02
                    With _addReceiptRecordForPurchasingResult
                        .Succeeded = True
                        .ErrorMsg = String.Empty
                    End With
                Case STR_03
                    With _addReceiptRecordForPurchasingResult
                        .Succeeded = True
                        .ErrorMsg = String.Empty
                    End With
                    _IsValidating = False
                Case Else
                    With _addReceiptRecordForPurchasingResult
                        .Succeeded = False
                        .ErrorMsg = Trim(strInfo)
                    End With
                    _IsValidating = False
            End Select

        Catch ex As Exception
        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends the search parameters to FASTRCT with option STR_01 and returns the parsed receipt
    ''' detail records, or Nothing.
    ''' </summary>
    Public Shared Function GetReceiptDetails(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As ReceiptDetailsGetParms) As ReceiptDetailsInfo()
        '----------------------------------------------------------------------------------------------
        'Unit:	modSTORESAPI
        'Func:	GetReceiptDetails
        'Desc:	Get the receipt detail records meeting the search criteria
        'NOTE:	This function is meant to run in its own application
        'Oct:	10/06/2017 12:00AM
        'File:  STORES_DB
        '----------------------------------------------------------------------------------------------
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        _IsProcessing = True
        Dim waitingResult As ReceiptDetailsInfo() = _GetReceiptDetailsInfo

        Dim strSearchInfo As String = searchParms.ToString

        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        ' Attached before the send and removed by ProcessGetReceiptDetails when the reply arrives.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetReceiptDetails
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ''' CLEAR PREVIOUS _GetReceiptDetailsInfo
        _GetReceiptDetailsInfo = Nothing

        ''' GET THE RECEIPT DETAILS
        Dim tskInfo As New ServerTaskInfo("FAS", "FASTRCT", "GENERAL")
        Dim Command As New ServerCommandInfo(tskInfo, STR_02, STR_01, STR_00, "Y", strSearchInfo)

        SearchSocket.SendCommand(tskInfo, Command)

Leave:
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' Nothing is returned for status STR_04, for an empty cache, for any other status and for
        ' an exception in parsing, so callers cannot tell these cases apart from the return value.
        Dim result As ReceiptDetailsInfo() = _GetReceiptDetailsInfo
        _GetReceiptDetailsInfo = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Receive-complete handler for GetReceiptDetails. It detaches itself first, then sets the
    ''' result according to the reply status.
    ''' </summary>
    Private Shared Sub ProcessGetReceiptDetails(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        '----------------------------------------------------------------------------------------------
        'Unit:	modSTORESAPI
        'Func:	ProcessGetReceiptDetails
        'Desc:	After the get receipt details command has been transmitted successfully a RECEIVE
        '       event is fired, which causes this routine to process the response from the server
        'Oct:	10/06/2017 12:00AM
        'File:  STORES_DB/RECEIPTLAD_DB
        '----------------------------------------------------------------------------------------------
        Try

            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetReceiptDetails
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Select Case MH.strStatus
                Case STR_03
                    ' On success the records come from the callback object's cache, filled because
                    ' the caller set CACHE_RECORDS, not from strInfo.
                    Dim strRecords() As String = EntryPoint._SCB.Records

                    ' A null array, or a null first element checked at LBound, means nothing was
                    ' cached, and the result stays Nothing.
                    If strRecords Is Nothing Then
                        _IsProcessing = False
                    ElseIf strRecords(LBound(strRecords)) Is Nothing Then
                        _IsProcessing = False
                    Else
                        _GetReceiptDetailsInfo = ReceiptDetailsInfo.ParseMultiple(strRecords)
                        _IsProcessing = False
                    End If

                ' Status 04 means no records found. The details result is Nothing.
                Case STR_04
                    '''SEND NO RECORDS FOUND
                    _GetReceiptDetailsInfo = Nothing
                    _IsProcessing = False
                ' Other statuses leave the Nothing that GetReceiptDetails set before sending.
                Case Else
                    _IsProcessing = False
            End Select
        Catch eX As Exception
            ' An exception also releases the caller; the result keeps whatever was last assigned.
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends a delete request to FASTRCT as a header carrying the parameters, one message per
    ''' receipt detail, and an end code. The result comes from the reply to the end code.
    ''' </summary>
    Public Shared Function DeleteReceipts(ByRef SearchSocket As TELTANORSocketProxy, Parms As DeleteReceiptsRequestParms) As MasterfileAddChangeDeleteResult
        '----------------------------------------------------------------------------------------------
        'Unit:	modSTORESAPI
        'Func:	DeleteReceipts
        'Desc:	Delete receipts and their receipt details
        'NOTE:	This function is meant to run in its own application
        'Oct:	10/10/2017 12:00AM
        'File:  STORES_DB/STR_DB
        '----------------------------------------------------------------------------------------------
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        _IsProcessing = True
        Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim strParms As String = Parms.ToString

        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        ''' SEND DELETE RECEIPTS REQUEST INFO
        Dim tskInfo As New ServerTaskInfo("FAS", "FASTRCT", "GENERAL")
        ' The header message carries the request parameters with status STR_01.
        Dim Command As New ServerCommandInfo(tskInfo, STR_04, STR_01, STR_01, "Y", strParms)
        SearchSocket.SendCommand(tskInfo, Command)

        ''' SEND THE DELETE RECEIPT LOCATORS LIST
        If Not Parms.ReceiptDetails Is Nothing Then
            ' The header's Command object is reused. Each pass resets its codes and message and
            ' sends it with status STR_02.
            For Each nextReceiptDetails As ReceiptDetailsInfo In Parms.ReceiptDetails
                Command.CMD = STR_04
                Command.OPT = STR_01
                Command.Status = STR_02
                Command.Message = nextReceiptDetails.ToDeleteRequestString
                ' The record size is fixed by DELETE_REQ_BUFFER_SIZE rather than taken from the
                ' message length.
                Command.RecordSize = GetFormattedNumericValue(ReceiptDetailsInfo.DELETE_REQ_BUFFER_SIZE, 0, 4, False)
                Command.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4, False)
                SearchSocket.SendCommand(tskInfo, Command)
            Next
        End If
        '''SEND END CODE
        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, Nothing)

        ' The result is seeded as a failure, and the handlers are attached only after the detail
        ' messages, just before the end code. If the handler throws, or no reply assigns a result,
        ' the failure is what gets returned.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessDeleteReceipts
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' End code: status STR_03 with an empty message.
        Command = New ServerCommandInfo(tskInfo, STR_04, STR_01, STR_03, "Y", "")

        SearchSocket.SendCommand(tskInfo, Command)

Leave:
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result

    End Function

    ''' <summary>
    ''' Receive-complete handler for DeleteReceipts. It detaches itself, then builds a success
    ''' result or a failure result from the reply.
    ''' </summary>
    Private Shared Sub ProcessDeleteReceipts(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        '----------------------------------------------------------------------------------------------
        'Unit:	modSTORESAPI
        'Func:	ProcessDeleteReceipts
        'Desc:	ProcessDeleteReceipts
        'NOTE:	This function is meant to run in its own application
        'Oct:	10/10/2017 12:00AM
        'File:  STORES_DB/STR_DB
        '----------------------------------------------------------------------------------------------
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessDeleteReceipts
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            ' STR_03 yields a success result with no message.
            Select Case MH.strStatus
                Case STR_03
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing, Nothing)
                    _IsProcessing = False
                Case Else

                    Dim errObj As DeleteReceiptsSOHErrorInfo = Nothing

                    If Not String.IsNullOrEmpty(strInfo) Then

                        ' Padding to 40 characters keeps Substring(0, 4) from throwing on short
                        ' text. For example, "SOH" becomes "SOH" plus 37 spaces, and its first
                        ' four characters trim to "SOH".
                        strInfo = strInfo.PadRight(40)

                        Dim errType As String = Trim(strInfo.Substring(0, 4))

                        ' A structured error object is built from the padded text only when the
                        ' text starts with "SOH"; any other text leaves errObj Nothing.
                        If errType = "SOH" Then
                            errObj = New DeleteReceiptsSOHErrorInfo(strInfo)
                        End If

                    End If

                    ' The failure result carries the padded text, so the message may have trailing
                    ' spaces. When the reply had no text, the message is that empty value.
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo, False, Nothing, errObj)
                    _IsProcessing = False

            End Select

        Catch eX As Exception
            ' After an exception the result keeps whatever was last assigned, normally the failure
            ' seeded by DeleteReceipts.
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same three-part protocol as DeleteReceipts but with option STR_02. It returns the
    ''' AUP/CUP info parsed from the reply to the end code, or Nothing.
    ''' </summary>
    Public Shared Function GetDeleteReceiptsAUPCUPInfo(ByRef SearchSocket As TELTANORSocketProxy, Parms As DeleteReceiptsComputeAUPCUPParms) As DeleteReceiptsComputeAUPCUPInfo

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        _IsProcessing = True
        Dim waitingResult As DeleteReceiptsComputeAUPCUPInfo = _GetDeleteReceiptsAUPCUPInfo

        Dim strParms As String = Parms.ToString

        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        ''' SEND DELETE RECEIPTS REQUEST INFO
        Dim tskInfo As New ServerTaskInfo("FAS", "FASTRCT", "GENERAL")
        ' The header message carries the parameters with status STR_01.
        Dim Command As New ServerCommandInfo(tskInfo, STR_04, STR_02, STR_01, "Y", strParms)
        SearchSocket.SendCommand(tskInfo, Command)

        ''' SEND THE RECEIPTS LIST
        If Not Parms.ReceiptsQtyInfo Is Nothing Then
            For Each nextReceiptQtyInfo As DeleteReceiptsComputeAUPCUPParms.ReceiptQtyInfo In Parms.ReceiptsQtyInfo
                Command.CMD = STR_04
                Command.OPT = STR_02
                Command.Status = STR_02
                ' Each item is sent with a fixed record size of 25, whatever the length of its
                ' ToString output.
                Command.RecordSize = GetFormattedNumericValue(25, 0, 4, False)
                Command.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4, False)
                Command.Message = nextReceiptQtyInfo.ToString
                SearchSocket.SendCommand(tskInfo, Command)
            Next
        End If
        '''SEND END CODE
        _GetDeleteReceiptsAUPCUPInfo = Nothing
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetDeleteReceiptsAUPCUPInfo
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' End code: status STR_03 with an empty message.
        Command = New ServerCommandInfo(tskInfo, STR_04, STR_02, STR_03, "Y", "")
        SearchSocket.SendCommand(tskInfo, Command)

Leave:
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Dim result As DeleteReceiptsComputeAUPCUPInfo = _GetDeleteReceiptsAUPCUPInfo
        _GetDeleteReceiptsAUPCUPInfo = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Receive-complete handler for GetDeleteReceiptsAUPCUPInfo. It detaches itself and sets the
    ''' result from the reply status.
    ''' </summary>
    Private Shared Sub ProcessGetDeleteReceiptsAUPCUPInfo(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        '----------------------------------------------------------------------------------------------
        'Unit:	modSTORESAPI
        'Func:	ProcessGetDeleteReceiptsAUPCUPInfo
        'Desc:	After the delete receipts AUP/CUP command has been transmitted successfully a RECEIVE
        '       event is fired, which causes this routine to process the response from the server
        'Oct:	10/10/2017 12:00AM
        'File:  STORES_DB/RECEIPTLAD_DB
        '----------------------------------------------------------------------------------------------
        Try

            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetDeleteReceiptsAUPCUPInfo
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            ' STR_03 parses strInfo directly, not cached records. Other statuses and exceptions
            ' leave the Nothing set by the caller.
            Select Case MH.strStatus
                Case STR_03
                    _GetDeleteReceiptsAUPCUPInfo = DeleteReceiptsComputeAUPCUPInfo.Parse(strInfo)
                    _IsProcessing = False
                Case Else
                    _IsProcessing = False
            End Select
        Catch eX As Exception
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Sends the search parameters to the FASTADJ task with command STR_05, naming the table
    ''' through the sample record's DatabaseName and RecordName. It returns whatever
    ''' ProcessSearchADJUSTMENTRecord leaves in the result array.
    ''' </summary>
    Public Shared Function SearchADJUSTMENTRecord(ByRef SearchSocket As TELTANORSocketProxy, searchParms As IDataRequestParms, sampleObjectInstance As MasterfileRecordBase) As MasterfileRecordBase()
        '----------------------------------------------------------------------------------------------
        'Unit:	modSTORESAPI
        'Func:	SearchADJUSTMENTRecord
        'Desc:	Search for Adjustment Records
        'NOTE:	This function is meant to run in its own application
        'Oct:	01/29/2018 12:00AM
        'File:  ADJUSTMENT_DB
        '----------------------------------------------------------------------------------------------
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        _IsProcessing = True
        Dim waitingResult As MasterfileRecordBase() = _SearchMasterfileRecordResult

        Dim strParms As String = searchParms.ToString

        With EntryPoint._SCB
            ' Caching is off here, and the reply arrives through NotifyProcessCommand rather than
            ' the receive-complete event.
            .Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
            .ResetRecords()
            .SuppressStatus = True
        End With

        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessSearchADJUSTMENTRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' The sample object supplies the names used below, and it stays the array's only element
        ' unless the handler replaces the array.
        ReDim _SearchMasterfileRecordResult(0)
        _SearchMasterfileRecordResult(0) = sampleObjectInstance

        ''' SEARCH FOR RECORDS IN THE ADJUSTMENT TABLE 
        Dim TableAlias As String = Trim(_SearchMasterfileRecordResult(0).RecordName)

        Dim tskInfo As New ServerTaskInfo("FAS", "FASTADJ", "GENERAL")
        Dim Command As New ServerCommandInfo(tskInfo, STR_05, STR_01, STR_00, "Y", strParms)
        ' The command names its table through these two fields, taken from the sample record.
        Command.DatabaseName = _SearchMasterfileRecordResult(0).DatabaseName
        Command.RecordName = _SearchMasterfileRecordResult(0).RecordName

        SearchSocket.SendCommand(tskInfo, Command)
        ' The status message is shown after the send and cleared once the wait ends.
        EntryPoint._mainForm.DisplayStatus("Search in progress...")

SEARCH:
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop

Leave:
        Try
            ' The handler is removed from both events inside a Try that swallows errors.
            ' RemoveHandler on a delegate that is not attached has no effect, so this works
            ' whichever event was subscribed.
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessSearchADJUSTMENTRecord
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSearchADJUSTMENTRecord
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        EntryPoint._mainForm.DisplayStatus(Nothing)
        ' The prior result is restored after this call's result is taken, as in the other
        ' requests.
        Dim result As MasterfileRecordBase() = _SearchMasterfileRecordResult
        _SearchMasterfileRecordResult = waitingResult
        Return result
    End Function


End Class

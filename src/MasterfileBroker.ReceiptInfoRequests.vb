' Sends program-option, stock and receipt requests to a server through a TELTANORSocketProxy and
' turns each reply into a typed result that is returned synchronously. Every public function
' follows one pattern over shared state. It pumps Application.DoEvents until the shared
' _IsProcessing flag clears, then claims the flag. It primes the shared _SCB callback, attaches
' its reply handler plus HandleTimeout, seeds its own shared result field and sends one command.
' The matching Process handler detaches both handlers, fills that field from the reply status and
' strInfo or the cached rows, and clears _IsProcessing in Finally, which ends the caller's second
' wait so it can read the field and restore the value it found on entry.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Imports System.Data.OleDb
Imports TELTANORNetDatabases.QSSSQLVBNetMasterfileDA

Imports System.Data.Sql
Imports System.Data.SqlClient

Partial Public Class MasterfileBroker

#Region "PROGOPTION Records"

  ''' <summary>
  ''' Adds or changes one PROGRAM_OPTION record. Parms.ToString() is the payload, and
  ''' sampleObjectInstance supplies the database name, record name and record size for the command
  ''' header.
  ''' </summary>
  Public Shared Function AddChangeProgOptionRecord(ByRef SearchSocket As TELTANORSocketProxy, Parms As PROGRAM_OPTIONRecord, sampleObjectInstance As MasterfileRecordBase) As MasterfileAddChangeDeleteResult
    ' Requests are serialised on this flag because they all share one callback object, its handler
    ' list and its record cache; UI messages keep being pumped while waiting.
    While _IsProcessing
      Application.DoEvents()
    End While
    ' Claimed before _SCB is touched, so a request started by a UI event pumped later waits in its
    ' own loop instead of reconfiguring _SCB mid-request.
    _IsProcessing = True
    ' A request started by a UI event while another waited puts that one's result back before it returns.
    Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
    Dim s As String = Parms.ToString()
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    ' Drops rows cached from an earlier reply before this command's reply can arrive.
    _SCB.ResetRecords()
    _SCB.SuppressStatus = True
    Dim ST As New ServerTaskInfo, SC As New ServerCommandInfo
    ST = New ServerTaskInfo("FAS", "FASTCM", "GENERAL")
    SC = New ServerCommandInfo(ST, STR_03, STR_02, "00", "Y", s)
    SC.DatabaseName = sampleObjectInstance.DatabaseName
    SC.RecordName = sampleObjectInstance.RecordName
    ' Size comes from the sample record here, whereas AddReceiptRecord uses the length of its
    ' payload string.
    SC.RecordSize = GetFormattedNumericValue(sampleObjectInstance.Size.ToString, 0, 4, False)
    SC.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4, False) 'for add command
    ' Attached before SendCommand so the handler is in place however soon the reply arrives; the
    ' handler removes both again when it runs.
    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeProgOptionRecord
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
    ' Seeded as unsuccessful with the sample record; the caller sees this value only if the
    ' handler does not replace it before _IsProcessing clears.
    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, sampleObjectInstance)
    SearchSocket.SendCommand(ST, SC)
    ' Second wait: pumps messages until the handler's Finally block clears _IsProcessing.
    While _IsProcessing
      Application.DoEvents()
    End While
    Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
    _addChangeDeleteMasterfileRecord = waitingResult
    Return result
  End Function

  ''' <summary>
  ''' On STR_03 it replaces the seeded result with a successful one carrying neither message nor
  ''' record; any other status gives an unsuccessful result with strInfo as its message.
  ''' </summary>
  Private Shared Sub ProcessAddChangeProgOptionRecord(ByVal sender As Object,
                                                      ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                      ByVal strInfo As String,
                                                      ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Try
      ' Detaching first stops this handler from also firing for the reply to a later, different
      ' request on the same _SCB.
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeProgOptionRecord
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      Select Case MH.strStatus
        Case STR_03 '  SUCCESSFUL
          _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing, Nothing)
        Case Else
          _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
      End Select
    Catch ex As Exception
    Finally
      ' Only the two add handlers in this file reset the proxy's server-respond flag, and they do
      ' it on every outcome.
      _MySocketProxy.ResetServerRespondFlag(True)
      ' Clearing the flag in Finally releases the caller's wait loop even when building the result
      ' throws.
      _IsProcessing = False
    End Try
  End Sub

#End Region

#Region "Stores Quantity Info"
  ''' <summary>
  ''' Shared by GetStockQuantityInfo and GetUpdatedStockQuantityInfo, which both reply through
  ''' ProcessGetStockQuantityInfo.
  ''' </summary>
  Private Shared _GetStockQuantityInfoResult As StockQuantityInfo
  ''' <summary>
  ''' Returns Nothing unless the reply status is STR_03 and StockQuantityInfo builds from strInfo
  ''' without throwing.
  ''' </summary>
  Public Shared Function GetStockQuantityInfo(ByRef SearchSocket As TELTANORSocketProxy, searchParms As StockQuantityGetParms) As StockQuantityInfo
    While _IsProcessing
      Application.DoEvents()
    End While
    _IsProcessing = True
    Dim waitingResult As StockQuantityInfo = _GetStockQuantityInfoResult
    Dim s As String = searchParms.ToString()
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()
    _SCB.SuppressStatus = True
    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetStockQuantityInfo
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
    ' Reset before sending so a no-key or failed reply leaves Nothing rather than an earlier
    ' request's value.
    _GetStockQuantityInfoResult = Nothing
    Dim ST As New ServerTaskInfo, SC As New ServerCommandInfo
    ST = New ServerTaskInfo("FAS", "FASTSTK", "GENERAL")
    ' Differs from the updated-quantity request only by STR_01 here versus STR_04, and by its
    ' parameter type.
    SC = New ServerCommandInfo(ST, STR_02, STR_01, "00", "Y", s)
    SearchSocket.SendCommand(ST, SC)
    While _IsProcessing
      Application.DoEvents()
    End While
    Dim result As StockQuantityInfo = _GetStockQuantityInfoResult
    _GetStockQuantityInfoResult = waitingResult
    Return result
  End Function

  ''' <summary>
  ''' Same request and reply handling as GetStockQuantityInfo, with UpdatedStockQuantityGetParms as
  ''' the payload.
  ''' </summary>
  Public Shared Function GetUpdatedStockQuantityInfo(ByRef SearchSocket As TELTANORSocketProxy, searchParms As UpdatedStockQuantityGetParms) As StockQuantityInfo
    While _IsProcessing
      Application.DoEvents()
    End While
    _IsProcessing = True
    Dim waitingResult As StockQuantityInfo = _GetStockQuantityInfoResult
    Dim s As String = searchParms.ToString()
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()
    _SCB.SuppressStatus = True
    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetStockQuantityInfo
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
    _GetStockQuantityInfoResult = Nothing
    Dim ST As New ServerTaskInfo, SC As New ServerCommandInfo
    ST = New ServerTaskInfo("FAS", "FASTSTK", "GENERAL")
    SC = New ServerCommandInfo(ST, STR_02, STR_04, "00", "Y", s)
    SearchSocket.SendCommand(ST, SC)
    While _IsProcessing
      Application.DoEvents()
    End While
    Dim result As StockQuantityInfo = _GetStockQuantityInfoResult
    _GetStockQuantityInfoResult = waitingResult
    Return result
  End Function

  ''' <summary>
  ''' Any status other than STR_03, or a throw from the StockQuantityInfo constructor, leaves the
  ''' Nothing seeded by the caller.
  ''' </summary>
  Private Shared Sub ProcessGetStockQuantityInfo(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Try
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetStockQuantityInfo
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      Select Case MH.strStatus
        Case STR_03 '  SUCCESSFUL
          _GetStockQuantityInfoResult = New StockQuantityInfo(strInfo)
          _IsProcessing = False
        Case STR_04 ' NO KEY EXISTS
          _IsProcessing = False
        Case Else
          _IsProcessing = False
      End Select
    Catch ex As Exception
    Finally
      ' Runs whatever branch was taken, so each caller's wait loop ends once a reply arrives.
      _IsProcessing = False
    End Try
  End Sub
#End Region

#Region "StockSurcharge Info"
  ''' <summary>
  ''' Every call restores the value it found, so outside a request this field keeps its initial
  ''' Nothing.
  ''' </summary>
  Private Shared _GetStockSurchargeInfoResult As StockSurchargeInfo
  Public Shared Function GetStockSurchargeInfo(ByRef SearchSocket As TELTANORSocketProxy, searchParms As StockSurchargeGetParms) As StockSurchargeInfo
    While _IsProcessing
      Application.DoEvents()
    End While
    _IsProcessing = True
    Dim waitingResult As StockSurchargeInfo = _GetStockSurchargeInfoResult
    Dim s As String = searchParms.ToString()
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()
    _SCB.SuppressStatus = True
    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetStockSurchargeInfo
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
    _GetStockSurchargeInfoResult = Nothing
    Dim ST As New ServerTaskInfo, SC As New ServerCommandInfo
    ST = New ServerTaskInfo("FAS", "FASTSTK", "GENERAL")
    ' Same server task as the stock quantity requests, with STR_02 as the third argument.
    SC = New ServerCommandInfo(ST, STR_02, STR_02, "00", "Y", s)
    SearchSocket.SendCommand(ST, SC)
    While _IsProcessing
      Application.DoEvents()
    End While
    Dim result As StockSurchargeInfo = _GetStockSurchargeInfoResult
    _GetStockSurchargeInfoResult = waitingResult
    Return result
  End Function

  ''' <summary>
  ''' Mirrors ProcessGetStockQuantityInfo: only an STR_03 reply produces a StockSurchargeInfo, built
  ''' from strInfo.
  ''' </summary>
  Private Shared Sub ProcessGetStockSurchargeInfo(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Try
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetStockSurchargeInfo
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      Select Case MH.strStatus
        Case STR_03 '  SUCCESSFUL
          _GetStockSurchargeInfoResult = New StockSurchargeInfo(strInfo)
          _IsProcessing = False
        Case STR_04 ' NO KEY EXISTS
          _IsProcessing = False
        Case Else
          _IsProcessing = False
      End Select
    Catch ex As Exception
    Finally
      _IsProcessing = False
    End Try
  End Sub
#End Region

#Region "Receipt Records"

  ''' <summary>
  ''' Holds one blank STORES_RECEIPTRecord while a request is pending, then the parsed records or
  ''' Nothing.
  ''' </summary>
  Private Shared _GetReceiptRecords() As STORES_RECEIPTRecord

  ''' <summary>
  ''' Unlike the info requests, the result is built from the rows _SCB caches rather than from
  ''' strInfo.
  ''' </summary>
  Public Shared Function GetReceiptRecords(ByRef SearchSocket As TELTANORSocketProxy, searchParms As MasterfileGetParms.ReceiptDetailsGetParms) As STORES_RECEIPTRecord()
    While _IsProcessing
      Application.DoEvents()
    End While
    _IsProcessing = True
    Dim waitingResult As STORES_RECEIPTRecord() = _GetReceiptRecords
    Dim s As String = searchParms.ToString()
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()
    _SCB.SuppressStatus = True
    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetReceiptRecords
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
    ' The blank record is needed twice: its DatabaseName and RecordName go into the command
    ' header, and the handler parses through element 0, so it must be stored before SendCommand.
    _GetReceiptRecords = {New STORES_RECEIPTRecord}
    Dim ST As New ServerTaskInfo, SC As New ServerCommandInfo
    ST = New ServerTaskInfo("FAS", "FASTRCT", "GENERAL")
    SC = New ServerCommandInfo(ST, STR_02, STR_02, STR_00, "Y", s)
    SC.DatabaseName = _GetReceiptRecords(0).DatabaseName
    SC.RecordName = _GetReceiptRecords(0).RecordName
    SearchSocket.SendCommand(ST, SC)
    While _IsProcessing
      Application.DoEvents()
    End While
    Dim result As STORES_RECEIPTRecord() = _GetReceiptRecords
    _GetReceiptRecords = waitingResult
    Return result
  End Function

  ''' <summary>
  ''' Returns Nothing for missing cached rows, an empty first row, an empty parse, a status other
  ''' than STR_03 or any exception; otherwise copies the parsed records into a new array.
  ''' </summary>
  Private Shared Sub ProcessGetReceiptRecords(ByVal sender As Object,
                                                  ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                  ByVal strInfo As String,
                                                  ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Try
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetReceiptRecords
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

      Select Case MH.strStatus
        Case STR_03 '  SUCCESSFUL
          ' Every row cached for this reply; the caller's ResetRecords keeps earlier replies out.
          Dim arstr() As String = _SCB.Records
          If arstr Is Nothing Then
            _GetReceiptRecords = Nothing
            _IsProcessing = False
            Exit Sub
          End If
          ' Only the first slot is tested; an empty array makes this index throw, and the Catch
          ' then returns Nothing.
          If arstr(LBound(arstr)) Is Nothing Then
            _GetReceiptRecords = Nothing
            _IsProcessing = False
            Exit Sub
          End If

          ' Called on the blank seed record, which is why the caller stored it before sending.
          Dim mfa() As MasterfileRecordBase = _GetReceiptRecords(0).ParseMultipleReceiptRecords(arstr)

          If mfa Is Nothing Then
            _GetReceiptRecords = Nothing
            _IsProcessing = False
            Exit Sub
          End If
          If mfa(LBound(mfa)) Is Nothing Then
            _GetReceiptRecords = Nothing
            _IsProcessing = False
            Exit Sub
          End If

          ' Sized to the parse result, so three parsed records give ReDim (2), indices 0 to 2;
          ' without Preserve the seed record is dropped.
          ReDim _GetReceiptRecords(mfa.Length - 1)

          Dim j As Integer = 0

          ' Each element is cast to STORES_RECEIPTRecord; an element of another type throws and
          ' the Catch sets the result to Nothing.
          For Each mf As STORES_RECEIPTRecord In mfa
            _GetReceiptRecords(j) = mf
            j += 1
          Next

          _IsProcessing = False
        Case STR_04 ' NO KEY EXISTS
          _GetReceiptRecords = Nothing
          _IsProcessing = False
        Case Else
          _GetReceiptRecords = Nothing
          _IsProcessing = False
      End Select
    Catch ex As Exception
      ' A failed cast or parse reaches here, so the caller gets Nothing rather than a partly
      ' filled array.
      _GetReceiptRecords = Nothing
    Finally
      _IsProcessing = False
    End Try
  End Sub

#End Region

#Region "Receipt Amounts Info"
  ''' <summary>
  ''' Result field for GetReceiptAmountsInfo, seeded with Nothing before each send.
  ''' </summary>
  Private Shared _GetReceiptAmountsInfoResult As ReceiptAmountsInfo
  Public Shared Function GetReceiptAmountsInfo(ByRef SearchSocket As TELTANORSocketProxy, searchParms As ReceiptAmountsGetParms) As ReceiptAmountsInfo
    While _IsProcessing
      Application.DoEvents()
    End While
    _IsProcessing = True
    Dim waitingResult As ReceiptAmountsInfo = _GetReceiptAmountsInfoResult
    Dim s As String = searchParms.ToString()
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()
    _SCB.SuppressStatus = True
    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetReceiptAmountsInfo
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
    _GetReceiptAmountsInfoResult = Nothing
    Dim ST As New ServerTaskInfo, SC As New ServerCommandInfo
    ST = New ServerTaskInfo("FAS", "FASTRCT", "GENERAL")
    ' The three FASTRCT info requests differ only in this third argument: STR_01 for amounts,
    ' STR_02 for quantities, STR_03 for the new value info.
    SC = New ServerCommandInfo(ST, STR_03, STR_01, STR_00, "Y", s)
    SearchSocket.SendCommand(ST, SC)
    While _IsProcessing
      Application.DoEvents()
    End While
    Dim result As ReceiptAmountsInfo = _GetReceiptAmountsInfoResult
    _GetReceiptAmountsInfoResult = waitingResult
    Return result
  End Function
  ''' <summary>
  ''' Only an STR_03 reply yields a ReceiptAmountsInfo built from strInfo; other statuses leave
  ''' Nothing.
  ''' </summary>
  Private Shared Sub ProcessGetReceiptAmountsInfo(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Try
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetReceiptAmountsInfo
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      Select Case MH.strStatus
        Case STR_03 '  SUCCESSFUL
          _GetReceiptAmountsInfoResult = New ReceiptAmountsInfo(strInfo)
          _IsProcessing = False
        Case STR_04 ' NO KEY EXISTS
          _IsProcessing = False
        Case Else
          _IsProcessing = False
      End Select
    Catch ex As Exception
    Finally
      _IsProcessing = False
    End Try
  End Sub
#End Region

#Region "Receipt Qtys Info"
  Private Shared _GetReceiptQtysInfoResult As ReceiptQtysInfo
  ''' <summary>
  ''' Uses the same wait, send and restore sequence as GetReceiptAmountsInfo, with its own result
  ''' field.
  ''' </summary>
  Public Shared Function GetReceiptQtysInfo(ByRef SearchSocket As TELTANORSocketProxy, searchParms As ReceiptQtysGetParms) As ReceiptQtysInfo
    While _IsProcessing
      Application.DoEvents()
    End While
    _IsProcessing = True
    Dim waitingResult As ReceiptQtysInfo = _GetReceiptQtysInfoResult
    Dim s As String = searchParms.ToString()
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()
    _SCB.SuppressStatus = True
    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetReceiptQtysInfo
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
    _GetReceiptQtysInfoResult = Nothing
    Dim ST As New ServerTaskInfo, SC As New ServerCommandInfo
    ST = New ServerTaskInfo("FAS", "FASTRCT", "GENERAL")
    SC = New ServerCommandInfo(ST, STR_03, STR_02, STR_00, "Y", s)
    SearchSocket.SendCommand(ST, SC)
    While _IsProcessing
      Application.DoEvents()
    End While
    Dim result As ReceiptQtysInfo = _GetReceiptQtysInfoResult
    _GetReceiptQtysInfoResult = waitingResult
    Return result
  End Function
  ''' <summary>
  ''' A throw from the ReceiptQtysInfo constructor is swallowed, and the result stays Nothing.
  ''' </summary>
  Private Shared Sub ProcessGetReceiptQtysInfo(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Try
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetReceiptQtysInfo
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      Select Case MH.strStatus
        Case STR_03 '  SUCCESSFUL
          _GetReceiptQtysInfoResult = New ReceiptQtysInfo(strInfo)
          _IsProcessing = False
        Case STR_04 ' NO KEY EXISTS
          _IsProcessing = False
        Case Else
          _IsProcessing = False
      End Select
    Catch ex As Exception
    Finally
      _IsProcessing = False
    End Try
  End Sub
#End Region

#Region "Receipt NewValue,AUPC,UPC Info"
  Private Shared _GetReceiptNewValueAUPCUPInfoResult As ReceiptNewValueAUPCUPInfo
  ''' <summary>
  ''' Returns Nothing for any reply status other than STR_03.
  ''' </summary>
  Public Shared Function GetReceiptNewValueAUPCUPInfo(ByRef SearchSocket As TELTANORSocketProxy, searchParms As ReceiptNewValueAUPCUPGetParms) As ReceiptNewValueAUPCUPInfo
    While _IsProcessing
      Application.DoEvents()
    End While
    _IsProcessing = True
    Dim waitingResult As ReceiptNewValueAUPCUPInfo = _GetReceiptNewValueAUPCUPInfoResult
    Dim s As String = searchParms.ToString()
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()
    _SCB.SuppressStatus = True
    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetReceiptNewValueAUPCUPInfo
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
    _GetReceiptNewValueAUPCUPInfoResult = Nothing
    Dim ST As New ServerTaskInfo, SC As New ServerCommandInfo
    ST = New ServerTaskInfo("FAS", "FASTRCT", "GENERAL")
    SC = New ServerCommandInfo(ST, STR_03, STR_03, STR_00, "Y", s)
    SearchSocket.SendCommand(ST, SC)
    While _IsProcessing
      Application.DoEvents()
    End While
    Dim result As ReceiptNewValueAUPCUPInfo = _GetReceiptNewValueAUPCUPInfoResult
    _GetReceiptNewValueAUPCUPInfoResult = waitingResult
    Return result
  End Function
  ''' <summary>
  ''' Handles status the same way as the other info handlers, building from strInfo only on STR_03.
  ''' </summary>
  Private Shared Sub ProcessGetReceiptNewValueAUPCUPInfo(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Try
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetReceiptNewValueAUPCUPInfo
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      Select Case MH.strStatus
        Case STR_03 '  SUCCESSFUL
          _GetReceiptNewValueAUPCUPInfoResult = New ReceiptNewValueAUPCUPInfo(strInfo)
          _IsProcessing = False
        Case STR_04 ' NO KEY EXISTS
          _IsProcessing = False
        Case Else
          _IsProcessing = False
      End Select
    Catch ex As Exception
    Finally
      _IsProcessing = False
    End Try
  End Sub
#End Region

#Region "Receipt Tran"
  ''' <summary>
  ''' Seeded for each call with an unsuccessful save result; the success branch of
  ''' ProcessAddReceiptRecord edits this object in place instead of replacing it.
  ''' </summary>
  Private Shared _addReceiptRecordResult As AddReceiptResult

  ''' <summary>
  ''' Returns the save outcome together with three amounts the server sends back on success.
  ''' </summary>
  Public Shared Function AddReceiptRecord(ByRef SearchSocket As TELTANORSocketProxy,
                                          Parms As AddReceiptParms,
                                          sampleObjectInstance As MasterfileRecordBase) As AddReceiptResult
    While _IsProcessing
      Application.DoEvents()
    End While
    _IsProcessing = True
    Dim waitingResult As AddReceiptResult = _addReceiptRecordResult
    Dim s As String = Parms.ToString()
    _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
    _SCB.ResetRecords()
    _SCB.SuppressStatus = True
    Dim ST As New ServerTaskInfo, SC As New ServerCommandInfo
    ST = New ServerTaskInfo("FAS", "FASTRCT", "GENERAL")
    SC = New ServerCommandInfo(ST, STR_02, STR_03, STR_00, "Y", s)
    SC.DatabaseName = sampleObjectInstance.DatabaseName
    SC.RecordName = sampleObjectInstance.RecordName
    ' Size is the payload's character count, so a 120-character Parms.ToString() passes 120 for
    ' formatting.
    SC.RecordSize = GetFormattedNumericValue(s.Length, 0, 4, False)
    SC.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4, False) 'for add command
    AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddReceiptRecord
    AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
    ' Must be set before sending, because on STR_03 the handler only sets fields on this object,
    ' so its sample record reaches the caller.
    _addReceiptRecordResult = New AddReceiptResult(New MasterfileAddChangeDeleteResult(False, Nothing, sampleObjectInstance))
    SearchSocket.SendCommand(ST, SC)
    While _IsProcessing
      Application.DoEvents()
    End While
    Dim result As AddReceiptResult = _addReceiptRecordResult
    _addReceiptRecordResult = waitingResult
    Return result
  End Function
  ''' <summary>
  ''' Success keeps the seeded object and reads amounts from strInfo; any other status replaces it
  ''' with a failed result built from strInfo.
  ''' </summary>
  Private Shared Sub ProcessAddReceiptRecord(ByVal sender As Object,
                                                  ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                  ByVal strInfo As String,
                                                  ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
    Try
      RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddReceiptRecord
      RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
      Select Case MH.strStatus
        Case STR_03 ' SUCCESSFUL
          With _addReceiptRecordResult
            .SaveResult.IsSuccessful = True
            ' IsSuccessful stands even when the amounts cannot be read: a 30-character strInfo
            ' fills the first two fields, then Substring(24, 12) throws and the third keeps its
            ' earlier value.
            Try
              ' strInfo holds three 12-character fields at offsets 0, 12 and 24, each trimmed and
              ' converted by QDBISignedNumToVar with 2.
              Dim str As String = Trim(strInfo.Substring(0, 12))
              .UpdatedCumulativeOrderTotal = CDbl(QDBISignedNumToVar(str, 2))
              str = Trim(strInfo.Substring(12, 12))
              .BackIssuesPending = CDbl(QDBISignedNumToVar(str, 2))
              str = Trim(strInfo.Substring(24, 12))
              .BackIssuesResolved = CDbl(QDBISignedNumToVar(str, 2))
            Catch ex As Exception
            End Try
          End With
        Case Else
          ' Replaces the seeded result, so the sample record does not reach the caller on failure.
          _addReceiptRecordResult = New AddReceiptResult(New MasterfileAddChangeDeleteResult(False, strInfo, False, Nothing))
      End Select
    Catch ex As Exception
    Finally
      ' As in ProcessAddChangeProgOptionRecord, the respond flag is reset and the wait released
      ' whatever the status.
      _MySocketProxy.ResetServerRespondFlag(True)
      _IsProcessing = False
    End Try
  End Sub
#End Region

End Class

' Sends stock master-file requests to a server through a socket proxy and turns each reply into a
' result object: add or change of stock, ext and desc records, delete of desc records, add or
' change of odometer records, and fetches of ext and desc records. Each public function blocks the
' caller. It waits for the shared _IsProcessing flag to clear and then sets it. It puts
' EntryPoint._SCB into record-caching mode and attaches a private handler to NotifyReceiveComplete
' and NotifyServerTimeout. Then it sends one to three commands and pumps Application.DoEvents
' until the handler clears the flag. The handler detaches itself, reads the reply status from the
' message header and writes the outcome to a shared field; the function returns that value and
' puts back whatever the field held when the call began. The flag is a plain shared Boolean, so
' the pattern relies on calls arriving on one thread and overlapping only through DoEvents
' re-entry.
Imports System.Diagnostics
Imports System.Windows.Forms
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports STOCK_DESC = TELTANORSystem.TELTANORNetDatabases.STOCK_DESC
Imports STOCK_FILE = TELTANORSystem.TELTANORNetDatabases.STOCK_FILE

Partial Public Class MasterfileBroker

#Region " field definitions "

	''' <summary>
	''' Two-digit codes used as the command, option and status fields of ServerCommandInfo and
	''' compared against the reply status; every handler in this class treats a reply status of "03"
	''' as success or data present.
	''' </summary>
	Private Const STR_00                      As String = "00"
	Private Const STR_01                      As String = "01"
	Private Const STR_02                      As String = "02"
	Private Const STR_03                      As String = "03"
	Private Const STR_04                      As String = "04"
	Private Const STR_06                      As String = "06"
	Private Const STR_07                      As String = "07"

	''' <summary>
	''' Set by each public function before it touches shared state and cleared by the reply handler;
	''' it is both the entry lock and the "reply arrived" signal, so one flag serves both waits in
	''' every function.
	''' </summary>
	Private Shared _IsProcessing As Boolean
	''' <summary>
	''' Holds the template instance from the get parms while an ext fetch is in flight, then the
	''' parsed record or Nothing once the handler has run.
	''' </summary>
	Private Shared _GetMasterfileRecordResult As MasterfileRecordBase
	''' <summary>
	''' Holds a collection seeded with one template record during a desc fetch, then the records
	''' placed by line number, or an empty collection when nothing came back.
	''' </summary>
	Private Shared _GetStockDescRecords As STOCK_DESCRecords
	''' <summary>
	''' Shared by every add, change and delete call: first a seed result carrying the sample record,
	''' then the handler's outcome.
	''' </summary>
	Private Shared _addChangeDeleteMasterfileRecord As MasterfileAddChangeDeleteResult

#End Region

#Region " stock master file functions"

	''' <summary>
	''' Sends three commands that reuse one ServerCommandInfo: a header with record size, a count of
	''' 1 and the GL flag, then the search key with status "02", then status "03" to commit. Only
	''' the third reply is handled, and it decides the result.
	''' </summary>
	Public Shared Function AddChangeStockRecord(ByRef SearchSocket As TELTANORSocketProxy,
											Parms As IDataRequestParms,
											affectGL As Boolean,
											sampleObjectInstance As MasterfileRecordBase,
											commitOp As MasterfileCommitOperation
									   ) As MasterfileAddChangeDeleteResult

		'--- stop multiple access to procedure
		While MasterfileBroker._IsProcessing
			' Keeps UI messages flowing while another request holds the flag, so that request's
			' reply can complete and release it.
			Application.DoEvents()
		End While
		' Set before any shared field or the socket callback is touched, so a call started by a UI
		' event during DoEvents waits in the loop above.
		MasterfileBroker._IsProcessing = True
		' A request started by a UI event while another waited puts that one's result back
		' before it returns.
		Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

		'--- set searchKey
		Dim searchKey As String = Parms.ToString()

		'--- set cache mode
		EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
		' Cache mode and the reset are done before any command is sent, so records cached for this
		' request are the only ones the handler reads.
		EntryPoint._SCB.ResetRecords()
		EntryPoint._SCB.SuppressStatus = True
		Dim TI As New ServerTaskInfo
		Dim CI As New ServerCommandInfo
		'''''''''''''''''''''''''''''''''''''''''''''
		Dim Operation As String = Nothing

		' Add maps to option "02" and Change to "03"; the ext and desc variants below use "02" for
		' both.
		Select Case commitOp
			Case MasterfileCommitOperation.Add
				Operation = STR_02
			Case MasterfileCommitOperation.Change
				Operation = STR_03
		End Select

		TI = New ServerTaskInfo("FAS", "FASTSTK", "GENERAL")
		CI = New ServerCommandInfo(TI, STR_04, Operation, STR_01, "Y", "")
		CI.DatabaseName = sampleObjectInstance.DatabaseName
		CI.RecordName = sampleObjectInstance.RecordName
		CI.RecordSize = GetFormattedNumericValue(sampleObjectInstance.Size.ToString, 0, 4, False)
		CI.NumberOfRecords = GetFormattedNumericValue((1).ToString, 0, 4, False)
		' The GL flag travels in the message field of the first command only; later steps
		' overwrite Message with the key and then with an empty string.
		CI.Message = BooleanToHPYesNo(affectGL, False)
		' No handler is attached yet, so replies to this send and the next are not processed by
		' this class.
		SearchSocket.SendCommand(TI, CI)
		'''''''''''''''''''''''''''''''''''''''''''''
		CI.CMD = STR_04
		CI.OPT = Operation
		CI.Status = STR_02
		CI.Message = searchKey
		SearchSocket.SendCommand(TI, CI)
		' Seeds the result with the sample instance, because the handler calls Parse on it to
		' build the returned record from the reply text.
		_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, sampleObjectInstance)
		'''''''''''''''''''''''''''''''''''''''''''''
		CI.CMD = STR_04
		CI.OPT = Operation
		CI.Status = STR_03
		CI.Message = ""
		' Handlers are attached just before the final send, so the completion handler runs for the
		' commit step's reply.
		AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeStockRecord
		AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
		SearchSocket.SendCommand(TI, CI)

		'--- wait for response
		While MasterfileBroker._IsProcessing
			Application.DoEvents()
		End While

		'--- return result
		Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
		' Puts back the result of any call this one interrupted, so that call reads its own
		' outcome after its own wait ends.
		_addChangeDeleteMasterfileRecord = waitingResult
		Return result

	End Function

	''' <summary>
	''' Completion handler for AddChangeStockRecord; it must detach itself first, because the
	''' handler is attached again on every call and would otherwise run more than once per reply.
	''' </summary>
	Private Shared Sub ProcessAddChangeStockRecord(ByVal sender As Object,
												ByRef MH As MessageHeaderNET,
												strInfo As String,
												ServerReqStatus As ServerRequestStatus)

		Try

			'--- remove event handler
			RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeStockRecord
			RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

			'--- process result
			Dim operationSucceeded As Boolean
			' Status "03" means success, and the reply text is the saved record; any other status
			' means failure, and strInfo is kept as the message.
			Select Case MH.strStatus
				Case STR_03
					operationSucceeded = True
				Case Else
					operationSucceeded = False
			End Select
			If operationSucceeded Then
				' Parse runs on the seed set before the commit. If it throws, the empty Catch
				' leaves the seed in place, so the caller gets success False with the sample
				' record and no message.
				_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing, _addChangeDeleteMasterfileRecord.UpdatedOrAddedOrDeletedRecord.Parse(strInfo))
			Else
				_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
			End If

		Catch ex As Exception
		Finally
			'--- reset continue status
			EntryPoint._MySocketProxy.ResetServerRespondFlag(True)
			'--- terminate
			MasterfileBroker._IsProcessing = False
		End Try

	End Sub

	''' <summary>
	''' Fetches one ext record with a single command carrying the search key, and returns the parsed
	''' record or Nothing when no record or an error comes back.
	''' </summary>
	Public Shared Function GetStockExtRecord(ByRef SearchSocket As  _
				   TELTANORSocketProxy, searchParms As MasterfileGetParms _
				   ) As MasterfileRecordBase

		While MasterfileBroker._IsProcessing
			Application.DoEvents()
		End While
		' Taken before the seed below is written, because _GetMasterfileRecordResult is shared
		' with any re-entrant fetch.
		MasterfileBroker._IsProcessing = True
		Dim waitingResult As MasterfileRecordBase = _GetMasterfileRecordResult

		'--- set searchKey
		Dim searchKey As String = searchParms.ToString()

		'--- set cache mode
		EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
		EntryPoint._SCB.ResetRecords()
		EntryPoint._SCB.SuppressStatus = True

		'--- set notification events and handlers
		AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetStockExtRecord
		' Attached before the send here, since this request has no preliminary steps.
		AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

		'-- record to be fetched
		_GetMasterfileRecordResult = searchParms.NewInstance

		'--- request record
		Dim TI As New ServerTaskInfo
		Dim CI As New ServerCommandInfo
		TI = New ServerTaskInfo("FAS", "FASTSTK", "GENERAL")
		' The key travels in the message of the only command sent.
		CI = New ServerCommandInfo(TI, STR_07, STR_01, STR_00, "Y", searchKey)
		CI.DatabaseName = _GetMasterfileRecordResult.DatabaseName
		CI.RecordName = _GetMasterfileRecordResult.RecordName
		SearchSocket.SendCommand(TI, CI)

		'--- wait till processing is complete before returning
		While MasterfileBroker._IsProcessing
			Application.DoEvents()
		End While

		'--- return result
		Dim result As MasterfileRecordBase = _GetMasterfileRecordResult
		_GetMasterfileRecordResult = waitingResult
		Return result

	End Function

	Private Shared Sub ProcessGetStockExtRecord(ByVal sender As Object,
											 ByRef MH As MessageHeaderNET,
											 strInfo As String,
											 ServerReqStatus As ServerRequestStatus
												 )

		Try

			'--- remove event handler
			RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetStockExtRecord
			RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

			'--- there was no record
			'--- or received Data
			'------------------------
			Select Case MH.strStatus
				' Status "03" with cached rows: only the first row is parsed; Nothing or an empty
				' first slot counts as no record.
				Case STR_03
					'--- post data or display results
					Dim rvals() As String
					rvals = EntryPoint._SCB.Records
					If rvals Is Nothing Then
						_GetMasterfileRecordResult = Nothing
						MasterfileBroker._IsProcessing = False
						Exit Sub
					End If
					' An array whose first slot is Nothing is treated the same as no array.
					If rvals(LBound(rvals)) Is Nothing Then
						_GetMasterfileRecordResult = Nothing
						MasterfileBroker._IsProcessing = False
						Exit Sub
					End If

					'--- put results in correct format
					_GetMasterfileRecordResult = _GetMasterfileRecordResult.Parse(rvals(0))
					MasterfileBroker._IsProcessing = False
				' Status "04" and any other status both give Nothing, so the caller can't tell
				' "not found" from a failed request.
				Case STR_04
					_GetMasterfileRecordResult = Nothing
					MasterfileBroker._IsProcessing = False
				Case Else
					_GetMasterfileRecordResult = Nothing
			End Select

		Catch ex As System.Exception
			' A parse failure also yields Nothing rather than a partly filled record.
			_GetMasterfileRecordResult = Nothing
		Finally
			' Runs on every path, including the early Exit Sub branches, so the explicit resets
			' above are redundant but harmless.
			MasterfileBroker._IsProcessing = False
		End Try

	End Sub

	''' <summary>
	''' Fetches all desc records for a key and returns them in a STOCK_DESCRecords collection,
	''' placed by line number; an empty collection, not Nothing, means none.
	''' </summary>
	Public Shared Function GetStockDescRecords(ByRef SearchSocket As  _
				   TELTANORSocketProxy, searchParms As MasterfileGetParms _
				   ) As STOCK_DESCRecords

		While MasterfileBroker._IsProcessing
			Application.DoEvents()
		End While
		MasterfileBroker._IsProcessing = True
		Dim waitingResult As STOCK_DESCRecords = _GetStockDescRecords

		'--- set searchKey
		Dim searchKey As String = searchParms.ToString()

		'--- set cache mode
		EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
		EntryPoint._SCB.ResetRecords()
		EntryPoint._SCB.SuppressStatus = True

		'--- set notification events and handlers
		AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetStockDescRecord
		AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

		'-- record to be fetched
		_GetStockDescRecords = New STOCK_DESCRecords
		' Slot 0 is seeded with a template so the request can take the database and record names
		' from it and the handler can call ParseMultiple on it.
		_GetStockDescRecords.Records(0) = searchParms.NewInstance

		'--- request record
		Dim TI As New ServerTaskInfo
		Dim CI As New ServerCommandInfo
		TI = New ServerTaskInfo("FAS", "FASTSTK", "GENERAL")
		' Same single-command pattern as the ext fetch, but with command "06".
		CI = New ServerCommandInfo(TI, STR_06, STR_01, STR_00, "Y", searchKey)
		CI.DatabaseName = _GetStockDescRecords.Records(0).DatabaseName
		CI.RecordName = _GetStockDescRecords.Records(0).RecordName
		SearchSocket.SendCommand(TI, CI)

		'--- wait till processing is complete before returning
		While MasterfileBroker._IsProcessing
			Application.DoEvents()
		End While

		'--- return result
		Dim result As STOCK_DESCRecords = _GetStockDescRecords
		_GetStockDescRecords = waitingResult
		Return result

	End Function

	Private Shared Sub ProcessGetStockDescRecord(ByVal sender As Object,
											  ByRef MH As MessageHeaderNET,
											  strInfo As String,
											  ServerReqStatus As ServerRequestStatus
												  )

		Try

			'--- remove event handler
			RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetStockDescRecord
			RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

			'--- there was no record
			'--- or received Data
			'------------------------
			Select Case MH.strStatus
				Case STR_03
					'--- post data or display results
					Dim rvals() As String
					rvals = EntryPoint._SCB.Records
					If rvals Is Nothing Then
						' Every no-data branch replaces the collection with a fresh empty one,
						' dropping the template from slot 0.
						_GetStockDescRecords = New STOCK_DESCRecords
						MasterfileBroker._IsProcessing = False
						Exit Sub
					End If
					If rvals(LBound(rvals)) Is Nothing Then
						_GetStockDescRecords = New STOCK_DESCRecords
						MasterfileBroker._IsProcessing = False
						Exit Sub
					End If

					'--- put results in correct format
					Dim Recs() As MasterfileRecordBase
					' All cached rows are parsed at once through the template in slot 0.
					Recs = _GetStockDescRecords(0).ParseMultiple(rvals)
					If Recs Is Nothing Then
						_GetStockDescRecords = New STOCK_DESCRecords
						MasterfileBroker._IsProcessing = False
						Exit Sub
					End If
					If Recs(LBound(Recs)) Is Nothing Then
						_GetStockDescRecords = New STOCK_DESCRecords
						MasterfileBroker._IsProcessing = False
						Exit Sub
					End If

					' Each record goes to index LineNo - 1: a record with LineNo 3 lands in slot
					' 2; LineNo 0 or below is dropped; a repeated line number overwrites the
					' earlier one; slot 0 keeps the template unless a record with LineNo 1
					' replaces it.
					For Each Rec As MasterfileRecordBase In Recs
						' Implicit conversion: a record that is not a STOCK_DESCRecord throws
						' here, and the Catch then returns an empty collection.
						Dim DR As STOCK_DESCRecord = Rec
						If DR.LineNo > 0 Then
							_GetStockDescRecords(DR.LineNo - 1) = Rec
						End If
					Next

					MasterfileBroker._IsProcessing = False
				Case STR_04
					_GetStockDescRecords = New STOCK_DESCRecords
					MasterfileBroker._IsProcessing = False
			End Select

		Catch ex As System.Exception
			' Any exception during parsing or placement also gives an empty collection.
			_GetStockDescRecords = New STOCK_DESCRecords
		Finally
			MasterfileBroker._IsProcessing = False
		End Try

	End Sub

	''' <summary>
	''' Add and Change both use option "02" and the three-step sequence; Delete uses "04" and sends
	''' a single command with status "00" and the key in its message.
	''' </summary>
	Public Shared Function AddChangeStockExtRecord(ByRef SearchSocket As TELTANORSocketProxy,
												Parms As IDataRequestParms,
												sampleObjectInstance As MasterfileRecordBase,
												commitOp As MasterfileCommitOperation
										   ) As MasterfileAddChangeDeleteResult

		'--- stop multiple access to procedure
		While MasterfileBroker._IsProcessing
			Application.DoEvents()
		End While
		MasterfileBroker._IsProcessing = True
		Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

		'--- set searchKey
		Dim searchKey As String = Parms.ToString()

		'--- set cache mode
		EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
		EntryPoint._SCB.ResetRecords()
		EntryPoint._SCB.SuppressStatus = True
		Dim TI As New ServerTaskInfo
		Dim CI As New ServerCommandInfo
		'''''''''''''''''''''''''''''''''''''''''''''
		Dim Operation As String = Nothing

		Select Case commitOp
			Case MasterfileCommitOperation.Add
				Operation = STR_02
			Case MasterfileCommitOperation.Change
				Operation = STR_02
			Case MasterfileCommitOperation.Delete
				Operation = STR_04
		End Select

		TI = New ServerTaskInfo("FAS", "FASTSTK", "GENERAL")
		' The command is built with an empty message; the Delete path overwrites it with the key
		' before the only send.
		CI = New ServerCommandInfo(TI, STR_07, Operation, STR_01, "Y", "")
		CI.DatabaseName = sampleObjectInstance.DatabaseName
		CI.RecordName = sampleObjectInstance.RecordName
		CI.RecordSize = GetFormattedNumericValue(sampleObjectInstance.Size.ToString, 0, 4, False)
		CI.NumberOfRecords = GetFormattedNumericValue((1).ToString, 0, 4, False)

		' The header and key steps run only for Add and Change.
		If commitOp <> MasterfileCommitOperation.Delete Then
			SearchSocket.SendCommand(TI, CI)
			'''''''''''''''''''''''''''''''''''''''''''''
			CI.CMD = STR_07
			CI.OPT = Operation
			CI.Status = STR_02
			CI.Message = searchKey
			SearchSocket.SendCommand(TI, CI)
		End If
		' Seeded on both paths, so the handler has a record to call Parse on even after a delete.
		_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, sampleObjectInstance)
		'''''''''''''''''''''''''''''''''''''''''''''
		If commitOp <> MasterfileCommitOperation.Delete Then
			CI.CMD = STR_07
			CI.OPT = Operation
			CI.Status = STR_03
			CI.Message = ""
		Else
			CI.CMD = STR_07
			CI.OPT = Operation
			CI.Status = STR_00
			CI.Message = searchKey
		End If

		' Attached only before the last send, whichever path was taken.
		AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeStockExtRecord
		AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
		SearchSocket.SendCommand(TI, CI)

		'--- wait for response
		While MasterfileBroker._IsProcessing
			Application.DoEvents()
		End While

		'--- return result
		Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
		_addChangeDeleteMasterfileRecord = waitingResult
		Return result

	End Function

	''' <summary>
	''' Completion handler for AddChangeStockExtRecord; on success the reply text is parsed into the
	''' returned record for every operation, delete included.
	''' </summary>
	Private Shared Sub ProcessAddChangeStockExtRecord(ByVal sender As Object,
												ByRef MH As MessageHeaderNET,
												strInfo As String,
												ServerReqStatus As ServerRequestStatus)

		Try

			'--- remove event handler
			RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeStockExtRecord
			RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

			'--- process result
			Dim operationSucceeded As Boolean
			Select Case MH.strStatus
				Case STR_03
					operationSucceeded = True
				Case Else
					operationSucceeded = False
			End Select
			If operationSucceeded Then
				' As with the stock record, a Parse failure leaves the seed in place with success
				' False.
				_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing, _addChangeDeleteMasterfileRecord.UpdatedOrAddedOrDeletedRecord.Parse(strInfo))
			Else
				_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
			End If

		Catch ex As Exception
		Finally
			'--- reset continue status
			EntryPoint._MySocketProxy.ResetServerRespondFlag(True)
			'--- terminate
			MasterfileBroker._IsProcessing = False
		End Try

	End Sub

	''' <summary>
	''' Same three-step sequence as the stock record, but without the GL flag, and the count comes
	''' from Parms.NoOfRecords, so one request can carry several desc lines; Delete maps to option
	''' "04" but still takes the three-step path.
	''' </summary>
	Public Shared Function AddChangeStockDescRecord(ByRef SearchSocket As TELTANORSocketProxy,
												Parms As StockDescAddChangeDeleteRequestParms,
												sampleObjectInstance As MasterfileRecordBase,
												commitOp As MasterfileCommitOperation
									 ) As MasterfileAddChangeDeleteResult

		'--- stop multiple access to procedure
		While MasterfileBroker._IsProcessing
			Application.DoEvents()
		End While
		MasterfileBroker._IsProcessing = True
		Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

		'--- set searchKey
		Dim searchKey As String = Parms.ToString

		'--- set cache mode
		EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
		EntryPoint._SCB.ResetRecords()
		EntryPoint._SCB.SuppressStatus = True
		Dim TI As New ServerTaskInfo
		Dim CI As New ServerCommandInfo
		'''''''''''''''''''''''''''''''''''''''''''''
		Dim Operation As String = Nothing

		Select Case commitOp
			Case MasterfileCommitOperation.Add
				Operation = STR_02
			Case MasterfileCommitOperation.Change
				Operation = STR_02
			Case MasterfileCommitOperation.Delete
				Operation = STR_04
		End Select

		TI = New ServerTaskInfo("FAS", "FASTSTK", "GENERAL")
		CI = New ServerCommandInfo(TI, STR_06, Operation, STR_01, "Y", "")
		CI.DatabaseName = sampleObjectInstance.DatabaseName
		CI.RecordName = sampleObjectInstance.RecordName
		CI.RecordSize = GetFormattedNumericValue(sampleObjectInstance.Size.ToString, 0, 4, False)
		' With NoOfRecords 5, the header announces five records of the sample's size.
		CI.NumberOfRecords = GetFormattedNumericValue(Parms.NoOfRecords.ToString, 0, 4, False)
		SearchSocket.SendCommand(TI, CI)
		'''''''''''''''''''''''''''''''''''''''''''''
		CI.CMD = STR_06
		CI.OPT = Operation
		CI.Status = STR_02
		CI.Message = searchKey
		SearchSocket.SendCommand(TI, CI)
		_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, sampleObjectInstance)
		'''''''''''''''''''''''''''''''''''''''''''''
		CI.CMD = STR_06
		CI.OPT = Operation
		CI.Status = STR_03
		CI.Message = ""
		AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeStockDescRecord
		AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
		SearchSocket.SendCommand(TI, CI)

		'--- wait for response
		While MasterfileBroker._IsProcessing
			Application.DoEvents()
		End While

		'--- return result
		Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
		_addChangeDeleteMasterfileRecord = waitingResult
		Return result

	End Function

	''' <summary>
	''' Completion handler for desc add, change and delete; on success it returns no record, only
	''' the success flag.
	''' </summary>
	Private Shared Sub ProcessAddChangeStockDescRecord(ByVal sender As Object,
												ByRef MH As MessageHeaderNET,
												strInfo As String,
												ServerReqStatus As ServerRequestStatus)

		Try

			'--- remove event handler
			RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeStockDescRecord
			RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

			'--- process result
			Dim operationSucceeded As Boolean
			Select Case MH.strStatus
				Case STR_03
					operationSucceeded = True
				Case Else
					operationSucceeded = False
			End Select
			If operationSucceeded Then
				_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing, Nothing)
			Else
				_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
			End If

		Catch ex As Exception
		Finally
			'--- reset continue status
			EntryPoint._MySocketProxy.ResetServerRespondFlag(True)
			'--- terminate
			MasterfileBroker._IsProcessing = False
		End Try

	End Sub

	''' <summary>
	''' Deletes desc records with a single command whose key comes from ToDeleteRequestString; the
	''' fields are set one by one on a default ServerCommandInfo instead of through its constructor.
	''' </summary>
	Public Shared Function DeleteStockDescRecord(ByRef SearchSocket As TELTANORSocketProxy,
													Parms As StockDescAddChangeDeleteRequestParms,
													sampleObjectInstance As MasterfileRecordBase
											 ) As MasterfileAddChangeDeleteResult

		'--- stop multiple access to procedure
		While MasterfileBroker._IsProcessing
			Application.DoEvents()
		End While
		MasterfileBroker._IsProcessing = True
		Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

		'--- set searchKey
		Dim searchKey As String = Parms.ToDeleteRequestString

		'--- set cache mode
		EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
		EntryPoint._SCB.ResetRecords()
		EntryPoint._SCB.SuppressStatus = True
		Dim TI As New ServerTaskInfo
		Dim CI As New ServerCommandInfo
		'''''''''''''''''''''''''''''''''''''''''''''
		Dim Operation As String = STR_04

		CI.CMD = STR_06
		CI.OPT = Operation
		CI.Status = STR_00
		CI.Message = searchKey
		CI.DatabaseName = sampleObjectInstance.DatabaseName
		CI.RecordName = sampleObjectInstance.RecordName
		CI.RecordSize = GetFormattedNumericValue(sampleObjectInstance.Size.ToString, 0, 4, False)
		CI.NumberOfRecords = GetFormattedNumericValue((1).ToString, 0, 4, False)

		' The seed is replaced by the handler on every normal reply, since the handler wired below
		' never reads it.
		_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, sampleObjectInstance)

		' Reuses the desc add and change handler, so success returns no record and failure returns
		' the reply text as the message.
		AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeStockDescRecord
		AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
		SearchSocket.SendCommand(TI, CI)

		'--- wait for response
		While MasterfileBroker._IsProcessing
			Application.DoEvents()
		End While

		'--- return result
		Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
		_addChangeDeleteMasterfileRecord = waitingResult
		Return result

	End Function

	Private Shared Sub ProcessDeleteStockDescRecord(ByVal sender As Object,
												ByRef MH As MessageHeaderNET,
												strInfo As String,
												ServerReqStatus As ServerRequestStatus)

		Try

			'--- remove event handler
			RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessDeleteStockDescRecord

			'--- remove event handler
			RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

			'--- process result
			Dim operationSucceeded As Boolean
			Select Case MH.strStatus
				Case STR_03
					operationSucceeded = True
				Case Else
					operationSucceeded = False
			End Select
			If operationSucceeded Then
				_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing, Nothing)
				MasterfileBroker._IsProcessing = False
			Else
				_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
				MasterfileBroker._IsProcessing = False
			End If

		Catch ex As Exception
		End Try

	End Sub

	''' <summary>
	''' Saves an odometer record with a single command: the record's own ToString is the key in the
	''' message, under a different task name from the stock requests.
	''' </summary>
	Public Shared Function AddChangeOdometerRecord(ByRef SearchSocket As TELTANORSocketProxy,
										Parms As ODOMETERRecord,
										sampleObjectInstance As MasterfileRecordBase
								  ) As MasterfileAddChangeDeleteResult

		'--- stop multiple access to procedure
		While MasterfileBroker._IsProcessing
			Application.DoEvents()
		End While
		MasterfileBroker._IsProcessing = True
		Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

		'--- set searchKey
		Dim searchKey As String = Parms.ToString()

		'--- set cache mode
		EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
		EntryPoint._SCB.ResetRecords()
		EntryPoint._SCB.SuppressStatus = True

		'--- identify task and cmd, opt, param & save to db

		Dim TI As New ServerTaskInfo
		Dim CI As New ServerCommandInfo
		TI = New ServerTaskInfo("FAS", "FASTCM", "GENERAL")
		' Command "02" and option "02" with status "00"; there is no header or commit step as in
		' the stock add and change calls.
		CI = New ServerCommandInfo(TI, STR_02, STR_02, STR_00, "Y", searchKey)
		CI.DatabaseName = sampleObjectInstance.DatabaseName
		CI.RecordName = sampleObjectInstance.RecordName
		CI.RecordSize = GetFormattedNumericValue(sampleObjectInstance.Size.ToString, 0, 4, False)
		CI.NumberOfRecords = GetFormattedNumericValue((1).ToString, 0, 4, False)
		AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeOdometerRecord
		AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
		' The seed is set before the send so that a reply arriving during the send still finds
		' this call's result in place.
		_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, sampleObjectInstance)
		SearchSocket.SendCommand(TI, CI)

		'--- wait till processing is complete before returning
		While MasterfileBroker._IsProcessing
			Application.DoEvents()
		End While

		' Like the other calls, the result is taken before the interrupted call's value is
		' restored.
		Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
		_addChangeDeleteMasterfileRecord = waitingResult
		Return result

	End Function

	''' <summary>
	''' Completion handler for the odometer save; success returns no record, and failure keeps the
	''' reply text as the message.
	''' </summary>
	Private Shared Sub ProcessAddChangeOdometerRecord(ByVal sender As Object,
											ByRef MH As MessageHeaderNET,
											strInfo As String,
											ServerReqStatus As ServerRequestStatus
											   )

		Try

			'--- remove event handler
			RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeOdometerRecord
			RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

			'--- process result
			Dim operationSucceeded As Boolean
			Select Case MH.strStatus
				Case STR_03
					operationSucceeded = True
				Case Else
					operationSucceeded = False
			End Select
			If operationSucceeded Then
				' The reply text is not parsed on success, so a caller that needs the saved
				' odometer values must fetch them again.
				_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing, Nothing)
			Else
				_addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo, Nothing)
			End If

		Catch ex As Exception
		Finally
			'--- reset continue status
			EntryPoint._MySocketProxy.ResetServerRespondFlag(True)
			'--- terminate
			MasterfileBroker._IsProcessing = False
		End Try

	End Sub

#End Region

End Class

Imports System.Windows.Forms
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy

''' <summary>
''' Server requests of the masterfiles in general (get one record, search, add/change/delete),
''' stock items, order headers and items, odometers and program options, adjustments and stock
''' tracking. Request codes: FASTCM 01/xx masterfiles, FASTSTK 01/01, 05/01, 08/xx, FASTORD
''' 01/xx, FASTADJ 02/01, 03/01, 04/xx.
''' </summary>
Partial Public Class MasterfileBroker

#Region " field definitions "

    ''' <summary>
    ''' Command code of the stock tracking requests; RequestTrackingText sends it with option 01
    ''' (tracking page), 02 (transaction detail) or 03 (grid rows).
    ''' </summary>
    Private Const STR_08 As String = "08"

    ''' <summary>
    ''' Filled by ProcessSearchStockItemRecord and read back by SearchStockItemRecord; it is a
    ''' separate slot from _SearchMasterfileRecordResult, so a stock search and a general search do
    ''' not write into the same field.
    ''' </summary>
    Private Shared _searchStockItemResult() As MasterfileRecordBase
    ''' <summary>
    ''' Sample record of the running search; the reply handlers call its ParseMultiple or
    ''' ParseMultipleStockItems, so the hits come back as the sample's type. It is set just before
    ''' each send and is not restored afterwards.
    ''' </summary>
    Private Shared _searchSample As MasterfileRecordBase
    ''' <summary>
    ''' Collects the text of each packet of a multi-packet adjustment search until status 03 ends
    ''' it; it is cleared on start, on end and on any error.
    ''' </summary>
    Private Shared _searchBuffers As New List(Of String)
    ''' <summary>
    ''' Each result field below follows one cycle: it is set to Nothing before its request is sent,
    ''' filled by the matching reply handler, and given back its earlier value once the caller has
    ''' read it.
    ''' </summary>
    Private Shared _getOrderHeaderRecordsResult() As STORES_ORDERRecord
    ''' <summary>
    ''' Filled by ProcessGetOrderItemRecords; it stays Nothing unless the reply has status 03 and a
    ''' non-empty first record.
    ''' </summary>
    Private Shared _getOrderItemRecordsResult() As STORES_ORDR_ITEMRecord
    ''' <summary>
    ''' Holds the object the caller passed in, so the reply handler fills the caller's records in
    ''' place rather than building new ones.
    ''' </summary>
    Private Shared _odometersProgOptionsResult As ODOMETERS_PROG_OPTIONSRecords
    ''' <summary>
    ''' Reply text of one FASTADJ 04 computation; Nothing for any status other than 03.
    ''' </summary>
    Private Shared _adjustedInfoReply As String
    ''' <summary>
    ''' Joined reply text of one FASTSTK 08 request; Nothing when the status is not 03.
    ''' </summary>
    Private Shared _stockTrackingReply As String

    ''' <summary>
    ''' The detail request each transaction page was built from, by page key, so the page's grid
    ''' output can be asked for later.
    ''' </summary>
    Private Shared ReadOnly _transactionDetailKeys As New Dictionary(Of String, String)

#End Region

#Region " Masterfiles in general (FASTCM) "

    ''' <summary>
    ''' Reads one masterfile record by its key. The record type is the one the key addresses
    ''' (parms.NewInstance). Returns Nothing when the record is not on file.
    ''' </summary>
    Public Shared Function GetMasterfileRecord(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As MasterfileGetParms) As MasterfileRecordBase

        ' _IsProcessing is shared by every request in this class, so only one server request is
        ' outstanding at a time. DoEvents keeps the UI responsive while it waits, which is also
        ' how a second request can start from a UI event while this one waits.
        While _IsProcessing
            Application.DoEvents()
        End While
        ' The flag is claimed before anything else changes, so the shared callback, handlers and
        ' result fields belong to this request until its handler clears the flag.
        _IsProcessing = True
        ' A request started by a UI event while another waited puts that one's result back before it returns.
        Dim waitingResult As MasterfileRecordBase = _GetMasterfileRecordResult

        ' The string form of the parms is the record key the server reads by.
        Dim searchKey As String = searchParms.ToString()

        ' Reply records are cached on the callback, so the handler can read them from
        ' _SCB.Records. ResetRecords drops whatever an earlier request left there, so rvals(0) in
        ' the handler belongs to this reply.
        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        ' The handlers are attached for this one request and detach themselves on the first reply,
        ' so a later request's reply never reaches this handler.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetMasterfileRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        '-- record to be fetched
        _GetMasterfileRecordResult = searchParms.NewInstance

        ' Task FASTCM with command 01 and option 01 reads one record. The database and record
        ' names come from the empty instance the key addresses, which tells the server which table
        ' to read.
        Dim TI As New ServerTaskInfo("FAS", "FASTCM", "GENERAL")
        Dim CI As New ServerCommandInfo(TI, STR_01, STR_01, STR_00, "Y", searchKey)
        CI.DatabaseName = _GetMasterfileRecordResult.DatabaseName
        CI.RecordName = _GetMasterfileRecordResult.RecordName
        SearchSocket.SendCommand(TI, CI)

        ' Second wait: the handler clears _IsProcessing in its Finally block on success,
        ' not-on-file and error alike, and that ends this loop.
        While _IsProcessing
            Application.DoEvents()
        End While

        ' The result is taken before the earlier value is restored; swapping the two lines would
        ' hand the caller the waiting request's record instead of its own.
        Dim result As MasterfileRecordBase = _GetMasterfileRecordResult
        _GetMasterfileRecordResult = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Status 03 carries the record, 04 means not on file.
    ''' </summary>
    Private Shared Sub ProcessGetMasterfileRecord(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Try
            ' The handlers are detached first, inside the Try, so even a reply that fails to parse
            ' is consumed only once.
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetMasterfileRecord
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            ' Status "03" with a non-empty first cached record yields the parsed record. Status
            ' "04", any other status, or an empty first record yields Nothing, which callers read
            ' as not on file.
            Select Case MH.strStatus
                Case STR_03
                    Dim rvals() As String = EntryPoint._SCB.Records
                    ' An empty first record counts as not on file even if later records are
                    ' cached.
                    If rvals Is Nothing OrElse rvals.Length = 0 OrElse String.IsNullOrEmpty(rvals(0)) Then
                        _GetMasterfileRecordResult = Nothing
                    Else
                        ' Parse is called on the empty instance the caller seeded, so the record
                        ' comes back typed after the table that was asked for.
                        _GetMasterfileRecordResult = _GetMasterfileRecordResult.Parse(rvals(0))
                    End If
                Case Else
                    _GetMasterfileRecordResult = Nothing
            End Select
        Catch ex As Exception
            ' Any exception, including one from Parse, is reported as not on file rather than
            ' raised to the waiting caller.
            _GetMasterfileRecordResult = Nothing
        Finally
            ' Clearing the flag in Finally is what releases the caller's wait loop; without it the
            ' caller would spin forever.
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Searches the table of the sample record; the records come back typed after their table.
    ''' Returns Nothing when nothing matches.
    ''' </summary>
    Public Shared Function SearchMasterfileRecord(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As IDataRequestParms, ByVal sampleObjectInstance As MasterfileRecordBase) As MasterfileRecordBase()

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        ' Saved so that a search nested in this wait gets its own result, and this one's is put
        ' back at the end.
        Dim waitingResult As MasterfileRecordBase() = _SearchMasterfileRecordResult

        Dim strParms As String = searchParms.ToString

        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSearchMasterfileRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' The handler parses with this sample, so it must be in place before the command goes out.
        _searchSample = sampleObjectInstance
        ' Cleared so that a reply which never sets the field reads as no hits.
        _SearchMasterfileRecordResult = Nothing

        Dim TI As New ServerTaskInfo("FAS", "FASTCM", "GENERAL")
        ' FASTCM 01/02 is the search, and the string form of the search parms is the message.
        Dim CI As New ServerCommandInfo(TI, STR_01, STR_02, STR_00, "Y", strParms)
        CI.DatabaseName = sampleObjectInstance.DatabaseName
        CI.RecordName = sampleObjectInstance.RecordName
        SearchSocket.SendCommand(TI, CI)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As MasterfileRecordBase() = _SearchMasterfileRecordResult
        _SearchMasterfileRecordResult = waitingResult
        Return result
    End Function

    Private Shared Sub ProcessSearchMasterfileRecord(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSearchMasterfileRecord
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Select Case MH.strStatus
                Case STR_03
                    Dim rvals() As String = EntryPoint._SCB.Records
                    If rvals Is Nothing OrElse rvals.Length = 0 OrElse String.IsNullOrEmpty(rvals(0)) Then
                        _SearchMasterfileRecordResult = Nothing
                    Else
                        ' Every cached record is parsed, not only the first; an empty first record
                        ' is taken to mean no hits at all.
                        _SearchMasterfileRecordResult = _searchSample.ParseMultiple(rvals)
                    End If
                Case Else
                    _SearchMasterfileRecordResult = Nothing
            End Select
        Catch ex As Exception
            _SearchMasterfileRecordResult = Nothing
        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Adds, changes or deletes the record the parms carry, in the table of the sample record.
    ''' On success an added or changed record comes back as the server stored it.
    ''' </summary>
    Public Shared Function AddChangeDeleteMasterfileRecord(ByRef SearchSocket As TELTANORSocketProxy,
                                                           ByVal Parms As MasterfileAddChangeDeleteRequestParms,
                                                           ByVal sampleObjectInstance As MasterfileRecordBase,
                                                           ByVal commitOp As MasterfileCommitOperation) As MasterfileAddChangeDeleteResult

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim message As String = Parms.ToString()

        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        ' Operation defaults to 03 (add), so a commit operation other than Add, Change or Delete
        ' is sent as an add.
        Dim Operation As String = STR_03
        Select Case commitOp
            Case MasterfileCommitOperation.Add
                Operation = STR_03
            Case MasterfileCommitOperation.Change
                Operation = STR_04
            Case MasterfileCommitOperation.Delete
                Operation = STR_05
        End Select

        Dim TI As New ServerTaskInfo("FAS", "FASTCM", "GENERAL")
        Dim CI As New ServerCommandInfo(TI, STR_01, Operation, STR_00, "Y", message)
        CI.DatabaseName = sampleObjectInstance.DatabaseName
        CI.RecordName = sampleObjectInstance.RecordName
        ' Record size comes from Parms.Size, while AddAdjustmentRecord sends the message length
        ' instead; the record count is always one.
        CI.RecordSize = GetFormattedNumericValue(Parms.Size.ToString, 0, 4, False)
        CI.NumberOfRecords = GetFormattedNumericValue((1).ToString, 0, 4, False)

        ' The seed holds the sample, which parses the stored record of the reply.
        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, sampleObjectInstance)
        ' Remembered for the handler, which never parses a record back for a delete.
        _addChangeDeleteOperation = commitOp

        ' The handlers are attached only after the seed and the operation are in place, since the
        ' handler reads both.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeDeleteMasterfileRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        SearchSocket.SendCommand(TI, CI)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result
    End Function

    Private Shared _addChangeDeleteOperation As MasterfileCommitOperation

    Private Shared Sub ProcessAddChangeDeleteMasterfileRecord(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeDeleteMasterfileRecord
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Select Case MH.strStatus
                Case STR_03
                    Dim sample As MasterfileRecordBase = _addChangeDeleteMasterfileRecord.UpdatedOrAddedOrDeletedRecord
                    ' Status 03 ends in success without a record when the operation was a delete,
                    ' when the reply carries no text, or when no sample was passed. Otherwise the
                    ' sample parses strInfo into the record as the server stored it.
                    If _addChangeDeleteOperation = MasterfileCommitOperation.Delete OrElse String.IsNullOrEmpty(strInfo) OrElse sample Is Nothing Then
                        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing, Nothing)
                    Else
                        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True, Nothing, sample.Parse(strInfo))
                    End If
                Case Else
                    ' On any other status the trimmed reply text becomes the error message the
                    ' caller receives.
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Trim(strInfo), Nothing)
            End Select
        Catch ex As Exception
            _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, ex.Message, Nothing)
        Finally
            ' This handler and ProcessChangeAdjustmentAndCreditDescription reset the proxy's
            ' server respond flag before releasing the caller; the other handlers here do not.
            EntryPoint._MySocketProxy.ResetServerRespondFlag(True)
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Reads the next odometer numbers (IS, PL, SO) of the district and year of recs into recs.
    ''' </summary>
    Public Shared Function GetAllOdometers(ByRef SearchSocket As TELTANORSocketProxy, ByVal recs As ODOMETERS_PROG_OPTIONSRecords) As ODOMETERS_PROG_OPTIONSRecords
        ' Command 02 with option 01 reads odometers; the handler sets OdometerExists only for this
        ' command.
        Return GetOdometersOrProgOptions(SearchSocket, recs, STR_02, recs.ToAllOdometersRequestString())
    End Function

    ''' <summary>
    ''' Reads the program options (ISFICT, ISUPDT, PLUPDT, SOUPDT) of the district into recs.
    ''' </summary>
    Public Shared Function GetAllProgOptions(ByRef SearchSocket As TELTANORSocketProxy, ByVal recs As ODOMETERS_PROG_OPTIONSRecords) As ODOMETERS_PROG_OPTIONSRecords
        ' Command 03 with option 01 reads program options into the same records object.
        Return GetOdometersOrProgOptions(SearchSocket, recs, STR_03, recs.ToAllProgOptionsRequestString())
    End Function

    ''' <summary>
    ''' Tells ProcessGetOdometersOrProgOptions which parser to run: "02" selects odometers, anything
    ''' else selects program options.
    ''' </summary>
    Private Shared _odometersProgOptionsCmd As String

    Private Shared Function GetOdometersOrProgOptions(ByRef SearchSocket As TELTANORSocketProxy, ByVal recs As ODOMETERS_PROG_OPTIONSRecords, ByVal cmd As String, ByVal message As String) As ODOMETERS_PROG_OPTIONSRecords

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As ODOMETERS_PROG_OPTIONSRecords = _odometersProgOptionsResult

        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        ' The caller's records object is the result itself and the handler parses into it, so the
        ' returned object is recs whatever the reply.
        _odometersProgOptionsResult = recs
        _odometersProgOptionsCmd = cmd

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetOdometersOrProgOptions
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim TI As New ServerTaskInfo("FAS", "FASTCM", "GENERAL")
        ' Unlike the other FASTCM requests, no database or record name is set; the command code
        ' alone selects odometers or options.
        Dim CI As New ServerCommandInfo(TI, cmd, STR_01, STR_00, "Y", message)
        SearchSocket.SendCommand(TI, CI)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As ODOMETERS_PROG_OPTIONSRecords = _odometersProgOptionsResult
        _odometersProgOptionsResult = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Status 03 carries the values (odometers: the year's odometers exist); 04 (none on file) leaves recs as they were.
    ''' </summary>
    Private Shared Sub ProcessGetOdometersOrProgOptions(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        ' Parse errors are swallowed, so recs may come back partly filled; the Finally block still
        ' releases the caller.
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetOdometersOrProgOptions
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            ' A status other than 03, or 03 with no text, leaves recs untouched, and
            ' OdometerExists keeps whatever value it had.
            If MH.strStatus = STR_03 AndAlso Not String.IsNullOrEmpty(strInfo) Then
                If _odometersProgOptionsCmd = STR_02 Then
                    _odometersProgOptionsResult.ParseOdometerValues(strInfo)
                    _odometersProgOptionsResult.OdometerExists = True
                Else
                    _odometersProgOptionsResult.ParseProgOptionValues(strInfo)
                End If
            End If
        Catch ex As Exception
        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Reads a masterfile of the settings/masterfile service (e.g. M_FIELD_MASTER) for a district.
    ''' The records are kept in ContentDictionary in the order the service returns them.
    ''' </summary>
    Public Shared Function GetMasterfileFromXDS(ByVal masterfileName As String, ByVal key As String, ByVal dist As String) As MasterfileRecords
        ' HasAlreadyBeenCalled is set before the request, so it is true even when the service
        ' returns nothing.
        Dim result As New MasterfileRecords(masterfileName)
        result.HasAlreadyBeenCalled = True
        Dim qualifiedName As String = masterfileName
        ' Only M_FIELD_MASTER gets a qualified name and an EmptyInstance. Any other masterfile
        ' name goes to the service as given and leaves EmptyInstance as the constructor set it.
        If masterfileName = MasterfileNames.M_FIELD_MASTER Then
            qualifiedName = "GLDSYS." & masterfileName
            result.EmptyInstance = New TELTANORSystem.Databases.GLDSYS.M_FIELD_MASTER(Nothing)
        End If

        ' The service answers for the district the user signed on to (dist).
        result.IsWaitingOnXDSResponse = True
        ' A Nothing key is sent as an empty string, and keys are trimmed either way. The call
        ' returns the list directly, so IsWaitingOnXDSResponse is true only while it runs; unlike
        ' the socket requests, this one does not touch _IsProcessing.
        Dim recs As List(Of Object) = QSSXDSProxy.GetMasterfile(qualifiedName, If(key, String.Empty).Trim())
        result.IsWaitingOnXDSResponse = False

        ' Each key is the 1-based position written with five digits ("00001", "00002" and so on),
        ' so ordering by key keeps the service's order.
        Dim content As New Dictionary(Of String, IMasterfileRetriever)
        If recs IsNot Nothing Then
            For Each rec As Object In recs
                Dim retriever As IMasterfileRetriever = TryCast(rec, IMasterfileRetriever)
                ' Entries that are not IMasterfileRetriever are skipped without using up a key.
                ' For example, a reply of A, x, B where x is not a retriever gives "00001" for A
                ' and "00002" for B.
                If retriever Is Nothing Then Continue For
                content.Add((content.Count + 1).ToString("00000"), retriever)
            Next
        End If
        ' A Nothing list from the service yields an empty dictionary, not Nothing.
        result.ContentDictionary = content
        Return result
    End Function

#End Region

#Region " Stock items (FASTSTK) "

    ''' <summary>
    ''' Reads one stock item; Nothing when it is not on file.
    ''' </summary>
    Public Shared Function GetStockRecord(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As MasterfileGetParms.STOCKGetParms) As STOCKRecord

        ' This is the same request cycle as GetMasterfileRecord, sharing its result field and
        ' reply handler, but the request goes to FASTSTK.
        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As MasterfileRecordBase = _GetMasterfileRecordResult

        Dim searchKey As String = searchParms.ToString()

        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetMasterfileRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _GetMasterfileRecordResult = searchParms.NewInstance

        ' FASTSTK 01/01 reads one stock item; the database and record names come from the instance
        ' the parms build.
        Dim TI As New ServerTaskInfo("FAS", "FASTSTK", "GENERAL")
        Dim CI As New ServerCommandInfo(TI, STR_01, STR_01, STR_00, "Y", searchKey)
        CI.DatabaseName = _GetMasterfileRecordResult.DatabaseName
        CI.RecordName = _GetMasterfileRecordResult.RecordName
        SearchSocket.SendCommand(TI, CI)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As MasterfileRecordBase = _GetMasterfileRecordResult
        _GetMasterfileRecordResult = waitingResult
        ' TryCast gives Nothing both when the item is not on file and when the parsed record is
        ' not a STOCKRecord.
        Return TryCast(result, STOCKRecord)
    End Function

    ''' <summary>
    ''' Searches stock items; each hit carries its quantities. Nothing when nothing matches.
    ''' </summary>
    Public Shared Function SearchStockItemRecord(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As StockSearchParms, ByVal sampleObjectInstance As STOCKRecord) As MasterfileRecordBase()

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        ' Saved and restored like the other result fields, so a nested stock search does not leave
        ' its hits in this call's result.
        Dim waitingResult As MasterfileRecordBase() = _searchStockItemResult

        Dim strParms As String = searchParms.ToString

        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSearchStockItemRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' This field is shared with SearchMasterfileRecord. It is set only after the first wait
        ' loop, so the sample of a search still awaiting its reply is not replaced.
        _searchSample = sampleObjectInstance
        _searchStockItemResult = Nothing

        Dim TI As New ServerTaskInfo("FAS", "FASTSTK", "GENERAL")
        ' FASTSTK 05/01 is the stock search. Its replies are parsed with ParseMultipleStockItems,
        ' so each hit carries its quantities.
        Dim CI As New ServerCommandInfo(TI, STR_05, STR_01, STR_00, "Y", strParms)
        CI.DatabaseName = sampleObjectInstance.DatabaseName
        CI.RecordName = sampleObjectInstance.RecordName
        SearchSocket.SendCommand(TI, CI)
        ' The status text is set after sending and is cleared once the reply is in, on success or
        ' failure alike.
        EntryPoint._mainForm.DisplayStatus("Search in progress...")

        While _IsProcessing
            Application.DoEvents()
        End While

        EntryPoint._mainForm.DisplayStatus(Nothing)
        Dim result As MasterfileRecordBase() = _searchStockItemResult
        _searchStockItemResult = waitingResult
        Return result
    End Function

    Private Shared Sub ProcessSearchStockItemRecord(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSearchStockItemRecord
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Select Case MH.strStatus
                Case STR_03
                    Dim rvals() As String = EntryPoint._SCB.Records
                    If rvals Is Nothing OrElse rvals.Length = 0 OrElse String.IsNullOrEmpty(rvals(0)) Then
                        _searchStockItemResult = Nothing
                    Else
                        ' The same empty-first-record rule applies as in the general search: it
                        ' means no hits, and Nothing is returned.
                        _searchStockItemResult = _searchSample.ParseMultipleStockItems(rvals)
                    End If
                Case Else
                    _searchStockItemResult = Nothing
            End Select
        Catch ex As Exception
            _searchStockItemResult = Nothing
        Finally
            _IsProcessing = False
        End Try
    End Sub

#End Region

#Region " Stock tracking (FASTSTK 08) "

    ''' <summary>
    ''' Asks a running tracking search to stop: the next page is not asked for.
    ''' </summary>
    Public Shared Sub StopSearching()
        ' Two flags are set. GetStockTrackingInfo clears both before each new tracking request, so
        ' a stop left over from an earlier search does not cut the next one short.
        StopSearchRequestPending = True
        __StopSearching = True
    End Sub

    ''' <summary>
    ''' The tracking page of a stock item, as HTML, shown with the given template.
    ''' </summary>
    Public Shared Function GetStockTrackingInfo(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As StockTrackingSearchParms, ByVal template As HTMLTemplate) As HTMLPage
        StopSearchRequestPending = False
        __StopSearching = False
        ' Option 01 returns the tracking page text; a failed request gives Nothing, which
        ' NewTrackingPage turns into an empty page.
        Dim html As String = RequestTrackingText(SearchSocket, STR_01, searchParms.ToString())
        Return NewTrackingPage(html, template)
    End Function

    ''' <summary>
    ''' The detail page of one transaction of a tracking page.
    ''' </summary>
    Public Shared Function GetTransactionDetailInfo(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As StockTrackingTransactionDetailsSearchParms, ByVal template As HTMLTemplate) As HTMLPage
        ' The detail message is kept so that the grid rows of the same transaction can be asked
        ' for later with the same message.
        Dim detailKey As String = searchParms.ToString()
        Dim html As String = RequestTrackingText(SearchSocket, STR_02, detailKey)
        Dim page As HTMLPage = NewTrackingPage(html, template)
        ' The entry is stored by the page's key, so a later page with the same key replaces it.
        ' Access to the dictionary is serialized with SyncLock on the dictionary itself.
        SyncLock _transactionDetailKeys
            _transactionDetailKeys(page.Key) = detailKey
        End SyncLock
        Return page
    End Function

    ''' <summary>
    ''' The rows of a transaction detail page for grid output; Nothing when the page was not built
    ''' from a detail request or the server has no rows.
    ''' </summary>
    Public Shared Function GetTransactionDetailInfoForGridOutput(ByRef SearchSocket As TELTANORSocketProxy, ByVal page As HTMLPage) As StockTrackingGridManager
        If page Is Nothing Then Return Nothing
        Dim detailKey As String = Nothing
        SyncLock _transactionDetailKeys
            ' Returning from inside SyncLock releases the lock. A page built by
            ' GetStockTrackingInfo has no entry here and gives Nothing.
            If Not _transactionDetailKeys.TryGetValue(page.Key, detailKey) Then Return Nothing
        End SyncLock
        ' Option 03 with the stored detail message asks for the grid rows, and an empty or failed
        ' reply gives Nothing.
        Dim gridText As String = RequestTrackingText(SearchSocket, STR_03, detailKey)
        If String.IsNullOrEmpty(gridText) Then Return Nothing
        ' The whole reply becomes a one-element row text array; the page's own template and the
        ' page itself go to the grid manager with it.
        Return New StockTrackingGridManager(detailKey, New String() {gridText}, page.Template, page)
    End Function

    ''' <summary>
    ''' A page of tracking text, kept in the global page cache the browser windows read.
    ''' </summary>
    Private Shared Function NewTrackingPage(ByVal html As String, ByVal template As HTMLTemplate) As HTMLPage
        Dim page As New HTMLPage()
        ' A Nothing reply becomes an empty page rather than a Nothing page, so callers always get
        ' a page back.
        page.Html = If(html, String.Empty)
        page.Template = template
        ' The global cache is created on first use, and each page built here is added to it.
        If GlobalHTMLCache Is Nothing Then GlobalHTMLCache = New HTMLPageCache()
        GlobalHTMLCache.Add(page)
        Return page
    End Function

    Private Shared Function RequestTrackingText(ByRef SearchSocket As TELTANORSocketProxy, ByVal opt As String, ByVal message As String) As String

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As String = _stockTrackingReply

        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        ' Cleared so that any status other than 03 leaves the reply Nothing.
        _stockTrackingReply = Nothing

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessRequestTrackingText
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim TI As New ServerTaskInfo("FAS", "FASTSTK", "GENERAL")
        ' Command 08 is sent with the option the caller chose; no database or record name is set.
        Dim CI As New ServerCommandInfo(TI, STR_08, opt, STR_00, "Y", message)
        SearchSocket.SendCommand(TI, CI)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As String = _stockTrackingReply
        _stockTrackingReply = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Status 03: the text is the cached buffers joined; otherwise no text.
    ''' </summary>
    Private Shared Sub ProcessRequestTrackingText(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessRequestTrackingText
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            If MH.strStatus = STR_03 Then
                Dim rvals() As String = EntryPoint._SCB.Records
                ' The cached records are joined without separators: records "AB" and "CD" give
                ' "ABCD". With no cached records, or a Nothing first record, the reply text
                ' strInfo is used as is.
                If rvals IsNot Nothing AndAlso rvals.Length > 0 AndAlso rvals(0) IsNot Nothing Then
                    _stockTrackingReply = String.Concat(rvals)
                Else
                    _stockTrackingReply = strInfo
                End If
            End If
        Catch ex As Exception
            _stockTrackingReply = Nothing
        Finally
            _IsProcessing = False
        End Try
    End Sub

#End Region

#Region " Orders (FASTORD) "

    ''' <summary>
    ''' Reads the order headers of the key (order 000000 = every order of the warehouse and year),
    ''' each with its vendor and totals. Nothing when none is on file.
    ''' </summary>
    Public Shared Function GetOrderHeaderRecords(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As MasterfileGetParms.OrderHeaderAndDetailGetParms) As STORES_ORDERRecord()

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As STORES_ORDERRecord() = _getOrderHeaderRecordsResult

        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetOrderHeaderRecords
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' Cleared first, because the handler sets the field only on status 03 with records; every
        ' other reply leaves Nothing.
        _getOrderHeaderRecordsResult = Nothing
        ' A fresh record serves only to name the database and record for the request; the handler
        ' creates its own instance for parsing.
        Dim sample As New STORES_ORDERRecord

        Dim TI As New ServerTaskInfo("FAS", "FASTORD", "GENERAL")
        ' FASTORD 01/01 reads headers and 01/02 reads items, both with the same parms type.
        Dim CI As New ServerCommandInfo(TI, STR_01, STR_01, STR_00, "Y", searchParms.ToString())
        CI.DatabaseName = sample.DatabaseName
        CI.RecordName = sample.RecordName
        SearchSocket.SendCommand(TI, CI)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As STORES_ORDERRecord() = _getOrderHeaderRecordsResult
        _getOrderHeaderRecordsResult = waitingResult
        Return result
    End Function

    Private Shared Sub ProcessGetOrderHeaderRecords(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetOrderHeaderRecords
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            If MH.strStatus = STR_03 Then
                Dim rvals() As String = EntryPoint._SCB.Records
                If rvals IsNot Nothing AndAlso rvals.Length > 0 AndAlso Not String.IsNullOrEmpty(rvals(0)) Then
                    ' Parsing runs on a new instance, so the shared _searchSample is not involved
                    ' in order replies.
                    Dim recs() As MasterfileRecordBase = New STORES_ORDERRecord().ParseMultipleOrderHeaderRecords(rvals)
                    If recs IsNot Nothing Then
                        ' ConvertAll's CType throws when a parsed record is not a
                        ' STORES_ORDERRecord, and the Catch then turns the whole reply into
                        ' Nothing.
                        _getOrderHeaderRecordsResult = Array.ConvertAll(recs, Function(r) CType(r, STORES_ORDERRecord))
                    End If
                End If
            End If
        Catch ex As Exception
            _getOrderHeaderRecordsResult = Nothing
        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Reads the items of an order, each with its stock and receiving figures. Nothing when the
    ''' order has no items.
    ''' </summary>
    Public Shared Function GetOrderItemRecords(ByRef SearchSocket As TELTANORSocketProxy, ByVal searchParms As MasterfileGetParms.OrderHeaderAndDetailGetParms) As STORES_ORDR_ITEMRecord()

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As STORES_ORDR_ITEMRecord() = _getOrderItemRecordsResult

        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetOrderItemRecords
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _getOrderItemRecordsResult = Nothing
        ' Used only for its database and record names; ProcessGetOrderItemRecords parses with its
        ' own new instance.
        Dim sample As New STORES_ORDR_ITEMRecord

        Dim TI As New ServerTaskInfo("FAS", "FASTORD", "GENERAL")
        ' Option 02 of FASTORD 01 reads the items of the order the parms name.
        Dim CI As New ServerCommandInfo(TI, STR_01, STR_02, STR_00, "Y", searchParms.ToString())
        CI.DatabaseName = sample.DatabaseName
        CI.RecordName = sample.RecordName
        SearchSocket.SendCommand(TI, CI)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As STORES_ORDR_ITEMRecord() = _getOrderItemRecordsResult
        _getOrderItemRecordsResult = waitingResult
        Return result
    End Function

    Private Shared Sub ProcessGetOrderItemRecords(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetOrderItemRecords
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            If MH.strStatus = STR_03 Then
                Dim rvals() As String = EntryPoint._SCB.Records
                If rvals IsNot Nothing AndAlso rvals.Length > 0 AndAlso Not String.IsNullOrEmpty(rvals(0)) Then
                    Dim recs() As MasterfileRecordBase = New STORES_ORDR_ITEMRecord().ParseMultipleOrderItemRecords(rvals)
                    If recs IsNot Nothing Then
                        ' As with the headers, a record that is not a STORES_ORDR_ITEMRecord makes
                        ' the cast throw, and the whole result becomes Nothing.
                        _getOrderItemRecordsResult = Array.ConvertAll(recs, Function(r) CType(r, STORES_ORDR_ITEMRecord))
                    End If
                End If
            End If
        Catch ex As Exception
            _getOrderItemRecordsResult = Nothing
        Finally
            _IsProcessing = False
        End Try
    End Sub

#End Region

#Region " Adjustments (FASTADJ) "

    ''' <summary>
    ''' Posts an adjustment (or transfer); on success the added record comes back.
    ''' </summary>
    Public Shared Function AddAdjustmentRecord(ByRef SearchSocket As TELTANORSocketProxy, ByVal Parms As ADJUSTMENTAddRequestParms, ByVal sampleObjectInstance As ADJUSTMENTRecord) As MasterfileAddChangeDeleteResult

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim message As String = Parms.ToString()

        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        Dim TI As New ServerTaskInfo("FAS", "FASTADJ", "GENERAL")
        ' FASTADJ 02/01 posts the adjustment; the record size is the message length and the record
        ' count is one.
        Dim CI As New ServerCommandInfo(TI, STR_02, STR_01, STR_00, "Y", message)
        CI.DatabaseName = sampleObjectInstance.DatabaseName
        CI.RecordName = sampleObjectInstance.RecordName
        CI.RecordSize = GetFormattedNumericValue(message.Length.ToString, 0, 4, False)
        CI.NumberOfRecords = GetFormattedNumericValue((1).ToString, 0, 4, False)

        ' Seeded with the sample and the Add operation, so ProcessAddChangeDeleteMasterfileRecord,
        ' which is shared with the masterfile requests, parses the stored adjustment back.
        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Nothing, sampleObjectInstance)
        _addChangeDeleteOperation = MasterfileCommitOperation.Add

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessAddChangeDeleteMasterfileRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        SearchSocket.SendCommand(TI, CI)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Replaces the description of a posted adjustment.
    ''' </summary>
    Public Shared Function ChangeAdjustmentDescription(ByRef SearchSocket As TELTANORSocketProxy, ByVal Parms As ADJUSTMENTChangeDescriptionRequestParms) As MasterfileAddChangeDeleteResult

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        Dim waitingResult As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord

        Dim message As String = Parms.ToString()

        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        Dim TI As New ServerTaskInfo("FAS", "FASTADJ", "GENERAL")
        ' Here the parameter field is empty and the text goes in CI.Message instead, with its
        ' length as the record size.
        Dim CI As New ServerCommandInfo(TI, STR_03, STR_01, STR_00, "Y", "")
        CI.RecordSize = GetFormattedNumericValue(message.Length.ToString, 0, 4, False)
        CI.NumberOfRecords = GetFormattedNumericValue((1).ToString, 0, 4, False)
        CI.Message = message

        ' This reply handler builds results without a record, so no sample or operation is seeded.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessChangeAdjustmentAndCreditDescription
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' Seeded as failed, so a reply that never sets the field reads as not done.
        _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False)
        SearchSocket.SendCommand(TI, CI)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As MasterfileAddChangeDeleteResult = _addChangeDeleteMasterfileRecord
        _addChangeDeleteMasterfileRecord = waitingResult
        Return result
    End Function

    ''' <summary>
    ''' Reply to a change of an adjustment's or a credit's description: 03 done, otherwise the
    ''' server's reason.
    ''' </summary>
    Private Shared Sub ProcessChangeAdjustmentAndCreditDescription(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessChangeAdjustmentAndCreditDescription
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Select Case MH.strStatus
                Case STR_03
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True)
                Case Else
                    ' The trimmed server text becomes the error message; no record is returned
                    ' either way.
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, Trim(strInfo))
            End Select
        Catch ex As Exception
            _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, ex.Message)
        Finally
            EntryPoint._MySocketProxy.ResetServerRespondFlag(True)
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Packets of an adjustment search: 02 (and 03) carry records, 03 or 04 end the search.
    ''' </summary>
    Private Shared Sub ProcessSearchADJUSTMENTRecord(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Try
            ' This handler does not detach itself, because one search arrives as several packets:
            ' 01 starts it, 02 adds a buffer, and 03 adds the last buffer and ends the search.
            Select Case MH.strStatus
                Case STR_01
                    _searchBuffers.Clear()
                Case STR_02
                    If Not String.IsNullOrEmpty(strInfo) Then _searchBuffers.Add(strInfo)
                Case STR_03
                    If Not String.IsNullOrEmpty(strInfo) Then _searchBuffers.Add(strInfo)
                    ' The sample is taken from element 0 of _SearchMasterfileRecordResult, so
                    ' whoever starts this search must seed that array with the sample. With an
                    ' empty or Nothing array this line throws, and the Catch ends the search with
                    ' Nothing.
                    Dim sample As MasterfileRecordBase = _SearchMasterfileRecordResult(0)
                    If _searchBuffers.Count > 0 Then
                        ' Packets 01, then 02 "A", 02 "B" and 03 "C" parse the three buffers A, B
                        ' and C; 01 followed by 03 with no text gives Nothing.
                        _SearchMasterfileRecordResult = sample.ParseMultipleAdjustmentRecords(_searchBuffers.ToArray())
                    Else
                        _SearchMasterfileRecordResult = Nothing
                    End If
                    _searchBuffers.Clear()
                    ' Only the final packet, an unexpected status or an error releases the waiting
                    ' caller; packets 01 and 02 keep it waiting.
                    _IsProcessing = False
                Case Else
                    _searchBuffers.Clear()
                    _SearchMasterfileRecordResult = Nothing
                    _IsProcessing = False
            End Select
        Catch ex As Exception
            _searchBuffers.Clear()
            _SearchMasterfileRecordResult = Nothing
            _IsProcessing = False
        End Try
    End Sub

    Public Shared Function GetAdjustedQuantityInfo(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As AdjustedQuantityGetParms) As AdjustedQuantityInfo
        ' Option 01 is quantity, 02 value, 03 AUP or value, and 04 CUP surcharges. Each function
        ' parses the reply with its own Parse and passes Nothing through when the request failed.
        Dim reply As String = RequestAdjustedInfo(SearchSocket, STR_01, parms.ToString())
        If reply Is Nothing Then Return Nothing
        Return AdjustedQuantityInfo.Parse(reply)
    End Function

    Public Shared Function GetAdjustedValueInfo(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As AdjustedValueGetParms) As AdjustedValueInfo
        Dim reply As String = RequestAdjustedInfo(SearchSocket, STR_02, parms.ToString())
        If reply Is Nothing Then Return Nothing
        Return AdjustedValueInfo.Parse(reply)
    End Function

    Public Shared Function GetAdjustedAUPorValueInfo(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As AdjustedAUPorValueGetParms) As AdjustedAUPorValueInfo
        Dim reply As String = RequestAdjustedInfo(SearchSocket, STR_03, parms.ToString())
        If reply Is Nothing Then Return Nothing
        Return AdjustedAUPorValueInfo.Parse(reply)
    End Function

    Public Shared Function GetAdjustedCUPSurchargesInfo(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As AdjustedCUPSurchargesGetParms) As AdjustedCUPSurchargesInfo
        Dim reply As String = RequestAdjustedInfo(SearchSocket, STR_04, parms.ToString())
        If reply Is Nothing Then Return Nothing
        Return AdjustedCUPSurchargesInfo.Parse(reply)
    End Function

    ''' <summary>
    ''' One adjustment computation (FASTADJ 04/opt); the reply text on 03, Nothing otherwise.
    ''' </summary>
    Private Shared Function RequestAdjustedInfo(ByRef SearchSocket As TELTANORSocketProxy, ByVal opt As String, ByVal message As String) As String

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        ' Saved and put back after the reply, like the other result fields, so a nested
        ' computation does not leave its text behind.
        Dim waitingResult As String = _adjustedInfoReply

        With EntryPoint._SCB
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        _adjustedInfoReply = Nothing

        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessRequestAdjustedInfo
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Dim TI As New ServerTaskInfo("FAS", "FASTADJ", "GENERAL")
        ' FASTADJ 04 is sent with the option of the computation; no database or record name is
        ' set.
        Dim CI As New ServerCommandInfo(TI, STR_04, opt, STR_00, "Y", message)
        SearchSocket.SendCommand(TI, CI)

        While _IsProcessing
            Application.DoEvents()
        End While

        Dim result As String = _adjustedInfoReply
        _adjustedInfoReply = waitingResult
        Return result
    End Function

    Private Shared Sub ProcessRequestAdjustedInfo(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessRequestAdjustedInfo
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            If MH.strStatus = STR_03 Then
                _adjustedInfoReply = strInfo
            Else
                _adjustedInfoReply = Nothing
                ' On failure the server's trimmed text is shown in the main form's status, and the
                ' caller gets Nothing.
                EntryPoint._mainForm.DisplayStatus(Trim(strInfo))
            End If
        Catch ex As Exception
            _adjustedInfoReply = Nothing
        Finally
            _IsProcessing = False
        End Try
    End Sub

#End Region

End Class

' Holds the shared state and warehouse-side types of MasterfileBroker: a container for one master
' file's records with three sort levels, the list of master file names, typed wrappers over
' WAREHOUSE, SITE and WHOUSE_LOCATOR records, and two blocking calls to task FASTRCT of FAS. Each
' call waits for the shared _IsProcessing flag to clear, sets it, sends a header command, one
' command per parameter item and a closing command with status STR_03, then pumps Windows messages
' until the flag clears again. Only the matching Process callback or HandleTimeout clears the
' flag, and both run through handlers attached to _SCB just before the closing send. The callback
' turns the reply status into a result object kept in a shared field, which the caller reads and
' then restores to its value at entry.
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.Databases.ADMINSYS
Imports TELTANORSystem.Databases.FAASSETS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.FAS

Partial Public Class MasterfileBroker

    ''' <summary>
    ''' Backing field for StopSearchRequestPending, whose setter is private, so code outside the
    ''' class can only read it.
    ''' </summary>
    Private Shared _stopSearchRequestPending As Boolean
    ''' <summary>
    ''' Backing field for GlobalHTMLCache. It is shared by every MasterfileBroker caller and can be
    ''' written only inside the class.
    ''' </summary>
    Private Shared _globalHTMLCache As HTMLPageCache

    Public Shared Property GlobalHTMLCache As HTMLPageCache
        Get
            Return _globalHTMLCache
        End Get
        Private Set(ByVal value As HTMLPageCache)
            _globalHTMLCache = value
        End Set
    End Property

    Public Shared Property StopSearchRequestPending As Boolean
        Get
            Return _stopSearchRequestPending
        End Get
        Private Set(ByVal value As Boolean)
            _stopSearchRequestPending = value
        End Set
    End Property

    ''' <summary>
    ''' Result slot for GetReceiptsBatchCalculationInfo. It is reset to an empty instance before the
    ''' closing send and filled by ProcessGetReceiptsBatchCalculationInfo. The caller reads it after
    ''' the wait ends, then sets it back to the value it held when the call started.
    ''' </summary>
    Private Shared _getReceiptsBatchCalculationInfoResult As ReceiptsBatchCalculationsInfo
    ''' <summary>
    ''' Result slot for AddReceiptsBatch, filled by ProcessAddReceiptsBatch and handled in the same
    ''' reset, fill, read and restore order as the calculation result.
    ''' </summary>
    Private Shared _addReceiptsBatchResult As ReceiptsAddBatchResults

    ''' <summary>
    ''' Groups the records of one master file in a string-keyed dictionary of IMasterfileRetriever,
    ''' along with three sort levels and status flags that callers set and read. Apart from the
    ''' ContentDictionary setter, no member here has logic of its own.
    ''' </summary>
    Public Class MasterfileRecords

        ''' <summary>
        ''' DataName starts as the given name and the dictionary starts empty. ContainsStuff,
        ''' IsWaitingOnXDSResponse and HasAlreadyBeenCalled all start False.
        ''' </summary>
        Public Sub New(dataName As String)
            _dataName = dataName
        End Sub

        Private _dataName As String

        ''' <summary>
        ''' First sort level: a field name plus two flags. The Ascii flag starts True and the Alpha
        ''' flag starts False, and levels 2 and 3 below follow the same pattern.
        ''' </summary>
        Private _sortField_1 As String
        Private _sortAlpha_1 As Boolean
        Private _sortAscii_1 As Boolean = True

        Private _sortField_2 As String
        Private _sortAlpha_2 As Boolean
        Private _sortAscii_2 As Boolean = True

        Private _sortField_3 As String
        Private _sortAlpha_3 As Boolean
        Private _sortAscii_3 As Boolean = True

        ''' <summary>
        ''' Never assigned within this class, so it stays Nothing until a caller sets it.
        ''' </summary>
        Public Property EmptyInstance As IMasterfileRetriever

        Public Property SortField_1 As String
            Get
                Return _sortField_1
            End Get
            Set(ByVal value As String)
                _sortField_1 = value
            End Set
        End Property

        Public Property SortAlpha_1 As Boolean
            Get
                Return _sortAlpha_1
            End Get
            Set(ByVal value As Boolean)
                _sortAlpha_1 = value
            End Set
        End Property

        Public Property SortAscii_1 As Boolean
            Get
                Return _sortAscii_1
            End Get
            Set(ByVal value As Boolean)
                _sortAscii_1 = value
            End Set
        End Property

        Public Property SortField_2 As String
            Get
                Return _sortField_2
            End Get
            Set(ByVal value As String)
                _sortField_2 = value
            End Set
        End Property

        Public Property SortAlpha_2 As Boolean
            Get
                Return _sortAlpha_2
            End Get
            Set(ByVal value As Boolean)
                _sortAlpha_2 = value
            End Set
        End Property

        Public Property SortAscii_2 As Boolean
            Get
                Return _sortAscii_2
            End Get
            Set(ByVal value As Boolean)
                _sortAscii_2 = value
            End Set
        End Property

        Public Property SortField_3 As String
            Get
                Return _sortField_3
            End Get
            Set(ByVal value As String)
                _sortField_3 = value
            End Set
        End Property

        Public Property SortAlpha_3 As Boolean
            Get
                Return _sortAlpha_3
            End Get
            Set(ByVal value As Boolean)
                _sortAlpha_3 = value
            End Set
        End Property

        Public Property SortAscii_3 As Boolean
            Get
                Return _sortAscii_3
            End Get
            Set(ByVal value As Boolean)
                _sortAscii_3 = value
            End Set
        End Property

        Public Property DataName As String
            Get
                Return _dataName
            End Get
            Set(ByVal value As String)
                _dataName = value
            End Set
        End Property

        ''' <summary>
        ''' Starts as an empty dictionary, so reading ContentDictionary on a new instance does not
        ''' give Nothing unless a caller has assigned Nothing.
        ''' </summary>
        Private _contentDictionary As New Dictionary(Of String, IMasterfileRetriever)
        Public Property ContentDictionary As Dictionary(Of String, IMasterfileRetriever)
            Get
                Return _contentDictionary
            End Get
            Set(ByVal value As Dictionary(Of String, IMasterfileRetriever))
                _contentDictionary = value
                ' Marks the container as having content only when the new dictionary has entries.
                ' Assigning an empty dictionary leaves ContainsStuff as it was, so a True flag is
                ' not cleared here.
                If _contentDictionary.Count > 0 Then _containsStuff = True
            End Set
        End Property

        Private _isWaitingOnXDSResponse As Boolean = False

        Public Property IsWaitingOnXDSResponse() As Boolean
            Get
                Return _isWaitingOnXDSResponse
            End Get
            Set(ByVal value As Boolean)
                _isWaitingOnXDSResponse = value
            End Set
        End Property

        ''' <summary>
        ''' Set True by the ContentDictionary setter when a non-empty dictionary is assigned;
        ''' otherwise it changes only through ContainsStuff.
        ''' </summary>
        Private _containsStuff As Boolean = False

        Public Property ContainsStuff() As Boolean
            Get
                Return _containsStuff
            End Get
            Set(ByVal value As Boolean)
                _containsStuff = value
            End Set
        End Property

        Private _hasAlreadyBeenCalled As Boolean = False

        Public Property HasAlreadyBeenCalled() As Boolean
            Get
                Return _hasAlreadyBeenCalled
            End Get
            Set(ByVal value As Boolean)
                _hasAlreadyBeenCalled = value
            End Set
        End Property
    End Class



    ''' <summary>
    ''' Master file names as shared read-only strings, each equal to its own field name.
    ''' </summary>
    Public Class MasterfileNames
        Public Shared ReadOnly FY_CONTROL As String = "FY_CONTROL"
        Public Shared ReadOnly SITE As String = "SITE"
        Public Shared ReadOnly STOCK As String = "STOCK"
        Public Shared ReadOnly STOCK_CLASS As String = "STOCK_CLASS"
        Public Shared ReadOnly STOCK_SITE As String = "STOCK_SITE"
        Public Shared ReadOnly STOCK_DESC As String = "STOCK_DESC"
        Public Shared ReadOnly STOCK_EXT As String = "STOCK_EXT"
        Public Shared ReadOnly STORES_SYSTEM As String = "STORES_SYSTEM"
        Public Shared ReadOnly WAREHOUSE As String = "WAREHOUSE"
        Public Shared ReadOnly WHOUSE_LOCATOR As String = "WHOUSE_LOCATOR"
        Public Shared ReadOnly WHOUSE_SITE As String = "WHOUSE_SITE"
        Public Shared ReadOnly ADJUSTMENT As String = "ADJUSTMENT"
        Public Shared ReadOnly M_FIELD_MASTER As String = "M_FIELD_MASTER"
        Public Shared ReadOnly VENDOR As String = "VENDOR"
        Public Shared ReadOnly STORES_ORDER As String = "STORES_ORDER"
        Public Shared ReadOnly STORES_ORDR_ITEM As String = "STORES_ORDR_ITEM"
        Public Shared ReadOnly ISSUE As String = "ISSUE"
        Public Shared ReadOnly ISSUE_ITEM As String = "ISSUE_ITEM"
        Public Shared ReadOnly CREDIT As String = "CREDIT"
        Public Shared ReadOnly PL_ITEM As String = "PL_ITEM"

        ''' <summary>
        ''' Builds a new 20-element array on each call, so callers may change it freely. The order
        ''' differs from the declarations: STOCK_DESC and STOCK_EXT come before STOCK_CLASS and
        ''' STOCK_SITE.
        ''' </summary>
        Public Shared Function GetMasterfileNames() As String()
            Return {FY_CONTROL, SITE, STOCK, STOCK_DESC, STOCK_EXT, STOCK_CLASS, STOCK_SITE, STORES_SYSTEM, WAREHOUSE, WHOUSE_LOCATOR, WHOUSE_SITE, ADJUSTMENT, M_FIELD_MASTER, VENDOR, STORES_ORDER, STORES_ORDR_ITEM, ISSUE, ISSUE_ITEM, CREDIT, PL_ITEM}
        End Function
    End Class




#Region "WAREHOUSE"
    ''' <summary>
    ''' Typed view of a STRSYS WAREHOUSE record held in the base class's Value. Each property reads
    ''' Value as a WAREHOUSE, and each setter writes the changed record back through Value.
    ''' </summary>
    Public Class WAREHOUSERecord
        Inherits MasterfileRecordBase

        Public Sub New()
            ' The parameterless form wraps a new WAREHOUSE built from Nothing, so the record
            ' starts with whatever that constructor gives for a blank record.
            MyBase.New(New TELTANORSystem.Databases.STRSYS.WAREHOUSE(Nothing))
        End Sub
        Public Sub New(ByVal wh As TELTANORSystem.Databases.STRSYS.WAREHOUSE)
            MyBase.New(wh)
        End Sub
        Public Sub New(ByVal imfr As IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub

        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "WAREHOUSE"

        Public Overrides ReadOnly Property DatabaseName() As String
            Get
                Return DBNAME
            End Get
        End Property
        Public Overrides ReadOnly Property RecordName() As String
            Get
                Return RECNAME
            End Get
        End Property
        ''' <summary>
        ''' The warehouse number alone is the key and is not trimmed, so any padding in No becomes
        ''' part of the key.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Dim wh As WAREHOUSE = Me.Value
                Return wh.No
            End Get
        End Property
        ''' <summary>
        ''' Returns "No - Name" with the name trimmed. When the trimmed name is empty or begins with
        ''' a NUL character, STR_NotOnFile replaces the name. For example, No "01" and Name "  MAIN
        ''' " give "01 - MAIN". Any exception, such as Value not converting to WAREHOUSE, leaves the
        ''' result Nothing.
        ''' </summary>
        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Dim ret As String = Nothing
                Try
                    Dim wh As WAREHOUSE = Me.Value
                    Dim whname As String = Trim(wh.Name)
                    If String.IsNullOrEmpty(whname) = True Then whname = STR_NotOnFile
                    ' Trim removes only spaces, so a name filled with NUL characters survives it;
                    ' checking the first character's code catches that case.
                    If Asc(whname.Substring(0, 1)) = 0 Then whname = STR_NotOnFile

                    ret = wh.No & " - " & whname
                Catch ex As Exception
                End Try
                Return ret
            End Get
        End Property

        ''' <summary>
        ''' Plain auto-property; nothing in this class sets or reads it.
        ''' </summary>
        Public Property IsAccessible() As Boolean

        Public Property WhNo() As String
            Get
                Dim wh As WAREHOUSE = Me.Value
                Return wh.No
            End Get
            Set(ByVal AccessValue As String)
                ' Reads Value, changes one field and assigns the record back to Value, so the
                ' update passes through the base class's Value setter. WHAbbrName and Name follow
                ' the same steps.
                Dim wh As WAREHOUSE = Me.Value
                wh.No = AccessValue
                Me.Value = wh
            End Set
        End Property
        Public Property WHAbbrName() As String
            Get
                Dim wh As WAREHOUSE = Me.Value
                ' The getter trims but the setter stores the value as given, so a padded value
                ' that is written comes back trimmed when read.
                Return Trim(wh.NameAbbr)
            End Get
            Set(ByVal AccessValue As String)
                Dim wh As WAREHOUSE = Me.Value
                wh.NameAbbr = AccessValue
                Me.Value = wh
            End Set
        End Property
        Public Property Name() As String
            Get
                Dim wh As WAREHOUSE = Me.Value
                Return Trim(wh.Name)
            End Get
            Set(ByVal AccessValue As String)
                Dim wh As WAREHOUSE = Me.Value
                wh.Name = AccessValue
                Me.Value = wh
            End Set
        End Property
        ''' <summary>
        ''' Applies the same test as DisplayDesc: False when the trimmed name is empty or starts
        ''' with a NUL character, True otherwise. Unlike DisplayDesc it has no Try, so an exception
        ''' from converting Value reaches the caller.
        ''' </summary>
        Public ReadOnly Property IsValidWarehouse() As Boolean
            Get
                Dim wh As WAREHOUSE = Me.Value
                Dim x As String = Trim(wh.Name)
                Dim ret As Boolean = True
                If String.IsNullOrEmpty(x) Then ret = False Else If Asc(x.Substring(0, 1)) = 0 Then ret = False
                Return ret
            End Get
        End Property
    End Class
#End Region

#Region "SITE"
    ''' <summary>
    ''' Typed read-only view of a STRSYS SITE record. DisplayDesc, No, DiNo, Name and NameAbbr each
    ''' convert Value inside a Try and return Nothing if that fails.
    ''' </summary>
    Public Class SITERecord
        Inherits MasterfileRecordBase

        Public Sub New()
            MyBase.New(New TELTANORSystem.Databases.STRSYS.SITE(Nothing))
        End Sub
        Public Sub New(ByVal val As TELTANORSystem.Databases.STRSYS.SITE)
            MyBase.New(val)
        End Sub
        Public Sub New(ByVal imfr As IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub
        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "SITE"
        Public Overrides ReadOnly Property DatabaseName() As String
            Get
                Return DBNAME
            End Get
        End Property
        ''' <summary>
        ''' Plain auto-property with no logic; no SITE field feeds it.
        ''' </summary>
        Public Property IsAccessible() As Boolean

        Public Overrides ReadOnly Property RecordName() As String
            Get
                Return RECNAME
            End Get
        End Property

        Public Overrides ReadOnly Property Key() As String
            Get
                Dim siteRec As SITE = Me.Value
                Return siteRec.No
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Dim ret As String = Nothing
                Try
                    Dim siteRec As SITE = Me.Value
                    ' Only the name is trimmed here and No is used as stored. For example, No "10"
                    ' and Name "NORTH  " give "10 - NORTH".
                    ret = siteRec.No & " - " & Trim(siteRec.Name)
                Catch ex As Exception
                End Try
                Return ret
            End Get
        End Property

        Public ReadOnly Property No() As String
            Get
                Dim ret As String = Nothing
                Try
                    Dim siteRec As SITE = Me.Value
                    ret = siteRec.No
                Catch ex As Exception
                End Try
                Return ret
            End Get
        End Property
        Public ReadOnly Property DiNo() As String
            Get
                Dim ret As String = Nothing
                Try
                    Dim siteRec As SITE = Me.Value
                    ret = siteRec.DiNo
                Catch ex As Exception
                End Try
                Return ret
            End Get
        End Property
        ''' <summary>
        ''' Returns the name untrimmed, unlike DisplayDesc, so trailing padding reaches the caller.
        ''' </summary>
        Public ReadOnly Property Name() As String
            Get
                Dim ret As String = Nothing
                Try
                    Dim siteRec As SITE = Me.Value
                    ret = siteRec.Name
                Catch ex As Exception
                End Try
                Return ret
            End Get
        End Property
        Public ReadOnly Property NameAbbr() As String
            Get
                Dim ret As String = Nothing
                Try
                    Dim siteRec As SITE = Me.Value
                    ret = siteRec.NameAbbr
                Catch ex As Exception
                End Try
                Return ret
            End Get
        End Property
    End Class
#End Region

#Region "WHOUSE_LOCATOR"
    Partial Public Class WHOUSE_LOCATORRecord
        Inherits MasterfileRecordBase

        ''' <summary>
        ''' Locator records belong to the same STRSYS database as warehouses and sites.
        ''' </summary>
        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "WHOUSE_LOCATOR"
        Public Sub New()
            MyBase.New(New TELTANORSystem.Databases.STRSYS.WHOUSE_LOCATOR(Nothing))
        End Sub
        Public Sub New(ByVal val As TELTANORSystem.Databases.STRSYS.WHOUSE_LOCATOR)
            MyBase.New(val)
        End Sub
        Public Sub New(ByVal imfr As IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub
        Public Overrides ReadOnly Property DatabaseName() As String
            Get
                Return DBNAME
            End Get
        End Property
        Public Overrides ReadOnly Property RecordName() As String
            Get
                Return RECNAME
            End Get
        End Property
        ''' <summary>
        ''' Concatenates WhNo and No with no separator and no trimming. For example, WhNo "A1" and
        ''' No "0005" give "A10005". Returns Nothing if Value cannot be read as WHOUSE_LOCATOR.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Dim ret As String = Nothing
                Try
                    Dim wl As WHOUSE_LOCATOR = Me.Value
                    ret = wl.WhNo & wl.No
                Catch ex As Exception
                End Try
                Return ret
            End Get
        End Property
    End Class
#End Region

    ''' <summary>
    ''' Sends receipt batch calculation parameters to task FASTRCT of FAS and blocks until a reply
    ''' or a timeout arrives. It sends a header carrying Parms.ToString, one message per item and a
    ''' closing message. A STR_03 reply returns records, any other reply returns the trimmed server
    ''' text, and a timeout returns the empty instance set before the closing send.
    ''' </summary>
    Public Shared Function GetReceiptsBatchCalculationInfo(ByRef SearchSocket As TELTANORSocketProxy, ByVal Parms As ReceiptBatchCalculationsParms) As ReceiptsBatchCalculationsInfo
        ' Waits for a request already in progress to release the shared flag. DoEvents keeps the
        ' UI responding, which is also how another request can start while this one waits.
        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        ' A request started by a UI event while another waited puts that one's result back before it returns.
        Dim waitingResult As ReceiptsBatchCalculationsInfo = _getReceiptsBatchCalculationInfoResult
        ' The header message is Parms.ToString passed through GetFixedLengthString with length 9;
        ' item messages use ReceiptCalculationsParms.SIZE instead.
        Dim strInfo As String = Parms.ToString
        ' Clears records left from earlier requests and switches the callback to record caching,
        ' so that _SCB.Records read in ProcessGetReceiptsBatchCalculationInfo belongs to this
        ' request. Status display is suppressed for the request.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        Dim ST As New ServerTaskInfo
        Dim CMD As New ServerCommandInfo

        ST = New ServerTaskInfo("FAS", "FASTRCT", "GENERAL")
        ' The header goes out with status STR_01. The items below reuse the same command object
        ' with status STR_02, and the closing send uses STR_03.
        CMD = New ServerCommandInfo(ST, STR_03, STR_04, STR_01, "Y")
        CMD.RecordSize = GetFormattedNumericValue(ReceiptCalculationsParms.SIZE.ToString, 0, 4)
        CMD.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4)
        CMD.Message = GetFixedLengthString(strInfo, 9)
        SearchSocket.SendCommand(ST, CMD)

        ' When Items is Nothing, only the header and closing commands are sent.
        If Parms.Items IsNot Nothing Then
            For Each item In Parms.Items
                ' Sending stops at the first Nothing item, so items after a gap are never sent.
                ' For example, items A, Nothing, C send only A.
                If item Is Nothing Then Exit For
                CMD.CMD = STR_03
                CMD.OPT = STR_04
                CMD.Status = STR_02
                CMD.RecordSize = GetFormattedNumericValue(ReceiptCalculationsParms.SIZE, 0, 4)
                CMD.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4)
                CMD.Message = GetFixedLengthString(item.ToString, ReceiptCalculationsParms.SIZE)
                SearchSocket.SendCommand(ST, CMD)
            Next
        End If

        ' A fresh empty result is stored before the handlers are attached. If HandleTimeout ends
        ' the wait, no callback fills it and this empty instance is returned.
        _getReceiptsBatchCalculationInfoResult = New ReceiptsBatchCalculationsInfo

        CMD.CMD = STR_03
        CMD.OPT = STR_04
        CMD.Status = STR_03
        CMD.Message = ""

        ' Handlers are attached before the closing send so that a fast reply is not missed.
        ' Whichever handler runs first detaches both and clears _IsProcessing.
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetReceiptsBatchCalculationInfo
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        SearchSocket.SendCommand(ST, CMD)
        ' This loop alone holds the call. It ends when the callback's Finally block or
        ' HandleTimeout sets _IsProcessing to False.
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Dim result As ReceiptsBatchCalculationsInfo = _getReceiptsBatchCalculationInfoResult
        _getReceiptsBatchCalculationInfoResult = waitingResult
        Return (result)
    End Function

    ''' <summary>
    ''' Runs once when the reply completes. A STR_03 status builds the result from the cached
    ''' records with an empty message; any other status builds it with no records and the trimmed
    ''' reply text. If building throws, the empty instance remains, and Finally clears _IsProcessing
    ''' in every case so the waiting caller is released.
    ''' </summary>
    Private Shared Sub ProcessGetReceiptsBatchCalculationInfo(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Try
            ' Detaching first keeps a later reply meant for another request from reaching this
            ' method.
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetReceiptsBatchCalculationInfo
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Select Case MH.strStatus
                Case STR_03
                    Dim FSHeaders() As String = _SCB.Records
                    _getReceiptsBatchCalculationInfoResult = New ReceiptsBatchCalculationsInfo(FSHeaders, String.Empty)
                Case Else
                    _getReceiptsBatchCalculationInfoResult = New ReceiptsBatchCalculationsInfo(Nothing, Trim(strInfo))
            End Select
        Catch ex As Exception
        Finally
            _IsProcessing = False
        End Try
    End Sub
    ''' <summary>
    ''' Same send-and-wait sequence as GetReceiptsBatchCalculationInfo, with these differences:
    ''' command values STR_02 and STR_05, ReceiptBatchAddParms.SIZE for item messages, and an empty
    ''' header message. The result comes from ProcessAddReceiptsBatch, or stays the empty instance
    ''' on timeout.
    ''' </summary>
    Public Shared Function AddReceiptsBatch(ByRef SearchSocket As TELTANORSocketProxy, ByVal Parms As ReceiptBatchAddParmsInfo) As ReceiptsAddBatchResults
        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True
        ' Kept so that a request nested through DoEvents can hand the outer call's pending result
        ' back before returning.
        Dim waitingResult As ReceiptsAddBatchResults = _addReceiptsBatchResult

        Dim strInfo As String = String.Empty

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        Dim ST As New ServerTaskInfo
        Dim CMD As New ServerCommandInfo

        ST = New ServerTaskInfo("FAS", "FASTRCT", "GENERAL")
        CMD = New ServerCommandInfo(ST, STR_02, STR_05, STR_01, "Y")
        CMD.RecordSize = GetFormattedNumericValue(ReceiptBatchAddParms.SIZE.ToString, 0, 4)
        CMD.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4)
        ' The header carries no parameter text, only an empty string passed through
        ' GetFixedLengthString with length 9.
        CMD.Message = GetFixedLengthString(strInfo, 9)
        SearchSocket.SendCommand(ST, CMD)

        If Parms.Items IsNot Nothing Then
            For Each item In Parms.Items
                ' As in the calculation request, the first Nothing item ends sending.
                If item Is Nothing Then Exit For
                CMD.CMD = STR_02
                CMD.OPT = STR_05
                CMD.Status = STR_02
                CMD.RecordSize = GetFormattedNumericValue(ReceiptBatchAddParms.SIZE, 0, 4)
                CMD.NumberOfRecords = GetFormattedNumericValue(1.ToString, 0, 4)
                CMD.Message = GetFixedLengthString(item.ToString, ReceiptBatchAddParms.SIZE)
                SearchSocket.SendCommand(ST, CMD)
            Next
        End If

        ' Reset before the handlers are attached, so a timeout returns this empty result.
        _addReceiptsBatchResult = New ReceiptsAddBatchResults
        CMD.CMD = STR_02
        CMD.OPT = STR_05
        CMD.Status = STR_03
        CMD.Message = ""

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddReceiptsBatch
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        SearchSocket.SendCommand(ST, CMD)
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        ' Reads the result, then puts back the value held at entry.
        Dim result As ReceiptsAddBatchResults = _addReceiptsBatchResult
        _addReceiptsBatchResult = waitingResult
        Return (result)
    End Function

    ''' <summary>
    ''' Mirrors ProcessGetReceiptsBatchCalculationInfo for AddReceiptsBatch. STR_03 gives records
    ''' with an empty message, other statuses give no records and the trimmed reply text, and
    ''' Finally always clears _IsProcessing.
    ''' </summary>
    Private Shared Sub ProcessAddReceiptsBatch(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddReceiptsBatch
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Select Case MH.strStatus
                Case STR_03
                    Dim FSHeaders() As String = _SCB.Records
                    _addReceiptsBatchResult = New ReceiptsAddBatchResults(FSHeaders, String.Empty)
                Case Else
                    _addReceiptsBatchResult = New ReceiptsAddBatchResults(Nothing, Trim(strInfo))
            End Select
        Catch ex As Exception
        Finally
            _IsProcessing = False
        End Try
    End Sub
    ''' <summary>
    ''' Stores a MasterfileAddChangeDeleteResult in _addChangeDeleteMasterfileRecord: True for
    ''' status STR_03, otherwise False with the reply text as received. Each branch and the Catch
    ''' clear _IsProcessing, so the waiting caller is released even if detaching or building throws.
    ''' </summary>
    Private Shared Sub ProcessUpdateIssueApprovals(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateIssueApprovals
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Select Case MH.strStatus
                Case STR_03
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(True)
                    _IsProcessing = False
                Case Else
                    _addChangeDeleteMasterfileRecord = New MasterfileAddChangeDeleteResult(False, strInfo)
                    _IsProcessing = False
            End Select

        Catch ex As Exception
            _IsProcessing = False
        End Try
    End Sub


    ''' <summary>
    ''' HandleTimeout clears _IsProcessing, so a request waiting on the flag is released.
    ''' </summary>
    Private Shared Sub HandleTimeout(ByVal sender As Object)
        ' Detaches each listed receive handler whether or not it is attached, since removing a
        ' handler that was never added does nothing in Visual Basic. A timeout therefore ends
        ' whichever of these three requests is waiting.
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSearchMasterfileRecord
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetReceiptsBatchCalculationInfo
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddReceiptsBatch
        Catch ex As Exception
        End Try
        Try
            ' This removal sits in its own Try, so an exception above still lets it and the flag
            ' reset run.
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        ' Clearing the flag ends the wait loop of the request in progress. For the two receipt
        ' requests, the result then stays the empty instance set before the closing send.
        _IsProcessing = False
    End Sub

End Class

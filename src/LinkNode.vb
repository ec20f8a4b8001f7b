' Turns fixed-width 160-character server records into TreeNode items that describe menu entries,
' and fetches the whole set from the server in one blocking call. RetrieveAll sends a request and
' pumps the UI loop while it waits. Either ProcessLinkNodeRetrieval or HandleTimeout ends that
' wait by clearing shared flags. The records are cut apart by SplitRecords and parsed by
' FromString. The search flags and the result array are Shared, so every instance and every caller
' shares one request at a time. The remaining members classify a node as module, task or report,
' or decide whether it should be shown.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem
Imports System.ComponentModel
Imports System.Runtime.Serialization

<Serializable()>
Public Class LinkNode
    Inherits TreeNode

#Region " Data Members "

    ''' <summary>
    ''' True from the moment RetrieveAll claims the socket callback until a reply or timeout
    ''' arrives; a second RetrieveAll spins on it before starting its own request.
    ''' </summary>
    Private Shared _IsSearching As Boolean
    ''' <summary>
    ''' Set by ProcessLinkNodeRetrieval while it fills _SearchResults, so RetrieveAll does not read
    ''' the array half built.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    ''' <summary>
    ''' Holds the parsed reply; it stays Nothing when the reply is empty, has no usable records, or
    ''' times out.
    ''' </summary>
    Private Shared _SearchResults() As LinkNode

#Region " Database-assigned Data Members "

    Private _RecordType As String
    Private _MasterFileID As String
    ''' <summary>
    ''' Its single space matches offset 5 of the record, which FromString skips.
    ''' </summary>
    Private _filler_1 As String = Space(1)
    Private _Description As String
    Private _Version As String
    Private _Category_1 As String
    Private _Category_2 As String
    Private _Category_3 As String
    Private _Category_RFU As String
    Private _ModuleOrTaskFlag As String
    Private _ModuleOrTaskName As String
    ''' <summary>
    ''' Its single space matches offset 89 of the record, which FromString skips.
    ''' </summary>
    Private _filler_2 As String = Space(1)
    Private _TitleBarDescription As String
    ''' <summary>
    ''' Its 20 spaces match offsets 140 to 159 of the record, which FromString does not read.
    ''' </summary>
    Private _AdditionalRFU As String = Space(20)
    Private _SecurityFlag As String

#End Region

    Private _enabled As Boolean = True
    Private _writable As Boolean = True
    Private _HotKey As KeyCombination = Nothing
    Private _ChildQuickPeeks() As QuickPeekManager.QUICK_PEEK = Nothing
    Private _UserAssociatedQuickPeeks() As QuickPeekManager.QUICK_PEEK = Nothing
    Private _RequiresLogging As Boolean
    ''' <summary>
    ''' Used both as the exact length FromString demands and as the slot width SplitRecords cuts
    ''' buffers into.
    ''' </summary>
    Friend Shared ReadOnly BUFFER_LENGTH As Integer = 160

#End Region

#Region " Construction & Finalization "

    ''' <summary>
    ''' Hands info and ctx only to the TreeNode constructor and sets nothing of its own, so
    ''' _RequiresLogging keeps its default of False here, unlike the parameterless constructor.
    ''' </summary>
    Public Sub New(ByVal info As SerializationInfo, ByVal ctx As StreamingContext)
        MyBase.New(info, ctx)
    End Sub

    Public Sub New()
        MyBase.New()
        _RequiresLogging = True
    End Sub

#End Region

#Region " Methods "

    Public Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
        Set(ByVal Value As Boolean)
            _enabled = Value
        End Set
    End Property

    Public Property ModuleOrTaskFlag() As String
        Get
            Return _ModuleOrTaskFlag
        End Get
        Set(ByVal Value As String)
            _ModuleOrTaskFlag = Value
        End Set
    End Property

    Public Property ModuleOrTaskName() As String
        Get
            Return _ModuleOrTaskName
        End Get
        Set(ByVal Value As String)
            _ModuleOrTaskName = Value
        End Set
    End Property

    Public Property TitleBarDescription() As String
        Get
            Return _TitleBarDescription
        End Get
        Set(ByVal Value As String)
            _TitleBarDescription = Value
        End Set

    End Property

    Public Property UserAssociatedQuickPeeks() As QuickPeekManager.QUICK_PEEK()
        Get
            Return _UserAssociatedQuickPeeks
        End Get
        Set(ByVal Value As QuickPeekManager.QUICK_PEEK())
            _UserAssociatedQuickPeeks = Value
        End Set
    End Property

    Public Property ChildQuickPeeks() As QuickPeekManager.QUICK_PEEK()
        Get
            Return _ChildQuickPeeks
        End Get
        Set(ByVal Value As QuickPeekManager.QUICK_PEEK())
            _ChildQuickPeeks = Value
        End Set
    End Property

    Public Property HotKey() As KeyCombination
        Get
            Return _HotKey
        End Get
        Set(ByVal Value As KeyCombination)
            _HotKey = Value
        End Set
    End Property

    Public Property SecurityFlag() As String
        Get
            Return _SecurityFlag
        End Get
        Set(ByVal Value As String)
            ' Like the other record fields below, the value goes through GetFixedLengthString with
            ' a width that matches its slot in the record; here the width is 1 and the pad
            ' character is a space.
            _SecurityFlag = CoreRoutines.GetFixedLengthString(Value, 1, " "c, True)
        End Set
    End Property

    Public Property Category_RFU() As String
        Get
            Return _Category_RFU
        End Get
        Set(ByVal Value As String)
            _Category_RFU = CoreRoutines.GetFixedLengthString(Value, 8, " "c, True)
        End Set
    End Property

    Public Property Category_3() As String
        Get
            Return _Category_3
        End Get
        Set(ByVal Value As String)
            _Category_3 = CoreRoutines.GetFixedLengthString(Value, 4, " "c, True)
        End Set
    End Property


    Public Property Category_2() As String
        Get
            Return _Category_2
        End Get
        Set(ByVal Value As String)
            _Category_2 = CoreRoutines.GetFixedLengthString(Value, 4, " "c, True)
        End Set
    End Property

    Public Property Category_1() As String
        Get
            Return _Category_1
        End Get
        Set(ByVal Value As String)
            _Category_1 = CoreRoutines.GetFixedLengthString(Value, 4, " "c, True)
        End Set
    End Property

    Public Property Version() As String
        Get
            Return _Version
        End Get
        Set(ByVal Value As String)
            _Version = CoreRoutines.GetFixedLengthString(Value, 2, " "c, True)
        End Set
    End Property


    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal Value As String)
            _Description = CoreRoutines.GetFixedLengthString(Value, 50, " "c, True)
            ' Text and Name get the trimmed description, while the field and ToString keep the
            ' 50-character form.
            MyBase.Text = Trim(_Description)
            MyBase.Name = Trim(_Description)
        End Set
    End Property

    Public Property MasterFileID() As String
        Get
            Return _MasterFileID
        End Get
        Set(ByVal Value As String)
            _MasterFileID = CoreRoutines.GetFixedLengthString(Value, 4, " "c, True)
        End Set
    End Property

    Public Property RecordType() As String
        Get
            Return _RecordType
        End Get
        Set(ByVal Value As String)
            _RecordType = CoreRoutines.GetFixedLengthString(Value, 1, " "c, True)
        End Set
    End Property

    Public Shared Function ShouldLinkNodeBeDisplayed(ByVal theLN As LinkNode) As Boolean
        ' A node is hidden when its trimmed security flag is "X" or when its trimmed master file
        ' ID is empty.
        Return Trim(theLN.SecurityFlag) <> "X" AndAlso Trim(theLN.MasterFileID).Length > 0
    End Function

    Public Shared Function FromString(ByVal buffer As String) As LinkNode
        ' Any length other than 160 is refused before slicing, so every Substring below is in
        ' range.
        If buffer.Length <> BUFFER_LENGTH Then Throw New InvalidCastException(String.Format("The buffer length should be exactly {0}", BUFFER_LENGTH))

        Dim theLinkNode As New LinkNode()
        ' The offsets are zero-based. Offset 5 and offset 89 are skipped, and so are 140 to 159.
        ' SecurityFlag is never read from the buffer, so FromString leaves it unset.
        ' ModuleOrTaskFlag, ModuleOrTaskName and TitleBarDescription are stored without width
        ' fitting.
        theLinkNode.RecordType = buffer.Substring(0, 1)
        theLinkNode.MasterFileID = buffer.Substring(1, 4)
        theLinkNode.Description = buffer.Substring(6, 50)
        theLinkNode.Version = buffer.Substring(56, 2)
        theLinkNode.Category_1 = buffer.Substring(58, 4)
        theLinkNode.Category_2 = buffer.Substring(62, 4)
        theLinkNode.Category_3 = buffer.Substring(66, 4)
        theLinkNode.Category_RFU = buffer.Substring(70, 8)
        theLinkNode.ModuleOrTaskFlag = buffer.Substring(78, 1)
        theLinkNode.ModuleOrTaskName = buffer.Substring(79, 10)
        theLinkNode.TitleBarDescription = buffer.Substring(90, 50)
        Return theLinkNode

    End Function

    Protected Friend Shared Function RetrieveAll(ByRef SearchSocket As TELTANORNetBase.TELTANORSocketProxy) As LinkNode()
        Dim tsi As ServerTaskInfo

        ' Waits out any request already in flight, because the flags, _SearchResults and _SCB are
        ' shared by all callers.
        While _IsSearching
            Application.DoEvents()
        End While
        _IsSearching = True
        ' The caller that was waiting may have left its results here, so they are kept and put
        ' back after this request finishes.
        Dim waitingResult As LinkNode() = _SearchResults

        Dim buffer As String = " "
        ' The callback is set to cache records, its old records are cleared, and its status output
        ' is suppressed before the handlers are attached, so the reply handler reads only this
        ' request's data.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLinkNodeRetrieval
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' Cleared before sending, so a timeout or an empty reply makes this call return Nothing.
        _SearchResults = Nothing
        tsi = New ServerTaskInfo("QFAS", "FASTINIT", "GENERAL")
        SearchSocket.SendCommand(tsi, New ServerCommandInfo(tsi, "10", "01", "00", "N", buffer))
        ' wait for asynchronous events to complete
        While _IsSearching
            Application.DoEvents()
        End While
        ' ProcessLinkNodeRetrieval raises _IsProcessing before it clears _IsSearching, so this
        ' second loop holds the caller until parsing is done.
        While _IsProcessing
            Application.DoEvents()
        End While
        ' A request started by a UI event while another waited puts that one's result back before
        ' it returns.
        Dim result As LinkNode() = _SearchResults
        _SearchResults = waitingResult
        Return result

    End Function

    Private Shared Sub HandleTimeout(ByVal sender As Object)
        Try
            ' The handlers may already be gone, so each removal is wrapped on its own and any
            ' failure is ignored.
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLinkNodeRetrieval
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        ' Clearing both flags releases the loops in RetrieveAll; _SearchResults stays Nothing, so
        ' the request returns Nothing.
        _IsSearching = False
        _IsProcessing = False
        _mainForm.DisplayStatus("Server timed out")
    End Sub

    Protected Friend Shared Sub ProcessLinkNodeRetrieval(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
     ByVal strInfo As String, ByVal ServerReqStatus As TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        Dim buffer() As String
        Dim i As Integer

        ' Both handlers come off first, so a later reply or timeout does not run this code again
        ' for the same request.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLinkNodeRetrieval
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True
        _IsSearching = False
        buffer = _SCB.Records

        ' A first slot of Nothing means the server sent no data, so _SearchResults stays Nothing.
        If buffer(LBound(buffer)) Is Nothing Then
            _IsProcessing = False
            Exit Sub
        Else
            Dim rec() As String = SplitRecords(buffer, BUFFER_LENGTH)
            If rec Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If
            ' The array grows one slot per record. For three split records it ends with indexes 0
            ' to 2, each parsed by FromString.
            ReDim _SearchResults(0)
            For i = LBound(rec) To UBound(rec)
                ReDim Preserve _SearchResults(i)
                _SearchResults(i) = FromString(rec(i))
            Next
        End If
        _IsProcessing = False
    End Sub

    Private Shared Function SplitRecords(ByVal RecordBuffers() As String, ByVal RecordLen As Integer) As String()
        Dim EmbeddedRecordArray() As String = Nothing
        Dim InstanceCount As Integer = 0
        Dim StartPos As Integer
        Dim bufferIdx As Integer

        ' Each buffer is cut into slots of RecordLen characters. Mid$ is one-based, so StartPos
        ' begins at 1 and moves by RecordLen. A slot whose first character is a space or "0" is
        ' treated as empty and skipped. For example, a 400-character buffer that starts with "1"
        ' and holds a space at position 161 yields one record. Each kept record is exactly
        ' RecordLen long. When no slot is kept, the function returns Nothing.
        For bufferIdx = LBound(RecordBuffers) To UBound(RecordBuffers)
            StartPos = 1
            ' Integer division drops a partial slot at the end of a buffer. With RecordLen 160,
            ' 400 characters give 2 slots and 560 characters give 3 slots.
            For i As Integer = 0 To RecordBuffers(bufferIdx).Length \ RecordLen - 1
                If Mid$(RecordBuffers(bufferIdx), StartPos, 1) <> " " AndAlso Mid$(RecordBuffers(bufferIdx), StartPos, 1) <> "0" Then
                    InstanceCount += 1
                    ReDim Preserve EmbeddedRecordArray(InstanceCount - 1)
                    EmbeddedRecordArray(InstanceCount - 1) = Mid$(RecordBuffers(bufferIdx), StartPos, RecordLen)
                End If
                StartPos += RecordLen
            Next
        Next
        SplitRecords = EmbeddedRecordArray
    End Function

    ''' <summary>
    ''' Returns False for Nothing, and True only when the flag is exactly "M".
    ''' </summary>
    Public Shared Function IsModule(ByVal LN As LinkNode) As Boolean
        If LN Is Nothing Then
            IsModule = False
        Else
            IsModule = (LN.ModuleOrTaskFlag = "M")
        End If
    End Function

    Public Shared Function IsTask(ByVal LN As LinkNode) As Boolean
        If LN Is Nothing Then
            IsTask = False
        Else
            IsTask = (LN.ModuleOrTaskFlag = "T")
        End If
    End Function

    Public Shared Function IsModuleOrTask(ByVal LN As LinkNode) As Boolean
        ' LN must not be Nothing. With an argument list that is empty, LN.IsModule() and
        ' LN.IsTask() bind to the instance overloads below.
        IsModuleOrTask = LN.IsModule() Or LN.IsTask()
    End Function

    Public Shared Function IsReport(ByVal LN As LinkNode) As Boolean
        ' A node counts as a report only if it is a module or task. Then its ModuleOrTaskName must
        ' contain "STRYRE", or one category code must start with "RP". The categories are examined
        ' in order, and only the first one that is neither Nothing nor empty is checked. For
        ' example, Category_1 "RP12" gives True. If Category_1 is all spaces, the search stops
        ' there and returns False, even when Category_2 holds "RP12".
        If (Not IsModuleOrTask(LN)) Then
            IsReport = False
        Else
            If (LN.ModuleOrTaskName.Contains("STRYRE")) Then
                IsReport = True
            Else
                IsReport = False
                If (Not String.IsNullOrEmpty(LN.Category_1)) Then
                    Dim found As Boolean = False
                    Try
                        found = LN.Category_1.Substring(0, 2) = "RP"
                        found = found And Not String.IsNullOrEmpty(LN.Category_1.Substring(2, 2))
                    Catch ex As Exception

                    End Try
                    IsReport = found
                ElseIf (Not String.IsNullOrEmpty(LN.Category_2)) Then
                    Dim found As Boolean = False
                    Try
                        found = LN.Category_2.Substring(0, 2) = "RP"
                        found = found And Not String.IsNullOrEmpty(LN.Category_2.Substring(2, 2))
                    Catch ex As Exception

                    End Try
                    IsReport = found
                ElseIf (Not String.IsNullOrEmpty(LN.Category_3)) Then
                    Dim found As Boolean = False
                    Try
                        found = LN.Category_3.Substring(0, 2) = "RP"
                        found = found And Not String.IsNullOrEmpty(LN.Category_3.Substring(2, 2))
                    Catch ex As Exception

                    End Try
                    IsReport = found
                End If
            End If
        End If
    End Function

#End Region

#Region " Overrides "

    ''' <summary>
    ''' The LinkNode fields are copied one by one, so the clone and the original refer to the same
    ''' quick-peek arrays.
    ''' </summary>
    Public Overrides Function Clone() As Object
        ' The cast needs MyBase.Clone to return a LinkNode. The fields are copied directly rather
        ' than through the setters, so no width fitting is repeated and Text and Name come from
        ' the base clone.
        Dim theClone As LinkNode = CType(MyBase.Clone(), LinkNode)
        theClone._RecordType = _RecordType
        theClone._MasterFileID = _MasterFileID
        theClone._filler_1 = _filler_1
        theClone._Description = _Description
        theClone._Version = _Version
        theClone._Category_1 = _Category_1
        theClone._Category_2 = _Category_2
        theClone._Category_3 = _Category_3
        theClone._Category_RFU = _Category_RFU
        theClone._ModuleOrTaskFlag = _ModuleOrTaskFlag
        theClone._ModuleOrTaskName = _ModuleOrTaskName
        theClone._filler_2 = _filler_2
        theClone._TitleBarDescription = _TitleBarDescription
        theClone._AdditionalRFU = _AdditionalRFU
        theClone._SecurityFlag = _SecurityFlag
        theClone._enabled = _enabled
        theClone._writable = _writable
        theClone._HotKey = _HotKey
        theClone._ChildQuickPeeks = _ChildQuickPeeks
        theClone._UserAssociatedQuickPeeks = _UserAssociatedQuickPeeks
        theClone._RequiresLogging = _RequiresLogging
        Return theClone
    End Function

    Public Overrides Function ToString() As String
        ' Returns the padded 50-character description, not the trimmed Text.
        Return Description
    End Function

#End Region

#Region " Instance Helpers "

    Public Function IsModule() As Boolean
        ' Unlike the Shared overload, this one compares the flag directly and needs no Nothing
        ' check, because it runs on the instance itself.
        Return ModuleOrTaskFlag = "M"
    End Function

    Public Function IsTask() As Boolean
        Return ModuleOrTaskFlag = "T"
    End Function

    Public Function IsModuleOrTask() As Boolean
        Return Me.IsModule() Or Me.IsTask()
    End Function

    Public Property Writable() As Boolean
        Get
            Return _writable
        End Get
        Set(ByVal Value As Boolean)
            _writable = Value
        End Set
    End Property

#End Region

End Class

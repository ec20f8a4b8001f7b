' Stand-in for the maker's framework: TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, the client socket
' to the stores and finance servers. Here it hands each request to the server stand-in in the same process
' (StandIns.Server.StoresServer) and posts the answer to the registered callback on the UI thread.

Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports StandIns.Server

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>
    ''' A connection to a server task. SendCommand returns at once; the answer arrives later through
    ''' the connection's callback (NotifyProcessCommand for each message, NotifyReceiveComplete for the
    ''' terminal one), one answer per request, in request order.
    ''' </summary>
    Public Class TELTANORSocketProxy

#Region "Nested types"
        ''' <summary>The header of one answer message.</summary>
        Public Class MessageHeaderNET
            Private _strCmd As String = ""
            Private _strOption As String = ""
            Private _strStatus As String = ""
            Private _strNum_Recs As String = "0000"
            Private _strRec_Size As String = "0000"

            Public Sub New()
            End Sub

            Public Sub New(ByVal cmd As String, ByVal opt As String, ByVal status As String, ByVal numRecs As Integer, ByVal recSize As Integer)
                _strCmd = If(cmd, "")
                _strOption = If(opt, "")
                _strStatus = If(status, "")
                _strNum_Recs = numRecs.ToString("0000")
                _strRec_Size = recSize.ToString("0000")
            End Sub

            Public ReadOnly Property strCmd() As String
                Get
                    Return _strCmd
                End Get
            End Property

            Public ReadOnly Property strOption() As String
                Get
                    Return _strOption
                End Get
            End Property

            Public ReadOnly Property strStatus() As String
                Get
                    Return _strStatus
                End Get
            End Property

            Public ReadOnly Property strNum_Recs() As String
                Get
                    Return _strNum_Recs
                End Get
            End Property

            Public ReadOnly Property strRec_Size() As String
                Get
                    Return _strRec_Size
                End Get
            End Property
        End Class

        ''' <summary>Where an answer message stands in its request.</summary>
        Public Enum ServerRequestStatus
            RequestInProgress = 0
            RequestComplete = 1
            RequestFailed = 2
        End Enum
#End Region

#Region "Member variables"
        Private Shared ReadOnly _AdditionalSockets As New Dictionary(Of String, TELTANORSocketProxy)(StringComparer.OrdinalIgnoreCase)

        Private ReadOnly _SocketName As String
        Private ReadOnly _CallBack As TELTANORSocketCallBack
        Private _TaskInfo As ServerTaskInfo
        Private _ServerDataType As String
        Private _Server As String
        Private _Port As String
        Private _ServerResponded As Boolean = True
#End Region

#Region "Construction"
        ''' <summary>
        ''' A connection named socketName ("" for the main socket) whose answers go to callBack;
        ''' Nothing means the callback registered first with TELTANORGlobal.RegisterSocketCallBack.
        ''' </summary>
        Friend Sub New(ByVal socketName As String, ByVal taskInfo As ServerTaskInfo, ByVal server As String, ByVal port As String, ByVal callBack As TELTANORSocketCallBack)
            _SocketName = If(socketName, "")
            _TaskInfo = taskInfo
            _Server = server
            _Port = port
            _CallBack = callBack
            _ServerDataType = TELTANORGlobal.ServerDataTypeSetting()
            TELTANORGlobal.EnsureMessagePoster()
        End Sub

        ''' <summary>
        ''' Opens (or returns the already open) extra connection named socketName to a server task, whose
        ''' answers go to callBack.
        ''' </summary>
        Public Shared Function GetAdditionalSocket(ByVal socketName As String, ByVal taskInfo As ServerTaskInfo, ByVal server As String, ByVal port As String, ByVal callBack As TELTANORSocketCallBack) As TELTANORSocketProxy
            SyncLock _AdditionalSockets
                Dim proxy As TELTANORSocketProxy = Nothing
                If _AdditionalSockets.TryGetValue(socketName, proxy) Then Return proxy
                proxy = New TELTANORSocketProxy(socketName, taskInfo, server, port, callBack)
                _AdditionalSockets.Add(socketName, proxy)
                Return proxy
            End SyncLock
        End Function
#End Region

#Region "Properties"
        ''' <summary>The task the one-argument SendCommand sends to.</summary>
        Public Property TaskInfo() As ServerTaskInfo
            Get
                Return _TaskInfo
            End Get
            Set(ByVal value As ServerTaskInfo)
                _TaskInfo = value
            End Set
        End Property

        ''' <summary>The kind of server data ("QDBI" or another), which decides several record widths.</summary>
        Public ReadOnly Property ServerDataType() As String
            Get
                Return _ServerDataType
            End Get
        End Property

        Public ReadOnly Property IsQDBI() As Boolean
            Get
                Return _ServerDataType = "QDBI"
            End Get
        End Property

        ''' <summary>False from a request's sending until its terminal answer has been delivered.</summary>
        Public ReadOnly Property ServerResponded() As Boolean
            Get
                Return _ServerResponded
            End Get
        End Property

        Private ReadOnly Property CallBack() As TELTANORSocketCallBack
            Get
                If _CallBack IsNot Nothing Then Return _CallBack
                Return TELTANORGlobal.SocketCallBack
            End Get
        End Property
#End Region

#Region "Sending"
        ''' <summary>Sends one request message to the proxy's current task.</summary>
        Public Sub SendCommand(ByVal commandInfo As ServerCommandInfo)
            SendCommand(_TaskInfo, commandInfo)
        End Sub

        ''' <summary>
        ''' Sends one request message to a task. The answer is posted to the message loop, so it is
        ''' delivered only after this returns.
        ''' </summary>
        Public Sub SendCommand(ByVal taskInfo As ServerTaskInfo, ByVal commandInfo As ServerCommandInfo)
            Dim req As New ServerRequest With {
                .SocketName = _SocketName,
                .App = If(taskInfo.Task_App, ""),
                .ModuleName = If(taskInfo.Task_Module, ""),
                .Task = If(taskInfo.Task_Task, ""),
                .Cmd = If(commandInfo.CMD, ""),
                .Opt = If(commandInfo.OPT, ""),
                .Status = If(commandInfo.Status, ""),
                .Message = If(commandInfo.Message, ""),
                .DatabaseName = If(commandInfo.DatabaseName, ""),
                .RecordName = If(commandInfo.RecordName, ""),
                .RecordSize = If(commandInfo.RecordSize, ""),
                .NumberOfRecords = If(commandInfo.NumberOfRecords, ""),
                .MessParm_4_2 = If(commandInfo.MessParm_4_2, ""),
                .DataType = _ServerDataType}

            TELTANORGlobal.AddTraffic("> " & req.App & " " & req.ModuleName & " " & req.Cmd & "/" & req.Opt & " " & req.Status & "  " & req.Message.Length & " chars")
            Dim replies As List(Of ServerReply)
            Try
                replies = StoresServer.Handle(req)
            Catch ex As Exception
                replies = New List(Of ServerReply) From {New ServerReply With {.Cmd = req.Cmd, .Opt = req.Opt, .Status = "04", .Info = ex.Message}}
            End Try
            If replies Is Nothing Then replies = New List(Of ServerReply)

            ' The 01/02 parts of an upload are not answered; anything else without an answer times out.
            Dim expectsAnswer As Boolean = Not (req.Status = "01" OrElse req.Status = "02") OrElse replies.Count > 0
            If Not expectsAnswer Then Exit Sub

            _ServerResponded = False
            Dim cb As TELTANORSocketCallBack = CallBack
            If cb IsNot Nothing AndAlso Not cb.SuppressStatus Then TELTANORGlobal.SetStatusLine("Client server activity")
            ' Each message is posted on its own, so a handler that pumps messages (DoEvents, a message
            ' box) still sees every message of every answer in the order sent.
            If replies.Count = 0 Then
                TELTANORGlobal.PostToUIThread(Sub() DeliverTimeout(cb))
            Else
                For Each reply As ServerReply In replies
                    TELTANORGlobal.PostToUIThread(Sub() Deliver(cb, reply))
                Next
            End If
        End Sub

        ''' <summary>Clears (True) or sets (False) the server-responded flag.</summary>
        Public Sub ResetServerRespondFlag(ByVal responded As Boolean)
            _ServerResponded = responded
        End Sub
#End Region

#Region "Delivering"
        Private Sub DeliverTimeout(ByVal cb As TELTANORSocketCallBack)
            _ServerResponded = True
            If cb IsNot Nothing Then cb.OnServerTimeout()
        End Sub

        ''' <summary>Hands one answer message to the callback: NotifyProcessCommand, and for the terminal
        ''' one (any status but 01/02) NotifyReceiveComplete as well.</summary>
        Private Sub Deliver(ByVal cb As TELTANORSocketCallBack, ByVal reply As ServerReply)
            Dim status As String = If(reply.Status, "")
            TELTANORGlobal.AddTraffic("< " & reply.Cmd & "/" & reply.Opt & " " & status & "  " & If(status = "04", reply.Info, If(reply.Info, "").Length & " chars"))
            Dim isInterim As Boolean = (status = "01" OrElse status = "02")
            If Not isInterim Then _ServerResponded = True
            If cb Is Nothing Then Exit Sub
            Dim info As String = If(reply.Info, "")
            ' Data travels in 02 packets and the terminal 03; 01 (received / progress) and 04 (the
            ' refusal text) are not records.
            If status = "02" OrElse status = "03" Then cb.CacheRecord(info)
            Dim reqStatus As ServerRequestStatus
            If isInterim Then
                reqStatus = ServerRequestStatus.RequestInProgress
            ElseIf status = "03" Then
                reqStatus = ServerRequestStatus.RequestComplete
            Else
                reqStatus = ServerRequestStatus.RequestFailed
            End If
            Dim MH As New MessageHeaderNET(reply.Cmd, reply.Opt, status, reply.NumRecs, reply.RecSize)
            cb.OnProcessCommand(MH, info, reqStatus)
            If Not isInterim Then
                Dim MH2 As New MessageHeaderNET(reply.Cmd, reply.Opt, status, reply.NumRecs, reply.RecSize)
                cb.OnReceiveComplete(MH2, info, reqStatus)
                If Not cb.SuppressStatus Then TELTANORGlobal.SetStatusLine("")
            End If
        End Sub
#End Region

    End Class

End Namespace

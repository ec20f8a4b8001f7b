' Stand-in for the maker's framework: the callback base classes of TELTANORSystem.TELTANORNetBase that the
' program's MySocketCallBack, MyXDSCallBack, MyServerTimerCallBack and MyServerStatusCallBack derive from.
' The socket proxy and the XDS proxy raise their events through the On.../Raise... members.

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>
    ''' Receives the answers of a socket proxy: every message through NotifyProcessCommand, the terminal
    ''' one (03/04) also through NotifyReceiveComplete. With Caching on CACHE_RECORDS the body buffers of
    ''' the answer are kept in Records until ResetRecords.
    ''' </summary>
    Public Class TELTANORSocketCallBack

        Public Enum CACHING_MODE
            NO_CACHING = 0
            CACHE_RECORDS = 1
        End Enum

#Region "Events"
        Public Event NotifyProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Public Event NotifyReceiveComplete(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Public Event NotifyServerTimeout(ByVal sender As Object)
        Public Event NotifyErrorInfo(ByVal sender As Object, ByRef lngErrorNum As Integer, ByVal strErrorInformation As String)
#End Region

#Region "Member variables"
        Private _Caching As CACHING_MODE = CACHING_MODE.NO_CACHING
        Private _SuppressStatus As Boolean = False
        Private ReadOnly _Records As New List(Of String)
#End Region

#Region "Properties"
        ''' <summary>Whether the body buffers of the answers are collected in Records.</summary>
        Public Property Caching() As CACHING_MODE
            Get
                Return _Caching
            End Get
            Set(ByVal value As CACHING_MODE)
                _Caching = value
            End Set
        End Property

        ''' <summary>When True the proxy does not show its activity on the status display.</summary>
        Public Property SuppressStatus() As Boolean
            Get
                Return _SuppressStatus
            End Get
            Set(ByVal value As Boolean)
                _SuppressStatus = value
            End Set
        End Property

        ''' <summary>
        ''' The body buffers collected since the last ResetRecords, in the order received. With none
        ''' collected, a one-element array holding Nothing.
        ''' </summary>
        Public ReadOnly Property Records() As String()
            Get
                If _Records.Count = 0 Then Return New String() {Nothing}
                Return _Records.ToArray()
            End Get
        End Property
#End Region

#Region "Methods"
        ''' <summary>Drops the collected body buffers.</summary>
        Public Sub ResetRecords()
            _Records.Clear()
        End Sub

        ''' <summary>Keeps one body buffer when caching is on.</summary>
        Public Overridable Sub CacheRecord(ByVal strInfo As String)
            If _Caching = CACHING_MODE.CACHE_RECORDS AndAlso Not String.IsNullOrEmpty(strInfo) Then _Records.Add(strInfo)
        End Sub

        Public Overridable Sub OnProcessCommand(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
            RaiseEvent NotifyProcessCommand(Me, MH, strInfo, ServerReqStatus)
        End Sub

        Public Overridable Sub OnReceiveComplete(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
            RaiseEvent NotifyReceiveComplete(Me, MH, strInfo, ServerReqStatus)
        End Sub

        Public Overridable Sub OnServerTimeout()
            RaiseEvent NotifyServerTimeout(Me)
        End Sub

        Public Overridable Sub OnErrorInfo(ByVal lngErrorNum As Integer, ByVal strErrorInformation As String)
            RaiseEvent NotifyErrorInfo(Me, lngErrorNum, strErrorInformation)
        End Sub
#End Region

    End Class

    ''' <summary>
    ''' Receives the answers of the settings/security/masterfile service (QSSXDSProxy).
    ''' </summary>
    Public Class TELTANORXDSCallBack

        Public Event DoneGettingSettings(ByVal sender As Object, ByVal settingsEntry As QSSXDSProxy.SettingsEntryNET())
        Public Event DoneGettingMF(ByVal sender As Object)

        ''' <summary>Tells the program that the settings it asked for are loaded.</summary>
        Public Overridable Sub RaiseDoneGettingSettings(ByVal settingsEntry As QSSXDSProxy.SettingsEntryNET())
            RaiseEvent DoneGettingSettings(Me, settingsEntry)
        End Sub

        ''' <summary>Tells the program that the masterfiles it asked for are loaded.</summary>
        Public Overridable Sub RaiseDoneGettingMF()
            RaiseEvent DoneGettingMF(Me)
        End Sub

    End Class

    ''' <summary>Receives the server timer notices of a connection (none are sent in process).</summary>
    Public Class TELTANORServerTimerCallBack
    End Class

    ''' <summary>Receives the client/server status notices of a connection (none are sent in process).</summary>
    Public Class TELTANORClientServerStatusCallBack
    End Class

End Namespace

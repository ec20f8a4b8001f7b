Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' The program's socket callback. The framework base holds the events, the caching mode, the
''' cached record buffers and SuppressStatus; this class adds the search progress report that
''' a search request hands on while the server is still reading.
''' </summary>
Public Class MySocketCallBack
    Inherits TELTANORSocketCallBack

#Region "Events"
    Public Event NotifyProgress(ByVal sender As Object, ByVal progress As SearchProgressReport)
#End Region

#Region "Progress"
    ''' <summary>
    ''' A status 01 packet whose text is a 24-character search status (records found, read and
    ''' selected, 8 digits each) is a progress report of a running search.
    ''' </summary>
    Public Overrides Sub OnProcessCommand(ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        MyBase.OnProcessCommand(MH, strInfo, ServerReqStatus)
        Try
            If MH IsNot Nothing AndAlso MH.strStatus = "01" AndAlso strInfo IsNot Nothing AndAlso strInfo.Length = SearchProgressReport.SIZE AndAlso IsNumeric(strInfo) Then
                RaiseEvent NotifyProgress(Me, New SearchProgressReport(strInfo))
            End If
        Catch ex As Exception
            ' a malformed progress packet is not an error of the request
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Counts of a running search: records found, read and selected so far.
    ''' </summary>
    Public Class SearchProgressReport

        Public Const SIZE As Integer = 24

        Public Sub New(ByVal infoBuffer As String)
            Dim status As New MasterfileBroker.RecordSearchStatus(infoBuffer)
            RecordsFound = status.RecordsFound
            RecordsRead = status.RecordsRead
            RecordsSelected = status.RecordsSelected
        End Sub

        Public Property RecordsFound As Integer
        Public Property RecordsRead As Integer
        Public Property RecordsSelected As Integer

        Public Overrides Function ToString() As String
            Return "Search in progress... " & RecordsRead.ToString("#,##0") & " records read, " & RecordsSelected.ToString("#,##0") & " selected"
        End Function

    End Class

End Class

''' <summary>
''' The program's XDS callback: settings and masterfile downloads report through the events of
''' the framework base (DoneGettingSettings, DoneGettingMF).
''' </summary>
Public Class MyXDSCallBack
    Inherits TELTANORXDSCallBack
End Class

''' <summary>
''' The program's server timer callback, registered with the framework at startup.
''' </summary>
Public Class MyServerTimerCallBack
    Inherits TELTANORServerTimerCallBack
End Class

''' <summary>
''' The program's client/server status callback, registered with the framework at startup.
''' </summary>
Public Class MyServerStatusCallBack
    Inherits TELTANORClientServerStatusCallBack
End Class

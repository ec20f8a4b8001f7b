' Shared callbacks that show server search progress on the main form's status line and, on a
' server timeout, detach both callbacks from EntryPoint._SCB and clear the processing flag.
Imports TELTANORNetDatabases.QSSNETGLOBAL
Public Class WarehouseManager

#Region "Private Variables"
    Private Shared _IsProcessing As Boolean
#End Region

#Region "Progress and Timeout Handlers for Server Requests"
    Private Shared Sub ProcessSearchProgress(ByVal sender As Object, ByVal progress As MySocketCallBack.SearchProgressReport)
        Try
            ' Display errors are swallowed so the progress callback never throws.
            EntryPoint._mainForm.DisplayStatus(progress.ToString())
        Catch ex As Exception
            'ignore

        End Try
    End Sub

    Private Shared Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler EntryPoint._SCB.NotifyProgress, AddressOf ProcessSearchProgress
        Catch ex As Exception
            'ignore
        End Try
        ' Each removal has its own Try, so one failure still lets the other removal and the flag
        ' reset run.
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
            'swallow error'
        End Try
        _IsProcessing = False
    End Sub

#End Region

End Class

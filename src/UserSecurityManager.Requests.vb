Imports TELTANORSystem.TELTANORNetBase

Partial Public NotInheritable Class UserSecurityManager

#Region "USERSEC requests"

    ''' <summary>
    ''' USERSEC records already read, by record id. A section reads its record once, so each id is
    ''' asked of the security service only once per process.
    ''' </summary>
    Private Shared ReadOnly _usersecRecords As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' Reads the signed-on user's USERSEC record of the given id through the security service
    ''' and returns the part starting at position start (1-based) of the given length, padded
    ''' with blanks to that length. A user without a record of that id gets blanks, which every
    ''' section reads as its defaults.
    ''' </summary>
    Friend Shared Function ProcessRequestForUSERSEC(ByVal recordId As String, ByVal start As Integer, ByVal length As Integer) As String
        Dim record As String = Nothing
        SyncLock _usersecRecords
            If Not _usersecRecords.TryGetValue(recordId, record) Then
                record = QSSXDSProxy.GetUserSecurityRecord(recordId)
                If record Is Nothing Then record = String.Empty
                _usersecRecords.Add(recordId, record)
            End If
        End SyncLock
        If start < 1 Then start = 1
        If length < 0 Then length = 0
        Dim result As String = String.Empty
        If record.Length >= start Then
            result = record.Substring(start - 1, Math.Min(length, record.Length - start + 1))
        End If
        Return result.PadRight(length, " "c)
    End Function

#End Region

End Class

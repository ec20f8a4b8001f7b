Partial Public Class ucBackIssueSearch

#Region " Helper methods "
    ''' <summary>
    ''' A date as the grid shows dates (the QSS name of GetDateInStandardTELTANORFomat).
    ''' </summary>
    Private Shared Function GetDateInStandardQSSFomat(ByVal dateToFormat As Date) As String
        Return GetDateInStandardTELTANORFomat(dateToFormat)
    End Function
#End Region

End Class

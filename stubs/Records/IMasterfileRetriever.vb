' Stand-in for the framework's TELTANORSystem.TELTANORNetBase.IMasterfileRetriever: what every record
' structure offers the program's MasterfileRecordBase. Nothing here is the maker's code.
Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>A record that turns itself into its fixed-width string and back.</summary>
    Public Interface IMasterfileRetriever

        ''' <summary>obj (a record of this kind) as one string of GetSize(serverDataType) characters.</summary>
        Function ObjectToString(ByVal obj As Object, ByVal serverDataType As String) As String

        ''' <summary>A new record of this kind read from str.</summary>
        Function StringToObject(ByVal str As String, ByVal serverDataType As String) As IMasterfileRetriever

    End Interface

End Namespace

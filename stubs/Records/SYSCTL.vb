' Stand-in for the framework's SYSCTL record structures (TELTANORSystem.Databases.SYSCTL): each record's
' fields and its fixed-width string (packed by RecordLayout.vb). Nothing here is the maker's code.

Namespace TELTANORSystem.Databases.SYSCTL

    ''' <summary>The D_SETTINGS record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure D_SETTINGS
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public UserId As String
        Public KeyAppId As String
        Public KeyModId As String
        Public KeyUserId As String
        Public KeySection As String
        Public KeyKey As String
        Public SeAppId As String
        Public SeModId As String
        Public SeUserId As String
        Public SeSection As String
        Public Value As String

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(D_SETTINGS), _
            "UserId:S20 KeyAppId:S8 KeyModId:S8 KeyUserId:S20 KeySection:S40 KeyKey:S40 SeAppId:S8 SeModId:S8 SeUserId:S20 SeSection:S40 Value:S255")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one D_SETTINGS record.</summary>
        Public Shared Function GetSize(ByVal serverDataType As String) As Integer
            Return _layout.Size
        End Function

        ''' <summary>The layout, for a server that keeps these records as text.</summary>
        Public Shared ReadOnly Property Layout() As TELTANORSystem.Databases.RecordLayout
            Get
                Return _layout
            End Get
        End Property

        ''' <summary>obj (this record when Nothing) as one string of GetSize characters.</summary>
        Public Function ObjectToString(ByVal obj As Object, ByVal serverDataType As String) As String Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever.ObjectToString
            Return _layout.Pack(If(obj, CObj(Me)), serverDataType)
        End Function

        ''' <summary>A new record read from str.</summary>
        Public Function StringToObject(ByVal str As String, ByVal serverDataType As String) As TELTANORSystem.TELTANORNetBase.IMasterfileRetriever Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever.StringToObject
            Return CType(_layout.Unpack(str, New D_SETTINGS(serverDataType), serverDataType), D_SETTINGS)
        End Function

        ''' <summary>This settings record as its fixed-width string.</summary>
        Public Function AsString(ByVal serverDataType As String) As String
            Return ObjectToString(Me, serverDataType)
        End Function

    End Structure

End Namespace

' Stand-in for the framework's GLDSYS record structures (TELTANORSystem.Databases.GLDSYS): each record's
' fields and its fixed-width string (packed by RecordLayout.vb). Nothing here is the maker's code.

Namespace TELTANORSystem.Databases.GLDSYS

    ''' <summary>The DISTRICT record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure DISTRICT
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public No As String
        Public Name As String
        Public AcctTitle As String
        Public AcctclassLen As Integer
        Public AcNoFields As Integer
        Public ObjectLoc As Integer
        Public AcFieldId() As String
        Public AcFieldType() As String
        Public AcFieldStart() As Integer
        Public AcFieldLen() As Integer
        Public AcFieldDelim() As String

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(DISTRICT), _
            "No:N3 Name:S30 AcctTitle:S30 AcctclassLen:I2 AcNoFields:I2 ObjectLoc:I2 AcFieldId:S8*16 AcFieldType:S1*16 AcFieldStart:I2*16 AcFieldLen:I2*16 AcFieldDelim:S1*16")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ReDim AcFieldId(15)
            ReDim AcFieldType(15)
            ReDim AcFieldStart(15)
            ReDim AcFieldLen(15)
            ReDim AcFieldDelim(15)
        End Sub

        ''' <summary>Characters in one DISTRICT record.</summary>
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
            Return CType(_layout.Unpack(str, New DISTRICT(serverDataType), serverDataType), DISTRICT)
        End Function

        ''' <summary>A new district record read from str.</summary>
        Public Function FromString(ByVal str As String, ByVal serverDataType As String) As DISTRICT
            Return CType(StringToObject(str, serverDataType), DISTRICT)
        End Function

    End Structure

    ''' <summary>The M_FIELD_MASTER record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure M_FIELD_MASTER
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public FieldId As String
        Public FieldMnemonic As String
        Public FieldName As String

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(M_FIELD_MASTER), _
            "FieldId:S8 FieldMnemonic:S10 FieldName:S30")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one M_FIELD_MASTER record.</summary>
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
            Return CType(_layout.Unpack(str, New M_FIELD_MASTER(serverDataType), serverDataType), M_FIELD_MASTER)
        End Function

    End Structure

    ''' <summary>The VENDOR record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure VENDOR
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public No As String
        Public Name As String
        Public Addr1 As String
        Public Addr2 As String
        Public Addr3 As String
        Public City As String
        Public State As String
        Public Zip As String
        Public Raddr1 As String
        Public Raddr2 As String
        Public Raddr3 As String
        Public Rcity As String
        Public Rstate As String
        Public Rzip As String

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(VENDOR), _
            "No:N6 Name:S30 Addr1:S30 Addr2:S30 Addr3:S30 City:S20 State:S2 Zip:S10 Raddr1:S30 Raddr2:S30 Raddr3:S30 Rcity:S20 Rstate:S2 Rzip:S10")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one VENDOR record.</summary>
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
            Return CType(_layout.Unpack(str, New VENDOR(serverDataType), serverDataType), VENDOR)
        End Function

    End Structure

End Namespace

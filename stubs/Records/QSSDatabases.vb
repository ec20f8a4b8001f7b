' Stand-in for the framework's older QSSSystem.Databases record structures: the same fields and
' layouts as the TELTANORSystem.Databases ones (separate structures, framework.md section 2).
Namespace QSSSystem.Databases.STRSYS

    ''' <summary>The STORES_ORDER record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure STORES_ORDER
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public WhNo As String
        Public YrNo As String
        Public No As String
        Public RefDiNo As String
        Public RefWhNo As String
        Public RefYrNo As String
        Public PoNo As String
        Public VeNo As String
        Public Desc As String
        Public DateStamp As Date
        Public Taxp As Double
        Public HndCharge As Double
        Public OrderAmt As Double
        Public OrderRcv As Double
        Public Cost As Double
        Public OprIdAdd As String
        Public DateAdded As Date
        Public OprIdChg As String
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(STORES_ORDER), _
            "DiNo:N3 WhNo:N2 YrNo:N2 No:N6 RefDiNo:N3 RefWhNo:N2 RefYrNo:N2 PoNo:N6 VeNo:N6 Desc:S30 DateStamp:T8 Taxp:D3.4 HndCharge:D9.2 OrderAmt:D9.2 OrderRcv:D9.2 Cost:D9.2 OprIdAdd:S8 DateAdded:T8 OprIdChg:S8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one STORES_ORDER record.</summary>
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
            Return CType(_layout.Unpack(str, New STORES_ORDER(serverDataType), serverDataType), STORES_ORDER)
        End Function

        ''' <summary>The same record under its newer name (the two share one layout).</summary>
        Public Shared Widening Operator CType(ByVal rec As STORES_ORDER) As TELTANORSystem.Databases.STRSYS.STORES_ORDER
            Return CType(New TELTANORSystem.Databases.STRSYS.STORES_ORDER(Nothing).StringToObject(rec.ObjectToString(rec, Nothing), Nothing), TELTANORSystem.Databases.STRSYS.STORES_ORDER)
        End Operator

    End Structure

    ''' <summary>The STORES_ORDR_ITEM record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure STORES_ORDR_ITEM
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public WhNo As String
        Public YrNo As String
        Public SoNo As String
        Public LineNo As String
        Public SoNo1 As String
        Public SkNo As String
        Public OrderAmt As Double
        Public UnitPrice As Double
        Public OprIdAdd As String
        Public DateAdded As Date
        Public OprIdChg As String
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(STORES_ORDR_ITEM), _
            "DiNo:N3 WhNo:N2 YrNo:N2 SoNo:N6 LineNo:N4 SoNo1:N6 SkNo:N6 OrderAmt:D9.2 UnitPrice:D7.4 OprIdAdd:S8 DateAdded:T8 OprIdChg:S8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one STORES_ORDR_ITEM record.</summary>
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
            Return CType(_layout.Unpack(str, New STORES_ORDR_ITEM(serverDataType), serverDataType), STORES_ORDR_ITEM)
        End Function

        ''' <summary>The same record under its newer name (the two share one layout).</summary>
        Public Shared Widening Operator CType(ByVal rec As STORES_ORDR_ITEM) As TELTANORSystem.Databases.STRSYS.STORES_ORDR_ITEM
            Return CType(New TELTANORSystem.Databases.STRSYS.STORES_ORDR_ITEM(Nothing).StringToObject(rec.ObjectToString(rec, Nothing), Nothing), TELTANORSystem.Databases.STRSYS.STORES_ORDR_ITEM)
        End Operator

    End Structure

    ''' <summary>The STOCK record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure STOCK
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public WhNo As String
        Public YrNo As String
        Public SkNo As String
        Public SkDiNo As String
        Public SkWhNo As String
        Public Dist As String
        Public DistNo As String
        Public Whouse As String
        Public Year As String
        Public No As String
        Public ScNo As String
        Public Desc As String
        Public DescShort As String
        Public Status As String
        Public CatFlag As String
        Public WlNo As String
        Public AddWlNo() As String
        Public UnitIssue As String
        Public RatioUoi As Double
        Public UnitOrder As String
        Public RatioUoo As Double
        Public CalcCup As String
        Public ScAcct As String
        Public AddWhSurcharge As String
        Public AddScSurcharge As String
        Public AddSkSurcharge As String
        Public SurchgPer As Double
        Public RestockFeeInd As String
        Public RestockFee As Double
        Public AvgUnitPrice As Double
        Public ChgUnitPrice As Double
        Public InitAup As Double
        Public InitInventory As Double
        Public InitValue As Double
        Public MaxOnhand As Double
        Public ReOrder As Double
        Public MaxOborder As Double
        Public MaxIssue As Double
        Public MaxIbissue As Double
        Public HighIssue As Double
        Public LowIssue As Double
        Public OnOrder As Double
        Public OnBorder As Double
        Public Orders As Double
        Public ReceiptsUoo As Double
        Public ReceiptsUoi As Double
        Public Issued As Double
        Public IssuedBissue As Double
        Public EncIssues As Double
        Public EncBissues As Double
        Public Credits As Double
        Public Cancelled As Double
        Public Adjustments As Double
        Public PriorFyNetIssues() As Double
        Public LastPoNo As String
        Public LastVendor As String
        Public LastOrderDate As Date
        Public LastOrderPrice As Double
        Public LastRecDate As Date
        Public LastRecPrice As Double
        Public LastTransNo As String
        Public OprIdAdd As String
        Public DateAdded As Date
        Public OprIdChg As String
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(STOCK), _
            "DiNo:N3 WhNo:N2 YrNo:N2 SkNo:N6 SkDiNo:N3 SkWhNo:N2 Dist:N3 DistNo:N3 Whouse:N2 Year:N2 No:N6 ScNo:N2 Desc:S40 DescShort:S20 Status:S1 CatFlag:S1 WlNo:S8 AddWlNo:S8*10 UnitIssue:S4 RatioUoi:D9.2 UnitOrder:S4 RatioUoo:D9.2 CalcCup:S1 ScAcct:S2 AddWhSurcharge:S1 AddScSurcharge:S1 AddSkSurcharge:S1 SurchgPer:D3.4 RestockFeeInd:S1 RestockFee:D9.2 AvgUnitPrice:D7.4 ChgUnitPrice:D7.4 InitAup:D7.4 InitInventory:D9.2 InitValue:D9.2 MaxOnhand:D9.2 ReOrder:D9.2 MaxOborder:D9.2 MaxIssue:D9.2 MaxIbissue:D9.2 HighIssue:D9.2 LowIssue:D9.2 OnOrder:D9.2 OnBorder:D9.2 Orders:D9.2 ReceiptsUoo:D9.2 ReceiptsUoi:D9.2 Issued:D9.2 IssuedBissue:D9.2 EncIssues:D9.2 EncBissues:D9.2 Credits:D9.2 Cancelled:D9.2 Adjustments:D9.2 PriorFyNetIssues:D9.2*5 LastPoNo:N6 LastVendor:N6 LastOrderDate:T8 LastOrderPrice:D7.4 LastRecDate:T8 LastRecPrice:D7.4 LastTransNo:N6 OprIdAdd:S8 DateAdded:T8 OprIdChg:S8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ReDim AddWlNo(9)
            ReDim PriorFyNetIssues(4)
        End Sub

        ''' <summary>Characters in one STOCK record.</summary>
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
            Return CType(_layout.Unpack(str, New STOCK(serverDataType), serverDataType), STOCK)
        End Function

        ''' <summary>The same record under its newer name (the two share one layout).</summary>
        Public Shared Widening Operator CType(ByVal rec As STOCK) As TELTANORSystem.Databases.STRSYS.STOCK
            Return CType(New TELTANORSystem.Databases.STRSYS.STOCK(Nothing).StringToObject(rec.ObjectToString(rec, Nothing), Nothing), TELTANORSystem.Databases.STRSYS.STOCK)
        End Operator

    End Structure

    ''' <summary>The SITE record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure SITE
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public No As String
        Public Dist As String
        Public Name As String
        Public NameAbbr As String
        Public OprIdAdd As String
        Public DateAdded As Date
        Public OprIdChg As String
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(SITE), _
            "DiNo:N3 No:N4 Dist:N3 Name:S30 NameAbbr:S10 OprIdAdd:S8 DateAdded:T8 OprIdChg:S8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one SITE record.</summary>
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
            Return CType(_layout.Unpack(str, New SITE(serverDataType), serverDataType), SITE)
        End Function

        ''' <summary>The same record under its newer name (the two share one layout).</summary>
        Public Shared Widening Operator CType(ByVal rec As SITE) As TELTANORSystem.Databases.STRSYS.SITE
            Return CType(New TELTANORSystem.Databases.STRSYS.SITE(Nothing).StringToObject(rec.ObjectToString(rec, Nothing), Nothing), TELTANORSystem.Databases.STRSYS.SITE)
        End Operator

    End Structure

    ''' <summary>The WAREHOUSE record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure WAREHOUSE
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public No As String
        Public Dist As String
        Public Name As String
        Public NameAbbr As String
        Public OprIdAdd As String
        Public DateAdded As Date
        Public OprIdChg As String
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(WAREHOUSE), _
            "DiNo:N3 No:N2 Dist:N3 Name:S30 NameAbbr:S10 OprIdAdd:S8 DateAdded:T8 OprIdChg:S8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one WAREHOUSE record.</summary>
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
            Return CType(_layout.Unpack(str, New WAREHOUSE(serverDataType), serverDataType), WAREHOUSE)
        End Function

        ''' <summary>The same record under its newer name (the two share one layout).</summary>
        Public Shared Widening Operator CType(ByVal rec As WAREHOUSE) As TELTANORSystem.Databases.STRSYS.WAREHOUSE
            Return CType(New TELTANORSystem.Databases.STRSYS.WAREHOUSE(Nothing).StringToObject(rec.ObjectToString(rec, Nothing), Nothing), TELTANORSystem.Databases.STRSYS.WAREHOUSE)
        End Operator

    End Structure

    ''' <summary>The WHOUSE_SITE record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure WHOUSE_SITE
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public WhNo As String
        Public YrNo As String
        Public SiNo As String
        Public GlMode As String
        Public Level1Flag As String
        Public Level2Flag As String
        Public Level3Flag As String
        Public FrObject() As String
        Public ToObject() As String
        Public OprIdAdd As String
        Public DateAdded As Date
        Public OprIdChg As String
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(WHOUSE_SITE), _
            "DiNo:N3 WhNo:N2 YrNo:N2 SiNo:N4 GlMode:S1 Level1Flag:S1 Level2Flag:S1 Level3Flag:S1 FrObject:S8*3 ToObject:S8*3 OprIdAdd:S8 DateAdded:T8 OprIdChg:S8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ReDim FrObject(2)
            ReDim ToObject(2)
        End Sub

        ''' <summary>Characters in one WHOUSE_SITE record.</summary>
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
            Return CType(_layout.Unpack(str, New WHOUSE_SITE(serverDataType), serverDataType), WHOUSE_SITE)
        End Function

        ''' <summary>The same record under its newer name (the two share one layout).</summary>
        Public Shared Widening Operator CType(ByVal rec As WHOUSE_SITE) As TELTANORSystem.Databases.STRSYS.WHOUSE_SITE
            Return CType(New TELTANORSystem.Databases.STRSYS.WHOUSE_SITE(Nothing).StringToObject(rec.ObjectToString(rec, Nothing), Nothing), TELTANORSystem.Databases.STRSYS.WHOUSE_SITE)
        End Operator

    End Structure

End Namespace

Namespace QSSSystem.Databases.GLDSYS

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

        ''' <summary>The same record under its newer name (the two share one layout).</summary>
        Public Shared Widening Operator CType(ByVal rec As VENDOR) As TELTANORSystem.Databases.GLDSYS.VENDOR
            Return CType(New TELTANORSystem.Databases.GLDSYS.VENDOR(Nothing).StringToObject(rec.ObjectToString(rec, Nothing), Nothing), TELTANORSystem.Databases.GLDSYS.VENDOR)
        End Operator

    End Structure

End Namespace

' Stand-in for the framework's STRSYS record structures (TELTANORSystem.Databases.STRSYS): each record's
' fields and its fixed-width string (packed by RecordLayout.vb). Nothing here is the maker's code.

Namespace TELTANORSystem.Databases.STRSYS

    ''' <summary>The ADJUSTMENT record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure ADJUSTMENT
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public WhNo As String
        Public YrNo As String
        Public SkNo As String
        Public SkDiNo As String
        Public SkWhNo As String
        Public SkYrNo As String
        Public DateStamp As Date
        Public Source As String
        Public OffsetWh As String
        Public TfrToNew As String
        Public AdjQty As Double
        Public AdjValue As Double
        Public AdjDescription() As String
        Public OprIdAdd As String
        Public DateAdded As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(ADJUSTMENT), _
            "DiNo:N3 WhNo:N2 YrNo:N2 SkNo:N6 SkDiNo:N3 SkWhNo:N2 SkYrNo:N2 DateStamp:T8 Source:S2 OffsetWh:N2 TfrToNew:S1 AdjQty:D9.2 AdjValue:D9.2 AdjDescription:S60*3 OprIdAdd:S8 DateAdded:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ReDim AdjDescription(2)
        End Sub

        ''' <summary>Characters in one ADJUSTMENT record.</summary>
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
            Return CType(_layout.Unpack(str, New ADJUSTMENT(serverDataType), serverDataType), ADJUSTMENT)
        End Function

    End Structure

    ''' <summary>The BACK_ISSUE record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure BACK_ISSUE
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public WhNo As String
        Public YrNo As String
        Public IsNo As String
        Public LineNo As String
        Public PlNo As String
        Public Status As String
        Public Desc As String
        Public DateStamp As Date
        Public OrderAmt As Double
        Public OrderRcv As Double
        Public CancelAmt As Double
        Public CreditAmt As Double
        Public UnitPrice As Double
        Public DateAdded As Date
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(BACK_ISSUE), _
            "WhNo:N2 YrNo:N2 IsNo:N6 LineNo:N4 PlNo:N6 Status:S1 Desc:S30 DateStamp:T8 OrderAmt:D9.2 OrderRcv:D9.2 CancelAmt:D9.2 CreditAmt:D9.2 UnitPrice:D7.4 DateAdded:T8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one BACK_ISSUE record.</summary>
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
            Return CType(_layout.Unpack(str, New BACK_ISSUE(serverDataType), serverDataType), BACK_ISSUE)
        End Function

    End Structure

    ''' <summary>The CREDIT record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure CREDIT
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public WhNo As String
        Public YrNo As String
        Public IsNo As String
        Public LineNo As String
        Public DateStamp As Date
        Public OrderAmt As Double

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(CREDIT), _
            "WhNo:N2 YrNo:N2 IsNo:N6 LineNo:N4 DateStamp:T8 OrderAmt:D9.2")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one CREDIT record.</summary>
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
            Return CType(_layout.Unpack(str, New CREDIT(serverDataType), serverDataType), CREDIT)
        End Function

    End Structure

    ''' <summary>The FY_CONTROL record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure FY_CONTROL
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public WhNo As String
        Public YrNo As String
        Public Status As String
        Public TrStartDate() As Date
        Public TrEndDate() As Date
        Public OprIdAdd As String
        Public DateAdded As Date
        Public OprIdChg As String
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(FY_CONTROL), _
            "DiNo:N3 WhNo:N2 YrNo:N2 Status:S1 TrStartDate:T8*9 TrEndDate:T8*9 OprIdAdd:S8 DateAdded:T8 OprIdChg:S8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ReDim TrStartDate(8)
            ReDim TrEndDate(8)
        End Sub

        ''' <summary>Characters in one FY_CONTROL record.</summary>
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
            Return CType(_layout.Unpack(str, New FY_CONTROL(serverDataType), serverDataType), FY_CONTROL)
        End Function

    End Structure

    ''' <summary>The ISSUE record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure ISSUE
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public WhNo As String
        Public YrNo As String
        Public No As String
        Public LineNo As String
        Public RefDiNo As String
        Public RefWhNo As String
        Public RefYrNo As String
        Public SiDist As String
        Public SiteNo As String
        Public Desc As String
        Public DateStamp As Date
        Public GlMode As String
        Public AcctControl As String
        Public ApprFlag() As String
        Public ApprOprId() As String
        Public ApprDate() As Date
        Public ApprTime() As Integer
        Public OprIdAdd As String
        Public DateAdded As Date
        Public OprIdChg As String
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(ISSUE), _
            "DiNo:N3 WhNo:N2 YrNo:N2 No:N6 LineNo:N4 RefDiNo:N3 RefWhNo:N2 RefYrNo:N2 SiDist:N3 SiteNo:N4 Desc:S30 DateStamp:T8 GlMode:S1 AcctControl:S1 ApprFlag:S1*3 ApprOprId:S8*3 ApprDate:T8*3 ApprTime:I8*3 OprIdAdd:S8 DateAdded:T8 OprIdChg:S8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ReDim ApprFlag(2)
            ReDim ApprOprId(2)
            ReDim ApprDate(2)
            ReDim ApprTime(2)
        End Sub

        ''' <summary>Characters in one ISSUE record.</summary>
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
            Return CType(_layout.Unpack(str, New ISSUE(serverDataType), serverDataType), ISSUE)
        End Function

    End Structure

    ''' <summary>The ISSUE_ITEM record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure ISSUE_ITEM
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public WhNo As String
        Public YrNo As String
        Public IsNo As String
        Public LineNo As String
        Public RefDiNo As String
        Public RefWhNo As String
        Public RefYrNo As String
        Public IsNo1 As String
        Public RefDiNo1 As String
        Public RefWhNo1 As String
        Public RefYrNo1 As String
        Public SkDiNo As String
        Public SkWhNo As String
        Public SkYrNo As String
        Public SkNo As String
        Public SiDist As String
        Public SiteNo As String
        Public Acctclass As String
        Public Status As String
        Public PlNo As String
        Public OrderAmt As Double
        Public CancelAmt As Double
        Public CreditAmt As Double
        Public UnitPrice As Double
        Public Surcharge As Double
        Public WhScAcctclass As String
        Public WhScPer As Double
        Public ScScAcctclass As String
        Public ScScPer As Double
        Public SkScAcctclass As String
        Public SkScPer As Double
        Public OprIdAdd As String
        Public DateAdded As Date
        Public OprIdChg As String
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(ISSUE_ITEM), _
            "DiNo:N3 WhNo:N2 YrNo:N2 IsNo:N6 LineNo:N4 RefDiNo:N3 RefWhNo:N2 RefYrNo:N2 IsNo1:N6 RefDiNo1:N3 RefWhNo1:N2 RefYrNo1:N2 SkDiNo:N3 SkWhNo:N2 SkYrNo:N2 SkNo:N6 SiDist:N3 SiteNo:N4 Acctclass:S40 Status:S1 PlNo:N6 OrderAmt:D9.2 CancelAmt:D9.2 CreditAmt:D9.2 UnitPrice:D7.4 Surcharge:D7.4 WhScAcctclass:S40 WhScPer:D3.4 ScScAcctclass:S40 ScScPer:D3.4 SkScAcctclass:S40 SkScPer:D3.4 OprIdAdd:S8 DateAdded:T8 OprIdChg:S8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one ISSUE_ITEM record.</summary>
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
            Return CType(_layout.Unpack(str, New ISSUE_ITEM(serverDataType), serverDataType), ISSUE_ITEM)
        End Function

    End Structure

    ''' <summary>The ODOMETER record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure ODOMETER
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public YrNo As String
        Public Kind As String
        Public NextNo As String

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(ODOMETER), _
            "DiNo:N3 YrNo:N2 Kind:S2 NextNo:N6")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one ODOMETER record.</summary>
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
            Return CType(_layout.Unpack(str, New ODOMETER(serverDataType), serverDataType), ODOMETER)
        End Function

    End Structure

    ''' <summary>The PL_ITEM record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure PL_ITEM
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public WhNo As String
        Public YrNo As String
        Public No As String
        Public IsNo As String
        Public LineNo As String
        Public SkNo As String
        Public SiteNo As String
        Public Acctclass As String
        Public Qty As Double
        Public FillAmt As Double
        Public CancAmt As Double
        Public BissAmt As Double
        Public Cost As Double
        Public DateFilled As Date
        Public TimeFilled As Integer
        Public DatePrnPl As Date
        Public DatePrnDs As Date
        Public DsMsg As String
        Public DateAdded As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(PL_ITEM), _
            "DiNo:N3 WhNo:N2 YrNo:N2 No:N6 IsNo:N6 LineNo:N4 SkNo:N6 SiteNo:N4 Acctclass:S40 Qty:D9.2 FillAmt:D9.2 CancAmt:D9.2 BissAmt:D9.2 Cost:D9.2 DateFilled:T8 TimeFilled:I8 DatePrnPl:T8 DatePrnDs:T8 DsMsg:S60 DateAdded:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one PL_ITEM record.</summary>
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
            Return CType(_layout.Unpack(str, New PL_ITEM(serverDataType), serverDataType), PL_ITEM)
        End Function

    End Structure

    ''' <summary>The PROGRAM_OPTION record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure PROGRAM_OPTION
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public PgName As String
        Public Parms As String

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(PROGRAM_OPTION), _
            "DiNo:N3 PgName:S8 Parms:S50")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one PROGRAM_OPTION record.</summary>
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
            Return CType(_layout.Unpack(str, New PROGRAM_OPTION(serverDataType), serverDataType), PROGRAM_OPTION)
        End Function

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

    End Structure

    ''' <summary>The STOCK_CLASS record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure STOCK_CLASS
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public DistNo As String
        Public WhNo As String
        Public No As String
        Public Name As String
        Public NameAbbr As String
        Public AddSurcharge As String
        Public SurchgPer As Double
        Public ScAcctclass As String
        Public RestockFeeInd As String
        Public RestockFee As Double
        Public RfAcctclass As String
        Public OprIdAdd As String
        Public DateAdded As Date
        Public OprIdChg As String
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(STOCK_CLASS), _
            "DiNo:N3 DistNo:N3 WhNo:N2 No:N2 Name:S30 NameAbbr:S10 AddSurcharge:S1 SurchgPer:D3.4 ScAcctclass:S40 RestockFeeInd:S1 RestockFee:D9.2 RfAcctclass:S40 OprIdAdd:S8 DateAdded:T8 OprIdChg:S8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one STOCK_CLASS record.</summary>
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
            Return CType(_layout.Unpack(str, New STOCK_CLASS(serverDataType), serverDataType), STOCK_CLASS)
        End Function

    End Structure

    ''' <summary>The STOCK_DESC record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure STOCK_DESC
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public WhNo As String
        Public SkNo As String
        Public SeqNo As Integer
        Public Desc As String

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(STOCK_DESC), _
            "DiNo:N3 WhNo:N2 SkNo:N6 SeqNo:I2 Desc:S60")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one STOCK_DESC record.</summary>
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
            Return CType(_layout.Unpack(str, New STOCK_DESC(serverDataType), serverDataType), STOCK_DESC)
        End Function

    End Structure

    ''' <summary>The STOCK_EXT record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure STOCK_EXT
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public WhNo As String
        Public YrNo As String
        Public SkNo As String
        Public AddWlNo() As String

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(STOCK_EXT), _
            "DiNo:N3 WhNo:N2 YrNo:N2 SkNo:N6 AddWlNo:S8*30")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ReDim AddWlNo(29)
        End Sub

        ''' <summary>Characters in one STOCK_EXT record.</summary>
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
            Return CType(_layout.Unpack(str, New STOCK_EXT(serverDataType), serverDataType), STOCK_EXT)
        End Function

    End Structure

    ''' <summary>The STOCK_SITE record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure STOCK_SITE
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public WhNo As String
        Public YrNo As String
        Public SkStock As String
        Public No As String
        Public OprIdAdd As String
        Public DateAdded As Date
        Public OprIdChg As String
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(STOCK_SITE), _
            "DiNo:N3 WhNo:N2 YrNo:N2 SkStock:N6 No:N4 OprIdAdd:S8 DateAdded:T8 OprIdChg:S8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one STOCK_SITE record.</summary>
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
            Return CType(_layout.Unpack(str, New STOCK_SITE(serverDataType), serverDataType), STOCK_SITE)
        End Function

    End Structure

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

    End Structure

    ''' <summary>The STORES_RECEIPT record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure STORES_RECEIPT
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public WhNo As String
        Public YrNo As String
        Public SoNo As String
        Public LineNo As String
        Public SkWhNo As String
        Public SkYrNo As String
        Public DateStamp As Date
        Public ReceiptAmt As Double
        Public DamagedFlag As String
        Public Value As Double
        Public OprIdAdd As String
        Public DateAdded As Date
        Public OprIdChg As String
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(STORES_RECEIPT), _
            "WhNo:N2 YrNo:N2 SoNo:N6 LineNo:N4 SkWhNo:N2 SkYrNo:N2 DateStamp:T8 ReceiptAmt:D9.2 DamagedFlag:S1 Value:D9.2 OprIdAdd:S8 DateAdded:T8 OprIdChg:S8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one STORES_RECEIPT record.</summary>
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
            Return CType(_layout.Unpack(str, New STORES_RECEIPT(serverDataType), serverDataType), STORES_RECEIPT)
        End Function

    End Structure

    ''' <summary>The STORES_SYSTEM record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure STORES_SYSTEM
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public WhNo As String
        Public YrNo As String
        Public UsingFin As String
        Public GlMode As String
        Public OneAcct As String
        Public AssetAcct As String
        Public SkObject As String
        Public RecObject As String
        Public AdjObject As String
        Public DefaultTax As Double
        Public AddSurcharge As String
        Public SurchgPer As Double
        Public WhScAcctclass As String
        Public ScScAcctclass As String
        Public SkScAcctclass As String
        Public RestockFeeInd As String
        Public RestockFee As Double
        Public WhRfAcctclass As String
        Public ScRfAcctclass As String
        Public SkRfAcctclass As String
        Public WhRvAcctclass As String
        Public EditSc As String
        Public EditWl As String
        Public DateFlag As String
        Public DateControl() As Integer
        Public IssExtDays As Integer
        Public LevelRestrict As String
        Public Level1Flag As String
        Public Level2Flag As String
        Public Level3Flag As String
        Public OprIdAdd As String
        Public DateAdded As Date
        Public OprIdChg As String
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(STORES_SYSTEM), _
            "DiNo:N3 WhNo:N2 YrNo:N2 UsingFin:S1 GlMode:S1 OneAcct:S1 AssetAcct:S40 SkObject:S8 RecObject:S8 AdjObject:S8 DefaultTax:D3.4 AddSurcharge:S1 SurchgPer:D3.4 WhScAcctclass:S40 ScScAcctclass:S40 SkScAcctclass:S40 RestockFeeInd:S1 RestockFee:D9.2 WhRfAcctclass:S40 ScRfAcctclass:S40 SkRfAcctclass:S40 WhRvAcctclass:S40 EditSc:S1 EditWl:S1 DateFlag:S1 DateControl:I2*12 IssExtDays:I3 LevelRestrict:S1 Level1Flag:S1 Level2Flag:S1 Level3Flag:S1 OprIdAdd:S8 DateAdded:T8 OprIdChg:S8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ReDim DateControl(11)
        End Sub

        ''' <summary>Characters in one STORES_SYSTEM record.</summary>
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
            Return CType(_layout.Unpack(str, New STORES_SYSTEM(serverDataType), serverDataType), STORES_SYSTEM)
        End Function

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

    End Structure

    ''' <summary>The WHOUSE_LOCATOR record: its fields and its one fixed-width string.</summary>
    <Serializable()> Public Structure WHOUSE_LOCATOR
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public DiNo As String
        Public WhNo As String
        Public No As String
        Public Dist As String
        Public Name As String
        Public NameAbbr As String
        Public OprIdAdd As String
        Public DateAdded As Date
        Public OprIdChg As String
        Public DateChged As Date
        Public TimeStamp As Integer

        Private Shared ReadOnly _layout As New TELTANORSystem.Databases.RecordLayout(GetType(WHOUSE_LOCATOR), _
            "DiNo:N3 WhNo:N2 No:S8 Dist:N3 Name:S30 NameAbbr:S10 OprIdAdd:S8 DateAdded:T8 OprIdChg:S8 DateChged:T8 TimeStamp:I8")

        ''' <summary>An empty record, its array fields at full length.</summary>
        Public Sub New(ByVal serverDataType As String)
            ' No array fields: every field starts at its default.
        End Sub

        ''' <summary>Characters in one WHOUSE_LOCATOR record.</summary>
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
            Return CType(_layout.Unpack(str, New WHOUSE_LOCATOR(serverDataType), serverDataType), WHOUSE_LOCATOR)
        End Function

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

    End Structure

End Namespace

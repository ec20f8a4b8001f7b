Option Strict Off
Option Explicit On

Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.STRSYS

Partial Public Class MasterfileBroker

    ''' <summary>
    ''' Shown in place of a name when the record the name belongs to is not on file.
    ''' </summary>
    Public Const STR_NotOnFile As String = "** NOT ON FILE **"

#Region " Transaction type indexes "
    ''' <summary>
    ''' Index into the transaction date windows of the FY control record (TrStartDate/TrEndDate):
    ''' 0 stock and adjustments, 1 issues and back issues, 2 orders, 3 transfers, 4 credits,
    ''' 5 pick lists, 6 stock classes, 7 receipts, 8 year end.
    ''' </summary>
    Public Enum TransactionTypes As Integer
        STK = 0
        [IS] = 1
        ORD = 2
        TRF = 3
        CR = 4
        PL = 5
        SC = 6
        RCT = 7
        YE = 8
    End Enum
#End Region

#Region "STOCK"
    Partial Public Class STOCKRecord

#Region " Private Constants for Database and Recordnames "
        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "STOCK"
#End Region

        Private _stockQuantityInfo As StockQuantityInfo = Nothing

        Public Sub New()
            MyBase.New(New STOCK(Nothing))
        End Sub

        Public Sub New(ByVal val As STOCK)
            MyBase.New(val)
        End Sub

        Public Sub New(ByVal imfr As IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub

        Public Overrides ReadOnly Property DatabaseName() As String
            Get
                Return DBNAME
            End Get
        End Property

        Public Overrides ReadOnly Property RecordName() As String
            Get
                Return RECNAME
            End Get
        End Property

        ''' <summary>
        ''' Year, warehouse and stock number: one stock item of one warehouse and year.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Dim sk As STOCK = CType(Value, STOCK)
                Return getFullYear(sk.YrNo) & sk.WhNo & sk.SkNo
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Dim result As String = Nothing
                Try
                    Dim sk As STOCK = CType(Value, STOCK)
                    result = Trim(sk.SkNo) & " - " & Trim(sk.Desc)
                Catch ex As Exception
                End Try
                Return result
            End Get
        End Property

        ''' <summary>
        ''' Quantities of the item, asked of the server separately (or carried with a search hit).
        ''' </summary>
        Public Property StockQuantityInfo() As StockQuantityInfo
            Get
                Return _stockQuantityInfo
            End Get
            Set(ByVal value As StockQuantityInfo)
                _stockQuantityInfo = value
            End Set
        End Property

        Public ReadOnly Property SkNo() As String
            Get
                Return CType(Value, STOCK).SkNo
            End Get
        End Property

        Public ReadOnly Property WhNo() As String
            Get
                Return CType(Value, STOCK).WhNo
            End Get
        End Property

        Public ReadOnly Property Description() As String
            Get
                Return CType(Value, STOCK).Desc
            End Get
        End Property

        Public ReadOnly Property ShortDesc() As String
            Get
                Return CType(Value, STOCK).DescShort
            End Get
        End Property

        ''' <summary>
        ''' A deactivated item carries "D" in the first position of its status.
        ''' </summary>
        Public ReadOnly Property Deactivated() As Boolean
            Get
                Dim status As String = CType(Value, STOCK).Status
                Return status IsNot Nothing AndAlso status.StartsWith("D")
            End Get
        End Property

        ''' <summary>
        ''' Current (charge) unit price.
        ''' </summary>
        Public ReadOnly Property CUP() As Double
            Get
                Return CType(Value, STOCK).ChgUnitPrice
            End Get
        End Property

        ''' <summary>
        ''' Average unit price.
        ''' </summary>
        Public ReadOnly Property AUP() As Double
            Get
                Return CType(Value, STOCK).AvgUnitPrice
            End Get
        End Property

        Public ReadOnly Property UnitOfIssue() As String
            Get
                Return CType(Value, STOCK).UnitIssue
            End Get
        End Property

        Public ReadOnly Property UnitOfOrder() As String
            Get
                Return CType(Value, STOCK).UnitOrder
            End Get
        End Property

        ''' <summary>
        ''' The primary warehouse locator of the item.
        ''' </summary>
        Public ReadOnly Property WHLocatorPrimary() As String
            Get
                Return CType(Value, STOCK).WlNo
            End Get
        End Property

        Public ReadOnly Property MaxOnHand() As Double
            Get
                Return CType(Value, STOCK).MaxOnhand
            End Get
        End Property

        Public ReadOnly Property CalcCup() As String
            Get
                Return CType(Value, STOCK).CalcCup
            End Get
        End Property

        Public ReadOnly Property ScAcct() As String
            Get
                Return CType(Value, STOCK).ScAcct
            End Get
        End Property

        ''' <summary>
        ''' The stock class the item belongs to.
        ''' </summary>
        Public ReadOnly Property SkClass() As String
            Get
                Return CType(Value, STOCK).ScNo
            End Get
        End Property

    End Class
#End Region

#Region "STOCK_CLASS"
    Public Class STOCK_CLASSRecord
        Inherits MasterfileRecordBase

        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "STOCK_CLASS"

        Public Sub New()
            MyBase.New(New STOCK_CLASS(Nothing))
        End Sub
        Public Sub New(ByVal val As STOCK_CLASS)
            MyBase.New(val)
        End Sub
        Public Sub New(ByVal imfr As IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub

        Public Overrides ReadOnly Property DatabaseName() As String
            Get
                Return DBNAME
            End Get
        End Property

        Public Overrides ReadOnly Property RecordName() As String
            Get
                Return RECNAME
            End Get
        End Property

        ''' <summary>
        ''' Warehouse then class number.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Dim sc As STOCK_CLASS = CType(Value, STOCK_CLASS)
                Return sc.WhNo & sc.No
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Dim result As String = Nothing
                Try
                    Dim sc As STOCK_CLASS = CType(Value, STOCK_CLASS)
                    Dim scName As String = Trim(sc.Name)
                    If String.IsNullOrEmpty(scName) Then scName = STR_NotOnFile
                    result = Trim(sc.No) & " - " & scName
                Catch ex As Exception
                End Try
                Return result
            End Get
        End Property

    End Class
#End Region

#Region "STOCK_SITE"
    Public Class STOCK_SITERecord
        Inherits MasterfileRecordBase

        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "STOCK_SITE"

        Public Sub New()
            MyBase.New(New STOCK_SITE(Nothing))
        End Sub
        Public Sub New(ByVal val As STOCK_SITE)
            MyBase.New(val)
        End Sub
        Public Sub New(ByVal imfr As IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub

        Public Overrides ReadOnly Property DatabaseName() As String
            Get
                Return DBNAME
            End Get
        End Property

        Public Overrides ReadOnly Property RecordName() As String
            Get
                Return RECNAME
            End Get
        End Property

        ''' <summary>
        ''' Year, warehouse, stock item and site.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Dim ss As STOCK_SITE = CType(Value, STOCK_SITE)
                Return getFullYear(ss.YrNo) & ss.WhNo & ss.SkStock & ss.No
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Dim result As String = Nothing
                Try
                    Dim ss As STOCK_SITE = CType(Value, STOCK_SITE)
                    result = Trim(ss.SkStock) & " - " & Trim(ss.No)
                Catch ex As Exception
                End Try
                Return result
            End Get
        End Property

        ''' <summary>
        ''' The site number.
        ''' </summary>
        Public ReadOnly Property No() As String
            Get
                Return CType(Value, STOCK_SITE).No
            End Get
        End Property

    End Class
#End Region

#Region "WHOUSE_SITE"
    Public Class WHOUSE_SITERecord
        Inherits MasterfileRecordBase

        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "WHOUSE_SITE"

        Public Sub New()
            MyBase.New(New WHOUSE_SITE(Nothing))
        End Sub
        Public Sub New(ByVal val As WHOUSE_SITE)
            MyBase.New(val)
        End Sub
        Public Sub New(ByVal imfr As IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub

        Public Overrides ReadOnly Property DatabaseName() As String
            Get
                Return DBNAME
            End Get
        End Property

        Public Overrides ReadOnly Property RecordName() As String
            Get
                Return RECNAME
            End Get
        End Property

        ''' <summary>
        ''' Year, warehouse and site.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Dim ws As WHOUSE_SITE = CType(Value, WHOUSE_SITE)
                Return getFullYear(ws.YrNo) & ws.WhNo & ws.SiNo
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayDesc() As String
            Get
                Dim result As String = Nothing
                Try
                    Dim ws As WHOUSE_SITE = CType(Value, WHOUSE_SITE)
                    result = Trim(ws.WhNo) & " - " & Trim(ws.SiNo) & " - " & Trim(ws.YrNo)
                Catch ex As Exception
                End Try
                Return result
            End Get
        End Property

        Public ReadOnly Property WHNo() As String
            Get
                Return CType(Value, WHOUSE_SITE).WhNo
            End Get
        End Property

        ''' <summary>
        ''' GL mode of the site (E encumber first / X expend immediately); blank = the warehouse's.
        ''' </summary>
        Public ReadOnly Property GLMode() As String
            Get
                Return CType(Value, WHOUSE_SITE).GlMode
            End Get
        End Property

        Public ReadOnly Property Level1Flag() As String
            Get
                Return CType(Value, WHOUSE_SITE).Level1Flag
            End Get
        End Property

        Public ReadOnly Property Level2Flag() As String
            Get
                Return CType(Value, WHOUSE_SITE).Level2Flag
            End Get
        End Property

        Public ReadOnly Property Level3Flag() As String
            Get
                Return CType(Value, WHOUSE_SITE).Level3Flag
            End Get
        End Property

    End Class
#End Region

#Region "STORES_SYSTEM (warehouse parameters)"
    ''' <summary>
    ''' The warehouse parameters record of one warehouse and year, with the settings the
    ''' transaction screens read off it.
    ''' </summary>
    Public Class STORES_SYSTEMRecord
        Inherits STORES_SYSTEM

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal val As TELTANORSystem.Databases.STRSYS.STORES_SYSTEM)
            MyBase.New(val)
        End Sub
        Public Sub New(ByVal imfr As IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub

        Private ReadOnly Property Rec() As TELTANORSystem.Databases.STRSYS.STORES_SYSTEM
            Get
                Return CType(Value, TELTANORSystem.Databases.STRSYS.STORES_SYSTEM)
            End Get
        End Property

        Public Property WhNo() As String
            Get
                Return Rec.WhNo
            End Get
            Set(ByVal value As String)
                Dim ss As TELTANORSystem.Databases.STRSYS.STORES_SYSTEM = Rec
                ss.WhNo = value
                Me.Value = ss
            End Set
        End Property

        Public Property YrNo() As String
            Get
                Return Rec.YrNo
            End Get
            Set(ByVal value As String)
                Dim ss As TELTANORSystem.Databases.STRSYS.STORES_SYSTEM = Rec
                ss.YrNo = value
                Me.Value = ss
            End Set
        End Property

        ''' <summary>
        ''' Issue approval restriction level: blank (none), 1, 2 or 3.
        ''' </summary>
        Public ReadOnly Property RestrictedLevel() As String
            Get
                Return Trim(Rec.LevelRestrict)
            End Get
        End Property

        Public ReadOnly Property GLMode() As String
            Get
                Return Rec.GlMode
            End Get
        End Property

        Public ReadOnly Property Level1Flag() As String
            Get
                Return Rec.Level1Flag
            End Get
        End Property

        Public ReadOnly Property Level2Flag() As String
            Get
                Return Rec.Level2Flag
            End Get
        End Property

        Public ReadOnly Property Level3Flag() As String
            Get
                Return Rec.Level3Flag
            End Get
        End Property

        ''' <summary>
        ''' Budget account control: 1 collapse by account, 2 one account per issue, 3 one account
        ''' per item.
        ''' </summary>
        Public ReadOnly Property AcctControl() As String
            Get
                Return Rec.OneAcct
            End Get
        End Property

        Public ReadOnly Property OneAccountPerIssue() As Boolean
            Get
                Return Trim(Rec.OneAcct) = "2"
            End Get
        End Property

        ''' <summary>
        ''' Warehouse surcharge: Y yes, N no, F freeze.
        ''' </summary>
        Public ReadOnly Property WHSurchargeFlag() As String
            Get
                Dim flag As String = Rec.AddSurcharge
                If String.IsNullOrEmpty(flag) Then Return " "
                Return flag
            End Get
        End Property

        ''' <summary>
        ''' Days an issue may be extended.
        ''' </summary>
        Public ReadOnly Property IssExtDays() As String
            Get
                Return Rec.IssExtDays
            End Get
        End Property

        ''' <summary>
        ''' Date control of issues: 1 use the current date, 2 use the monthly cutoff dates.
        ''' </summary>
        Public ReadOnly Property UseCurrentDateForIssues() As Boolean
            Get
                Return Trim(Rec.DateFlag) = "1"
            End Get
        End Property

        Public ReadOnly Property UseDateControlForIssues() As Boolean
            Get
                Return Trim(Rec.DateFlag) = "2"
            End Get
        End Property

        ''' <summary>
        ''' The cutoff day set for the month of dt (0 = no cutoff for that month).
        ''' </summary>
        Private Function GetCutoffDay(ByVal dt As Date) As Integer
            Dim day As Integer = 0
            Try
                day = Rec.DateControl(dt.Month - 1)
            Catch ex As Exception
                day = 0
            End Try
            Return day
        End Function

        ''' <summary>
        ''' An issue dated dt may be added only up to the cutoff day of its month; a month without
        ''' a cutoff day takes any date.
        ''' </summary>
        Public Function ValidateDateAgainstMonthlyCutoffDates(ByVal dt As Date) As Boolean
            Dim cutoff As Integer = GetCutoffDay(dt)
            If cutoff < 1 OrElse cutoff > 31 Then Return True
            Dim lastDay As Integer = Date.DaysInMonth(dt.Year, dt.Month)
            Return dt.Day <= Math.Min(cutoff, lastDay)
        End Function

        ''' <summary>
        ''' The cutoff date of the month of dt, as shown to the user.
        ''' </summary>
        Public Function GetCutoffDayDisplayString(ByVal dt As Date) As String
            Dim cutoff As Integer = GetCutoffDay(dt)
            If cutoff < 1 OrElse cutoff > 31 Then Return String.Empty
            Dim lastDay As Integer = Date.DaysInMonth(dt.Year, dt.Month)
            Return GetDateInStandardTELTANORFomat(New Date(dt.Year, dt.Month, Math.Min(cutoff, lastDay)))
        End Function

    End Class
#End Region

#Region " Result classes "
    ''' <summary>
    ''' The reply of a stock quantity request, as the order screen holds it.
    ''' </summary>
    Public Class StockQuantityGetReply

        Private ReadOnly _info As StockQuantityInfo

        Public Sub New(ByVal info As StockQuantityInfo)
            _info = info
        End Sub

        Public ReadOnly Property Info() As StockQuantityInfo
            Get
                Return _info
            End Get
        End Property

        Public Shared Widening Operator CType(ByVal info As StockQuantityInfo) As StockQuantityGetReply
            If info Is Nothing Then Return Nothing
            Return New StockQuantityGetReply(info)
        End Operator

        Public Shared Widening Operator CType(ByVal reply As StockQuantityGetReply) As StockQuantityInfo
            If reply Is Nothing Then Return Nothing
            Return reply.Info
        End Operator

    End Class

    ''' <summary>
    ''' Outcome of posting receipts to purchasing, as the batch receipts screen reads it.
    ''' </summary>
    Public Class AddReceiptRecordForPurchasingResults

        Public Property Succeeded() As Boolean = False
        Public Property ErrorMsg() As String = String.Empty

        Public Shared Widening Operator CType(ByVal result As AddReceiptToPurchasingResult) As AddReceiptRecordForPurchasingResults
            If result Is Nothing Then Return New AddReceiptRecordForPurchasingResults()
            Return New AddReceiptRecordForPurchasingResults() With {.Succeeded = result.Succeeded, .ErrorMsg = result.ErrorMsg}
        End Operator

    End Class
#End Region

#Region " FY control and fiscal year indexes "
    Partial Public Class FY_CONTROLRecord

        ''' <summary>
        ''' Index of a transaction's date window in the FY control record.
        ''' </summary>
        Public Enum TransactionType As Integer
            STORES = MasterfileBroker.TransactionTypes.STK
            ISSUES = MasterfileBroker.TransactionTypes.IS
            ORDERS = MasterfileBroker.TransactionTypes.ORD
            TRANSFERS = MasterfileBroker.TransactionTypes.TRF
            CREDITS = MasterfileBroker.TransactionTypes.CR
            PICK_LISTS = MasterfileBroker.TransactionTypes.PL
            STOCK_CLASSES = MasterfileBroker.TransactionTypes.SC
            RECEIPTS = MasterfileBroker.TransactionTypes.RCT
            YEAR_END = MasterfileBroker.TransactionTypes.YE
        End Enum

        ''' <summary>
        ''' Windows that order item changes are checked against: an order item is changed,
        ''' cancelled or its back order adjusted within the orders window.
        ''' </summary>
        Public Enum DateRangeForTransactionType As Integer
            Order_Item_Change = TransactionType.ORDERS
            Order_Item_Cancel = TransactionType.ORDERS
            Order_Item_BackOrderAdjustment = TransactionType.ORDERS
        End Enum

    End Class

    Partial Public Class FiscalYear

        ''' <summary>
        ''' Which date range a new stock item's fiscal year is checked against.
        ''' </summary>
        Public Enum NewStockFiscalDateRangeType As Integer
            enuStores = FY_CONTROLRecord.TransactionType.STORES
        End Enum

    End Class
#End Region

End Class

' Builds and reads the fixed-width text records that MasterfileBroker exchanges for deleting
' receipts and adjusting stock. Each request class gathers its fields through a constructor and
' properties, and its ToString appends them in a fixed order and width. Keys are zero-padded,
' years are expanded, dates become CCYYMMDD or eight spaces, numbers become signed-number text and
' flags become yes/no characters. Each reply class does the reverse: it slices a returned string
' at fixed offsets and decodes the numeric slices with QDBISignedNumToVar. The order of the Append
' calls and the Substring offsets are the record layout, so changing one field's width or position
' moves every field after it.
Option Strict Off
Option Explicit On
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.QSSHPNET
Imports TELTANORSystem.TELTANORNetDatabases

Partial Public Class MasterfileBroker

#Region " Delete All Receipts "
    Partial Public Class DeleteReceiptsSOHErrorInfo

        ''' <summary>
        ''' Decodes a reply record: a 4-character error flag, then three 12-character signed numbers
        ''' at offsets 4, 16 and 28, each read with 2 decimals. The record ends at character 40.
        ''' </summary>
        Public Sub New(ByVal str As String)
            ' If the flag or any number fails to decode, the exception is swallowed. Fields set
            ' before the failure keep their values, and the rest stay at their defaults. The
            ' constructor never throws to the caller.
            Try
                ' Padding to the class's SIZE with spaces lets a short reply still yield in-range
                ' Substring calls. The missing tail arrives as blanks rather than raising
                ' ArgumentOutOfRangeException.
                str = str.PadRight(SIZE)
                Me.ErrorFlag = str.Substring(0, 4)
                ' The three quantities share the same 2-decimal scale, so AfterSOH can be compared
                ' directly with BeforeSOH minus QtyToBeDeleted.
                Me.BeforeSOH = Convert.ToDouble(QDBISignedNumToVar(str.Substring(4, 12), 2))
                Me.QtyToBeDeleted = Convert.ToDouble(QDBISignedNumToVar(str.Substring(16, 12), 2))
                Me.AfterSOH = Convert.ToDouble(QDBISignedNumToVar(str.Substring(28, 12), 2))
            Catch ex As Exception

            End Try
        End Sub

        Public Property BeforeSOH() As Double
            Get
                Return Me._BeforeSOH
            End Get
            Set(ByVal value As Double)
                Me._BeforeSOH = value
            End Set
        End Property

        Public Property QtyToBeDeleted() As Double
            Get
                Return Me._QtyToBeDeleted
            End Get
            Set(ByVal value As Double)
                Me._QtyToBeDeleted = value
            End Set
        End Property

        Public Property AfterSOH() As Double
            Get
                Return Me._AfterSOH
            End Get
            Set(ByVal value As Double)
                Me._AfterSOH = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Request record for deleting receipts on one order line. Its key is district, warehouse,
    ''' fiscal year, order number, line number and stock number, followed by the delete date, the
    ''' new CUP and three flags.
    ''' </summary>
    Public Class DeleteReceiptsRequestParms
        ''' <summary>
        ''' Assuming signed numbers take 12 characters, as the parsers' slices use, and each yes/no
        ''' flag takes 1, the fields add up to 48. That is 3+2+4+6+4+6 for the key, 8 for the date,
        ''' 12 for NewCUP, 1 for CUPFlag and 1 each for the two flags.
        ''' </summary>
        Public Const SIZE As Integer = 48

        ''' <summary>
        ''' Every constructor argument goes through its property setter. Validation added to a
        ''' setter later would therefore also apply at construction.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal orderNo As String, ByVal lineNo As String, ByVal stockNo As String, ByVal deleteDate As Date, ByVal newCUP As Double, ByVal cupFlag As String, ByVal deleteBO As Boolean, ByVal affectGL As Boolean, ByVal receiptDetails As ReceiptDetailsInfo())
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.OrderNo = orderNo
            Me.LineNo = lineNo
            Me.StockNo = stockNo
            Me.DeleteDate = deleteDate
            Me.NewCUP = newCUP
            Me.CUPFlag = cupFlag
            Me.DeleteBackOrders = deleteBO
            Me.AffectGL = affectGL
            Me.ReceiptDetails = receiptDetails
        End Sub

        ''' <summary>
        ''' The output is meant to be exactly SIZE characters, with fields in the order appended
        ''' here. The StringBuilder capacity is only an allocation hint and does not cut or pad the
        ''' result.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New Text.StringBuilder(SIZE)

            With sb
                .Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
                .Append(GetFixedLengthString(Me.WhNo, 2, "0"c, False))
                ' FY is passed through getFullYear rather than padded, so a short year is expanded
                ' to the full year before it is written.
                .Append(getFullYear(Me.FY))
                .Append(GetFixedLengthString(Me.OrderNo, 6, "0"c, False))
                .Append(GetFixedLengthString(Me.LineNo, 4, "0"c, False))
                .Append(GetFixedLengthString(Me.StockNo, 6, "0"c, False))
                ' A zero date is written as eight spaces, the same width as CCYYMMDD. Either way,
                ' NewCUP starts at the same offset.
                If isZeroDate(Me.DeleteDate) Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(Me.DeleteDate))
                End If
                ' NewCUP is encoded with 7 integer and 4 decimal digits. Unit costs carry four
                ' decimals here, while quantities and values in this file carry two.
                .Append(VarToQDBISignedNum(Me.NewCUP, 7, 4))
                .Append(GetFixedLengthString(Me.CUPFlag, 1, " "c, False))
                ' The two Boolean flags become yes/no characters through BooleanToHPYesNo, with
                ' DeleteBackOrders written before AffectGL. Swapping the two calls would swap
                ' their meaning on the receiving side.
                .Append(BooleanToHPYesNo(Me.DeleteBackOrders, False))
                .Append(BooleanToHPYesNo(Me.AffectGL, False))
            End With

            Return sb.ToString
        End Function

        Private _affectGL As Boolean
        Public Property AffectGL() As Boolean
            Get
                Return Me._affectGL
            End Get
            Set(ByVal value As Boolean)
                Me._affectGL = value
            End Set
        End Property

        Private _CUPFlag As String
        Public Property CUPFlag() As String
            Get
                Return Me._CUPFlag
            End Get
            Set(ByVal value As String)
                Me._CUPFlag = value
            End Set
        End Property

        Private _deleteBackOrders As Boolean
        Public Property DeleteBackOrders() As Boolean
            Get
                Return Me._deleteBackOrders
            End Get
            Set(ByVal value As Boolean)
                Me._deleteBackOrders = value
            End Set
        End Property

        Private _deleteDate As Date
        Public Property DeleteDate() As Date
            Get
                Return Me._deleteDate
            End Get
            Set(ByVal value As Date)
                Me._deleteDate = value
            End Set
        End Property

        Private _dist As String
        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(ByVal value As String)
                Me._dist = value
            End Set
        End Property

        Private _FY As String
        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(ByVal value As String)
                Me._FY = value
            End Set
        End Property

        Private _lineNo As String
        Public Property LineNo() As String
            Get
                Return Me._lineNo
            End Get
            Set(ByVal value As String)
                Me._lineNo = value
            End Set
        End Property

        Private _newCUP As Double
        Public Property NewCUP() As Double
            Get
                Return Me._newCUP
            End Get
            Set(ByVal value As Double)
                Me._newCUP = value
            End Set
        End Property

        Private _orderNo As String
        Public Property OrderNo() As String
            Get
                Return Me._orderNo
            End Get
            Set(ByVal value As String)
                Me._orderNo = value
            End Set
        End Property

        Private _receiptDetails As ReceiptDetailsInfo()
        Public Property ReceiptDetails() As ReceiptDetailsInfo()
            Get
                Return Me._receiptDetails
            End Get
            Set(ByVal value As ReceiptDetailsInfo())
                Me._receiptDetails = value
            End Set
        End Property

        Private _stockNo As String
        Public Property StockNo() As String
            Get
                Return Me._stockNo
            End Get
            Set(ByVal value As String)
                Me._stockNo = value
            End Set
        End Property

        Private _whNo As String
        Public Property WhNo() As String
            Get
                Return Me._whNo
            End Get
            Set(ByVal value As String)
                Me._whNo = value
            End Set
        End Property

        Private _DeleteAll As Boolean
        Public Property DeleteAll() As Boolean
            Get
                Return Me._DeleteAll
            End Get
            Set(ByVal value As Boolean)
                Me._DeleteAll = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request for recomputing AUP and CUP when receipts are deleted. Only the order-line key goes
    ''' into ToString, while ReceiptQtyInfo entries format their own records.
    ''' </summary>
    Public Class DeleteReceiptsComputeAUPCUPParms
        ''' <summary>
        ''' 3+2+4+6+4+6 = 25, the widths listed in the ToString comment, with the year taking 4
        ''' characters.
        ''' </summary>
        Public Const SIZE As Integer = 25

        ''' <summary>
        ''' The parameterless constructor lets callers fill the properties one by one before calling
        ''' ToString.
        ''' </summary>
        Public Sub New()

        End Sub

        Public Sub New(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal orderNo As String, ByVal lineNo As String, ByVal skNo As String, ByVal qtyInfo As ReceiptQtyInfo())
            Me.Dist = dist
            Me.WhNo = wh
            Me.FY = fy
            Me.OrderNo = orderNo
            Me.LineNo = lineNo
            Me.StockNo = skNo
            Me.ReceiptsQtyInfo = qtyInfo
        End Sub

        Private _dist As String
        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(ByVal value As String)
                Me._dist = value
            End Set
        End Property

        Private _FY As String
        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(ByVal value As String)
                Me._FY = value
            End Set
        End Property

        Private _lineNo As String
        Public Property LineNo() As String
            Get
                Return Me._lineNo
            End Get
            Set(ByVal value As String)
                Me._lineNo = value
            End Set
        End Property

        Private _orderNo As String
        Public Property OrderNo() As String
            Get
                Return Me._orderNo
            End Get
            Set(ByVal value As String)
                Me._orderNo = value
            End Set
        End Property

        Private _receiptsQtyInfo As ReceiptQtyInfo()
        Public Property ReceiptsQtyInfo() As ReceiptQtyInfo()
            Get
                Return Me._receiptsQtyInfo
            End Get
            Set(ByVal value As ReceiptQtyInfo())
                Me._receiptsQtyInfo = value
            End Set
        End Property

        Private _stockNo As String
        Public Property StockNo() As String
            Get
                Return Me._stockNo
            End Get
            Set(ByVal value As String)
                Me._stockNo = value
            End Set
        End Property

        Private _whNo As String
        Public Property WhNo() As String
            Get
                Return Me._whNo
            End Get
            Set(ByVal value As String)
                Me._whNo = value
            End Set
        End Property

        ''' <summary>
        ''' This 25-character key uses the same layout as the first 25 characters that
        ''' DeleteReceiptsComputeAUPCUPInfo.Parse reads at offsets 0 to 24. Keeping the two in step
        ''' keeps request and reply keys comparable.
        ''' </summary>
        Public Overrides Function ToString() As String
            'Dist(3)|WH(2)|FY(4)|OrderNo(6)|LineNo(4)|StockNo(6)|
            Dim sb As New Text.StringBuilder(SIZE)

            sb.Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
            sb.Append(GetFixedLengthString(Me.WhNo, 2, "0"c, False))
            sb.Append(getFullYear(Me.FY))
            sb.Append(GetFixedLengthString(Me.OrderNo, 6, "0"c, False))
            sb.Append(GetFixedLengthString(Me.LineNo, 4, "0"c, False))
            sb.Append(GetFixedLengthString(Me.StockNo, 6, "0"c, False))

            Return sb.ToString
        End Function

        ''' <summary>
        ''' Each member's name, not its number, is written into ReceiptQtyInfo.ToString. Renaming a
        ''' member changes the record even though its numeric value stays the same.
        ''' </summary>
        Public Enum ReceiptQuantityType
            R = 0
            D = 1
            B = 2
        End Enum

        ''' <summary>
        ''' One quantity/value pair tagged with a transaction type, formatted as two signed numbers
        ''' followed by the type letter.
        ''' </summary>
        Public Class ReceiptQtyInfo
            Public Sub New()

            End Sub

            Public Sub New(ByVal qty As Double, ByVal value As Double, ByVal transType As ReceiptQuantityType)
                Me.ReceiptQty = qty
                Me.ReceiptValue = value
                Me.TransactionType = transType
            End Sub

            Private _ReceiptQty As Double
            Public Property ReceiptQty() As Double
                Get
                    Return Me._ReceiptQty
                End Get
                Set(ByVal value As Double)
                    Me._ReceiptQty = value
                End Set
            End Property

            Private _ReceiptValue As Double
            Public Property ReceiptValue() As Double
                Get
                    Return Me._ReceiptValue
                End Get
                Set(ByVal value As Double)
                    Me._ReceiptValue = value
                End Set
            End Property

            Private _TransactionType As ReceiptQuantityType
            Public Property TransactionType() As ReceiptQuantityType
                Get
                    Return Me._TransactionType
                End Get
                Set(ByVal value As ReceiptQuantityType)
                    Me._TransactionType = value
                End Set
            End Property

            Public Overrides Function ToString() As String
                ' SIZE here resolves to the enclosing class's constant (25) and serves only as a
                ' capacity hint. The output width comes from the appended fields.
                Dim sb As New Text.StringBuilder(SIZE)

                sb.Append(VarToQDBISignedNum(Me.ReceiptQty, 9, 2))
                sb.Append(VarToQDBISignedNum(Me.ReceiptValue, 9, 2))
                ' Enum.GetName gives the member name, for example "D" for 1. A TransactionType
                ' outside 0 to 2 yields Nothing, and appending Nothing adds no characters, so the
                ' record comes out one character short.
                sb.Append([Enum].GetName(GetType(ReceiptQuantityType), Me.TransactionType))

                Return sb.ToString
            End Function
        End Class
    End Class

    ''' <summary>
    ''' Reply record from the AUP/CUP computation. It holds the echoed order-line key, the stock
    ''' description, and the quantity, value and unit-price figures before and after the deletion.
    ''' </summary>
    Public Class DeleteReceiptsComputeAUPCUPInfo
        ''' <summary>
        ''' 25 key characters, 40 for the description and 13 numeric fields of 12 characters: 25 +
        ''' 40 + 156 = 221. The last field starts at 209 and ends at 221.
        ''' </summary>
        Private Const SIZE As Integer = 221

        Public Sub New()

        End Sub

        Public Sub New(ByVal str As String)
        End Sub

        ''' <summary>
        ''' Null or empty input gives Nothing rather than an empty object, so callers must check the
        ''' result before reading properties.
        ''' </summary>
        Public Shared Function Parse(ByVal str As String) As DeleteReceiptsComputeAUPCUPInfo
            ' Dist(3)|WhNo(2)|FY(4)|PONo(6)|LineNo(4)|StockNo(6)
            ' StockDesc(40)|DeletedQty(12)|DeletedValue(12)
            ' OriginalQty(12)|OriginalTotalValue(12)|OriginalAUP(12)
            ' OriginalCUP(12)|NewQty(12)|NewTotalValue(12)|NewAUP(12)
            ' NewCUP(12)|TotalRcptDeletedQty(12)|TotalDmgDeletedQty(12)
            ' TotalBODeletedQty(12)

            If String.IsNullOrEmpty(str) Then Return Nothing
            Dim info As New DeleteReceiptsComputeAUPCUPInfo
            ' Bringing the reply to exactly SIZE characters, space-padded, keeps the last
            ' Substring(209, 12) in range. Without this, a reply of 220 characters would throw.
            If str.Length <> SIZE Then str = GetFixedLengthString(str, SIZE, " "c, True)
            With info
                .Dist = str.Substring(0, 3)
                .WhNo = str.Substring(3, 2)
                ' FY, like the other key fields, is kept as the raw text slice and not converted
                ' to a number, so leading zeros are preserved.
                .FY = str.Substring(5, 4)
                .OrderNo = str.Substring(9, 6)
                .LineNo = str.Substring(15, 4)
                .StockNo = str.Substring(19, 6)
                ' The 40-character description is stored with any trailing padding intact, and
                ' callers trim it if needed.
                .StockDesc = str.Substring(25, 40)
                ' Quantity and value fields are decoded with 2 decimals.
                .TotalDeletedQty = Convert.ToDouble(QDBISignedNumToVar(str.Substring(65, 12), 2))
                .TotalDeletedValue = Convert.ToDouble(QDBISignedNumToVar(str.Substring(77, 12), 2))
                .OriginalQtyOnHand = Convert.ToDouble(QDBISignedNumToVar(str.Substring(89, 12), 2))
                .OriginalTotalValue = Convert.ToDouble(QDBISignedNumToVar(str.Substring(101, 12), 2))
                ' The four unit-price fields, OriginalAUP, OriginalCUP, NewAUP and NewCUP, are
                ' decoded with 4 decimals. Changing the scale shifts their values by powers of
                ' ten.
                .OriginalAUP = Convert.ToDouble(QDBISignedNumToVar(str.Substring(113, 12), 4))
                .OriginalCUP = Convert.ToDouble(QDBISignedNumToVar(str.Substring(125, 12), 4))
                .NewQtyOnHand = Convert.ToDouble(QDBISignedNumToVar(str.Substring(137, 12), 2))
                .NewTotalValue = Convert.ToDouble(QDBISignedNumToVar(str.Substring(149, 12), 2))
                .NewAUP = Convert.ToDouble(QDBISignedNumToVar(str.Substring(161, 12), 4))
                .NewCUP = Convert.ToDouble(QDBISignedNumToVar(str.Substring(173, 12), 4))
                ' The last three fields break the deleted quantity down by receipt, damage and
                ' back-order totals. They fill offsets 185 to 220.
                .TotalRcptDeletedQty = Convert.ToDouble(QDBISignedNumToVar(str.Substring(185, 12), 2))
                .TotalDmgDeletedQty = Convert.ToDouble(QDBISignedNumToVar(str.Substring(197, 12), 2))
                .TotalBODeletedQty = Convert.ToDouble(QDBISignedNumToVar(str.Substring(209, 12), 2))
            End With

            Return info
        End Function

        Private _dist As String
        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(ByVal value As String)
                Me._dist = value
            End Set
        End Property

        Private _fy As String
        Public Property FY() As String
            Get
                Return Me._fy
            End Get
            Set(ByVal value As String)
                Me._fy = value
            End Set
        End Property

        Private _lineNo As String
        Public Property LineNo() As String
            Get
                Return Me._lineNo
            End Get
            Set(ByVal value As String)
                Me._lineNo = value
            End Set
        End Property

        Private _newAUP As Double
        Public Property NewAUP() As Double
            Get
                Return Me._newAUP
            End Get
            Set(ByVal value As Double)
                Me._newAUP = value
            End Set
        End Property

        Private _newCUP As Double
        Public Property NewCUP() As Double
            Get
                Return Me._newCUP
            End Get
            Set(ByVal value As Double)
                Me._newCUP = value
            End Set
        End Property

        Private _newQtyOnHand As Double
        Public Property NewQtyOnHand() As Double
            Get
                Return Me._newQtyOnHand
            End Get
            Set(ByVal value As Double)
                Me._newQtyOnHand = value
            End Set
        End Property

        Private _newTotalValue As Double
        Public Property NewTotalValue() As Double
            Get
                Return Me._newTotalValue
            End Get
            Set(ByVal value As Double)
                Me._newTotalValue = value
            End Set
        End Property

        Private _orderNo As String
        Public Property OrderNo() As String
            Get
                Return Me._orderNo
            End Get
            Set(ByVal value As String)
                Me._orderNo = value
            End Set
        End Property

        Private _originalAUP As Double
        Public Property OriginalAUP() As Double
            Get
                Return Me._originalAUP
            End Get
            Set(ByVal value As Double)
                Me._originalAUP = value
            End Set
        End Property

        Private _originalCUP As Double
        Public Property OriginalCUP() As Double
            Get
                Return Me._originalCUP
            End Get
            Set(ByVal value As Double)
                Me._originalCUP = value
            End Set
        End Property

        Private _originalQtyOnHand As Double
        Public Property OriginalQtyOnHand() As Double
            Get
                Return Me._originalQtyOnHand
            End Get
            Set(ByVal value As Double)
                Me._originalQtyOnHand = value
            End Set
        End Property

        Private _originalTotalValue As Double
        Public Property OriginalTotalValue() As Double
            Get
                Return Me._originalTotalValue
            End Get
            Set(ByVal value As Double)
                Me._originalTotalValue = value
            End Set
        End Property

        Private _stockDesc As String
        Public Property StockDesc() As String
            Get
                Return Me._stockDesc
            End Get
            Set(ByVal value As String)
                Me._stockDesc = value
            End Set
        End Property

        Private _stockNo As String
        Public Property StockNo() As String
            Get
                Return Me._stockNo
            End Get
            Set(ByVal value As String)
                Me._stockNo = value
            End Set
        End Property

        Private _totalBODeletedQty As Double
        Public Property TotalBODeletedQty() As Double
            Get
                Return Me._totalBODeletedQty
            End Get
            Set(ByVal value As Double)
                Me._totalBODeletedQty = value
            End Set
        End Property

        Private _totalDeletedQty As Double
        Public Property TotalDeletedQty() As Double
            Get
                Return Me._totalDeletedQty
            End Get
            Set(ByVal value As Double)
                Me._totalDeletedQty = value
            End Set
        End Property

        Private _totalDeletedValue As Double
        Public Property TotalDeletedValue() As Double
            Get
                Return Me._totalDeletedValue
            End Get
            Set(ByVal value As Double)
                Me._totalDeletedValue = value
            End Set
        End Property

        Private _totalDmgDeletedQty As Double
        Public Property TotalDmgDeletedQty() As Double
            Get
                Return Me._totalDmgDeletedQty
            End Get
            Set(ByVal value As Double)
                Me._totalDmgDeletedQty = value
            End Set
        End Property

        Private _totalRcptDeletedQty As Double
        Public Property TotalRcptDeletedQty() As Double
            Get
                Return Me._totalRcptDeletedQty
            End Get
            Set(ByVal value As Double)
                Me._totalRcptDeletedQty = value
            End Set
        End Property

        Private _whNo As String
        Public Property WhNo() As String
            Get
                Return Me._whNo
            End Get
            Set(ByVal value As String)
                Me._whNo = value
            End Set
        End Property
    End Class
#End Region

#Region "Adjust Stocks"
    ''' <summary>
    ''' Request for adding a stock adjustment. Its key is district, warehouse, fiscal year and stock
    ''' number, followed by the adjusted quantity and value, the date, three description blocks, the
    ''' transfer warehouse, the adjustment type, the adjusted AUP and CUP, and a GL flag.
    ''' </summary>
    Public Class ADJUSTMENTAddRequestParms
        ''' <summary>
        ''' With 12-character signed numbers and a 1-character flag: 15 for the key, 24 for quantity
        ''' and value, 8 for the date, 180 for the descriptions, 2+2 for warehouse and type, 24 for
        ''' AUP and CUP and 1 for the flag make 256.
        ''' </summary>
        Public Const SIZE As Integer = 256

        ''' <summary>
        ''' Only the key is set here. The amounts default to zero and the date to its default value,
        ''' which isZeroDate presumably reports as zero so that it goes out as blanks. Callers set
        ''' the rest through properties before calling ToString.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal skNo As String)
            Me.Dist = dist
            Me.WhNo = wh
            Me.FY = fy
            Me.StockNo = skNo
        End Sub

        ''' <summary>
        ''' The fields are appended in record order. The three 60-character description blocks sit
        ''' between the date and the transfer warehouse.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New Text.StringBuilder(SIZE)

            With sb
                .Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
                .Append(GetFixedLengthString(Me.WhNo, 2, "0"c, False))
                .Append(getFullYear(Me.FY))
                .Append(GetFixedLengthString(Me.StockNo, 6, "0"c, False))
                ' Quantity and value each use 9 integer and 2 decimal digits.
                .Append(VarToQDBISignedNum(Me.AdjustedQty, 9, 2))
                .Append(VarToQDBISignedNum(Me.AdjustedValue, 9, 2))
                ' A zero date goes out as eight spaces, so the description blocks still start at
                ' the same offset.
                If isZeroDate(Me.AdjustmentDate) Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(Me.AdjustmentDate))
                End If
                ' AdjustmentDescription is always sent as three 60-character blocks. If it is
                ' Nothing or shorter, each missing entry goes out as a blank block, so later
                ' fields keep their positions.
                Try
                    For i As Integer = 0 To 2
                        Dim desc As String = Nothing
                        If Me.AdjustmentDescription IsNot Nothing AndAlso i < Me.AdjustmentDescription.Length Then desc = Me.AdjustmentDescription(i)
                        .Append(GetFixedLengthString(desc, 60, " "c, True))
                    Next
                Catch ex As Exception

                End Try
                ' XferWH and AdjustmentType are padded with spaces, not zeros, unlike the key
                ' fields above, so an empty entry stays blank.
                .Append(GetFixedLengthString(Me.XferWH, 2, " "c, False))
                .Append(GetFixedLengthString(Me.AdjustmentType, 2, " "c, False))
                ' AUP and CUP use 4 decimals, matching the unit-price scale used elsewhere in this
                ' file.
                .Append(VarToQDBISignedNum(Me.AdjustedAUP, 7, 4))
                .Append(VarToQDBISignedNum(Me.AdjustedCUP, 7, 4))
                .Append(BooleanToHPYesNo(Me.GLUpdateFlag, False))
            End With

            Return sb.ToString
        End Function

        Private _dist As String
        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(ByVal value As String)
                Me._dist = value
            End Set
        End Property

        Private _FY As String
        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(ByVal value As String)
                Me._FY = value
            End Set
        End Property

        Private _stockNo As String
        Public Property StockNo() As String
            Get
                Return Me._stockNo
            End Get
            Set(ByVal value As String)
                Me._stockNo = value
            End Set
        End Property

        Private _whNo As String
        Public Property WhNo() As String
            Get
                Return Me._whNo
            End Get
            Set(ByVal value As String)
                Me._whNo = value
            End Set
        End Property

        Private _adjustedQty As Double = 0
        Public Property AdjustedQty() As Double
            Get
                Return Me._adjustedQty
            End Get
            Set(ByVal value As Double)
                Me._adjustedQty = value
            End Set
        End Property

        Private _adjustedValue As Double = 0
        Public Property AdjustedValue() As Double
            Get
                Return Me._adjustedValue
            End Get
            Set(ByVal value As Double)
                Me._adjustedValue = value
            End Set
        End Property

        Private _adjustmentDate As Date
        Public Property AdjustmentDate() As Date
            Get
                Return Me._adjustmentDate
            End Get
            Set(ByVal value As Date)
                Me._adjustmentDate = value
            End Set
        End Property

        ''' <summary>
        ''' The default array has three Nothing entries, one per description block, so an untouched
        ''' object still writes three blank blocks.
        ''' </summary>
        Private _adjustmentDescription() As String = New String(2) {}
        Public Property AdjustmentDescription() As String()
            Get
                Return Me._adjustmentDescription
            End Get
            Set(ByVal value As String())
                Me._adjustmentDescription = value
            End Set
        End Property

        Private _xferWH As String
        Public Property XferWH() As String
            Get
                Return Me._xferWH
            End Get
            Set(ByVal value As String)
                Me._xferWH = value
            End Set
        End Property

        Private _adjustmentType As String
        Public Property AdjustmentType() As String
            Get
                Return Me._adjustmentType
            End Get
            Set(ByVal value As String)
                Me._adjustmentType = value
            End Set
        End Property

        Private _adjustedAUP As Double
        Public Property AdjustedAUP() As Double
            Get
                Return Me._adjustedAUP
            End Get
            Set(ByVal value As Double)
                Me._adjustedAUP = value
            End Set
        End Property

        Private _adjustedCUP As Double
        Public Property AdjustedCUP() As Double
            Get
                Return Me._adjustedCUP
            End Get
            Set(ByVal value As Double)
                Me._adjustedCUP = value
            End Set
        End Property

        Private _GLUpdateFlag As Boolean
        Public Property GLUpdateFlag() As Boolean
            Get
                Return Me._GLUpdateFlag
            End Get
            Set(ByVal value As Boolean)
                Me._GLUpdateFlag = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request for changing an adjustment's description. It carries the key, the amounts, the
    ''' adjustment and audit stamps, the old description, the offset warehouse, the source, a
    ''' transfer flag and the new description.
    ''' </summary>
    Public Class ADJUSTMENTChangeDescriptionRequestParms
        ''' <summary>
        ''' With 12-character signed numbers: 15 for the key, 24 for the amounts, 8+8 for the two
        ''' dates, 4 for AuditID, 8 for AuditTime, 180 for the old description, 2+2+1 for offset
        ''' warehouse, source and flag, and 180 for the new description make 432.
        ''' </summary>
        Public Const SIZE As Integer = 432

        Public Sub New(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal skNo As String)
            Me.Dist = dist
            Me.WhNo = wh
            Me.FY = fy
            Me.StockNo = skNo
        End Sub

        ''' <summary>
        ''' The old description is written before the offset, source and flag fields, and the new
        ''' description comes last in the record. The three blocks of the new description are the
        ''' final 180 characters.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New Text.StringBuilder(SIZE)

            With sb
                .Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
                .Append(GetFixedLengthString(Me.WhNo, 2, "0"c, False))
                .Append(getFullYear(Me.FY))
                .Append(GetFixedLengthString(Me.StockNo, 6, "0"c, False))
                .Append(VarToQDBISignedNum(Me.AdjustedQty, 9, 2))
                .Append(VarToQDBISignedNum(Me.AdjustedValue, 9, 2))
                If isZeroDate(Me.AdjustmentDate) Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(Me.AdjustmentDate))
                End If
                ' AuditDate follows the same zero-date rule as AdjustmentDate: eight spaces or
                ' CCYYMMDD.
                If isZeroDate(Me.AuditDate) Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(Me.AuditDate))
                End If
                ' AuditID is padded with spaces to 4 characters, while AuditTime below is padded
                ' with zeros.
                .Append(GetFixedLengthString(Me.AuditID, 4, " "c, True))
                ' AuditTime is an Integer. With Option Strict Off it is converted to text
                ' implicitly and then zero-padded to 8 digits.
                .Append(GetFixedLengthString(Me.AuditTime, 8, "0"c, False))
                Try
                    ' Each of the three entries in OldDescription becomes one 60-character
                    ' space-padded block.
                    For i As Integer = 0 To 2
                        .Append(GetFixedLengthString(Me.OldDescription(i), 60, " "c, True))
                    Next
                Catch ex As Exception

                End Try
                ' A missing offset warehouse is sent as two spaces. A zero-padded value such as
                ' "00" would read as a real warehouse number.
                If String.IsNullOrEmpty(Me.OffsetWH) Then
                    .Append(Space(2))
                Else
                    .Append(GetFixedLengthString(Me.OffsetWH, 2, "0"c, False))
                End If
                .Append(GetFixedLengthString(Me.Source, 2, " "c, True))
                .Append(GetFixedLengthString(Me.TransferToNewFlag, 1, " "c, True))
                Try
                    ' These three blocks are filled the same way as the old description and close
                    ' the record.
                    For i As Integer = 0 To 2
                        .Append(GetFixedLengthString(Me.NewDescription(i), 60, " "c, True))
                    Next
                Catch ex As Exception

                End Try
            End With

            Return sb.ToString
        End Function

        Private _dist As String
        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(ByVal value As String)
                Me._dist = value
            End Set
        End Property

        Private _FY As String
        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(ByVal value As String)
                Me._FY = value
            End Set
        End Property

        Private _stockNo As String
        Public Property StockNo() As String
            Get
                Return Me._stockNo
            End Get
            Set(ByVal value As String)
                Me._stockNo = value
            End Set
        End Property

        Private _whNo As String
        Public Property WhNo() As String
            Get
                Return Me._whNo
            End Get
            Set(ByVal value As String)
                Me._whNo = value
            End Set
        End Property

        Private _adjustedQty As Double = 0
        Public Property AdjustedQty() As Double
            Get
                Return Me._adjustedQty
            End Get
            Set(ByVal value As Double)
                Me._adjustedQty = value
            End Set
        End Property

        Private _adjustedValue As Double = 0
        Public Property AdjustedValue() As Double
            Get
                Return Me._adjustedValue
            End Get
            Set(ByVal value As Double)
                Me._adjustedValue = value
            End Set
        End Property

        Private _adjustmentDate As Date
        Public Property AdjustmentDate() As Date
            Get
                Return Me._adjustmentDate
            End Get
            Set(ByVal value As Date)
                Me._adjustmentDate = value
            End Set
        End Property

        Private _newDescription() As String = New String(2) {}
        Public Property NewDescription() As String()
            Get
                Return Me._newDescription
            End Get
            Set(ByVal value As String())
                Me._newDescription = value
            End Set
        End Property

        Private _offsetWH As String
        Public Property OffsetWH() As String
            Get
                Return Me._offsetWH
            End Get
            Set(ByVal value As String)
                Me._offsetWH = value
            End Set
        End Property

        ''' <summary>
        ''' OldDescription and NewDescription both start with three Nothing entries, so each of
        ''' their loops has all three indexes available by default.
        ''' </summary>
        Private _oldDescription() As String = New String(2) {}
        Public Property OldDescription() As String()
            Get
                Return Me._oldDescription
            End Get
            Set(ByVal value As String())
                Me._oldDescription = value
            End Set
        End Property

        Private _auditDate As Date
        Public Property AuditDate() As Date
            Get
                Return Me._auditDate
            End Get
            Set(ByVal value As Date)
                Me._auditDate = value
            End Set
        End Property

        Private _auditID As String
        Public Property AuditID() As String
            Get
                Return Me._auditID
            End Get
            Set(ByVal value As String)
                Me._auditID = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a number, not text, so it must hold at most 8 digits to fit its zero-padded
        ''' field.
        ''' </summary>
        Private _auditTime As Integer
        Public Property AuditTime() As Integer
            Get
                Return Me._auditTime
            End Get
            Set(ByVal value As Integer)
                Me._auditTime = value
            End Set
        End Property

        Private _source As String
        Public Property Source() As String
            Get
                Return Me._source
            End Get
            Set(ByVal value As String)
                Me._source = value
            End Set
        End Property

        Private _transferToNewFlag As String
        Public Property TransferToNewFlag() As String
            Get
                Return Me._transferToNewFlag
            End Get
            Set(ByVal value As String)
                Me._transferToNewFlag = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Request for the adjusted quantity: the beginning quantity, the adjustment value and a
    ''' one-character type flag.
    ''' </summary>
    Public Class AdjustedQuantityGetParms
        ''' <summary>
        ''' 12 + 12 + 1 = 25, assuming 12-character signed numbers followed by the single flag
        ''' character.
        ''' </summary>
        Public Const SIZE As Integer = 25

        Public Sub New(ByVal begQty As Double, ByVal adjVal As Double, ByVal adjType As String)
            Me.BeginningQty = begQty
            Me.AdjustmentValue = adjVal
            Me.AdjustmentTypeFlag = adjType
        End Sub

        Private _beginningQty As Double = 0
        Public Property BeginningQty() As Double
            Get
                Return Me._beginningQty
            End Get
            Set(ByVal value As Double)
                Me._beginningQty = value
            End Set
        End Property

        Private _adjustmentValue As Double = 0
        Public Property AdjustmentValue() As Double
            Get
                Return Me._adjustmentValue
            End Get
            Set(ByVal value As Double)
                Me._adjustmentValue = value
            End Set
        End Property

        ''' <summary>
        ''' The type flag defaults to "A" until a caller sets it.
        ''' </summary>
        Private _adjustmentTypeFlag As String = "A"
        Public Property AdjustmentTypeFlag() As String
            Get
                Return Me._adjustmentTypeFlag
            End Get
            Set(ByVal value As String)
                Me._adjustmentTypeFlag = value
            End Set
        End Property

        Public Overrides Function ToString() As String
            Dim sb As New Text.StringBuilder(SIZE)

            sb.Append(VarToQDBISignedNum(Me.BeginningQty, 9, 2))
            sb.Append(VarToQDBISignedNum(Me.AdjustmentValue, 9, 2))
            ' Padding with "A" to length 1 turns an empty flag into "A", the same as the default,
            ' so the record keeps its 25-character width.
            sb.Append(GetFixedLengthString(Me.AdjustmentTypeFlag, 1, "A"c, True))

            Return sb.ToString
        End Function
    End Class

    ''' <summary>
    ''' Reply with the ending quantity and the adjustment quantity, each a 12-character signed
    ''' number with 2 decimals.
    ''' </summary>
    Public Class AdjustedQuantityInfo
        ''' <summary>
        ''' 12 + 12 = 24, the two numeric fields read at offsets 0 and 12.
        ''' </summary>
        Public Const SIZE As Integer = 24

        ''' <summary>
        ''' Null, empty or all-blank input skips parsing, and both quantities stay 0. Visual Basic's
        ''' Trim returns an empty string for Nothing, so the check does not throw.
        ''' </summary>
        Public Sub New(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                ' Extra characters past 24 are cut off, so a longer reply still parses its first
                ' two fields.
                If str.Length > SIZE Then str = str.Substring(0, SIZE)
                ' A reply shorter than 24 characters makes a Substring throw, and the exception is
                ' swallowed. For example, with 20 characters EndingQty is read from 0 to 11, then
                ' Substring(12, 12) fails and AdjustmentQty stays 0.
                Try
                    EndingQty = Convert.ToDouble(QDBISignedNumToVar(str.Substring(0, 12), 2))
                    AdjustmentQty = Convert.ToDouble(QDBISignedNumToVar(str.Substring(12, 12), 2))
                Catch ex As Exception

                End Try
            End If
        End Sub

        ''' <summary>
        ''' Parse always returns an object, unlike DeleteReceiptsComputeAUPCUPInfo.Parse. Empty
        ''' input shows up as zero quantities, not as Nothing.
        ''' </summary>
        Public Shared Function Parse(ByVal str As String) As AdjustedQuantityInfo
            Return New AdjustedQuantityInfo(str)
        End Function

        Private _adjustmentQty As Double = 0
        Public Property AdjustmentQty() As Double
            Get
                Return Me._adjustmentQty
            End Get
            Set(ByVal value As Double)
                Me._adjustmentQty = value
            End Set
        End Property

        Private _endingQty As Double = 0
        Public Property EndingQty() As Double
            Get
                Return Me._endingQty
            End Get
            Set(ByVal value As Double)
                Me._endingQty = value
            End Set
        End Property
    End Class

    Partial Public Class AdjustedAUPorValueGetParms
        ''' <summary>
        ''' 12 + 12 + 12 + 1 = 37, consistent with three signed numbers and the one-character
        ''' computation flag.
        ''' </summary>
        Public Const SIZE As Integer = 37

        Private _adjustedQty As Double = 0
        Private _adjustedValue As Double = 0
        Private _adjustedAUPorValue As Double = 0
        ''' <summary>
        ''' The computation flag defaults to "V" unless the constructor sets another.
        ''' </summary>
        Private _computationFlag As String = "V"

        ''' <summary>
        ''' Values are assigned through the properties, so the backing fields above are set by the
        ''' property setters.
        ''' </summary>
        Public Sub New(ByVal adjQty As Double, ByVal adjVal As Double, ByVal adjAUPorVal As Double, ByVal compFlag As String)
            Me.AdjustedQty = adjQty
            Me.AdjustedValue = adjVal
            Me.AdjustedAUPorValue = adjAUPorVal
            Me.ComputationFlag = compFlag
        End Sub

    End Class

#End Region

End Class

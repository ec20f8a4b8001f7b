' Builds and reads the fixed-width text records used for receipt calculations.
' ReceiptCalculationsParms turns its keys, amounts and flags into one string by appending padded
' fields in a set order. ReceiptsCalculationsInfo cuts a 233-character result record into typed
' fields at fixed offsets. ReceiptsBatchCalculationsInfo splits a string array into such records
' and keeps them with an error description. ReceiptBatchAddParms carries the key and quantity
' values for adding a receipt. Parse errors are caught and ignored, so callers get default or
' partly filled objects instead of exceptions.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports Microsoft.VisualBasic.FileIO
Imports System.IO.IsolatedStorage
Imports TELTANORSystem.TELTANORNetDatabases

Partial Public Class MasterfileBroker

    Partial Public Class ReceiptCalculationsParms

        ''' <summary>
        ''' Set by the caller, not by the constructor; ToString writes it right after
        ''' CurrQtyOnShelf.
        ''' </summary>
        Public Property QtyReceivedToIssue As Double
            Get
                Return _QtyReceivedToIssue
            End Get
            Set(value As Double)
                _QtyReceivedToIssue = value
            End Set
        End Property

        Public Property CurrValue As Double
            Get
                Return _CurrValue
            End Get
            Set(value As Double)
                _CurrValue = value
            End Set
        End Property

        Public Property NetValue As Double
            Get
                Return _NetValue
            End Get
            Set(value As Double)
                _NetValue = value
            End Set
        End Property

        ''' <summary>
        ''' Sets only the keys, quantities, prices and units. The nine Calculate/Use flags and the
        ''' current quantity and value fields keep whatever they held before until the caller sets
        ''' them, and ToString writes them in every case.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal orderNo As String, ByVal lineNo As String, ByVal stockNo As String, ByVal qtyOrdered As Double, ByVal qtyRcvd As Double, ByVal unitPrice As Double,
                       ByVal handling As Double, ByVal tax As Double, ByVal uoo As Double, ByVal uoi As Double)
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.OrderNo = orderNo
            Me.LineNo = lineNo
            Me.StockNo = stockNo
            Me.QtyOrdered = qtyOrdered
            Me.QtyReceived = qtyRcvd
            Me.UnitPrice = unitPrice
            Me.Handling = handling
            Me.Tax = tax
            Me.UnitOfOrder = uoo
            Me.UnitOfIssue = uoi
        End Sub

        ''' <summary>
        ''' Each field's place in the result comes only from the order of the appends, so moving,
        ''' adding or removing one shifts every later field. For example, Dist "7" is written as a
        ''' 3-wide zero-filled key, then WhNo as 2 wide, before the year.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim str As New StringBuilder(SIZE)
            ' Keys are forced to fixed widths with the "0" fill character, so the receiving layout
            ' does not depend on how long the caller's strings are.
            str.Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c))        'Dist
            str.Append(CoreRoutines.GetFixedLengthString(WhNo, 2, "0"c))        'WH
            ' The year is written through getFullYear rather than as FY itself. The result record
            ' reads this slot as 4 characters at offset 5.
            str.Append(getFullYear(FY))
            str.Append(CoreRoutines.GetFixedLengthString(OrderNo, 6, "0"c))     'OrderNo
            str.Append(CoreRoutines.GetFixedLengthString(LineNo, 4, "0"c))      'LineNo
            str.Append(CoreRoutines.GetFixedLengthString(StockNo, 6, "0"c))     'SkNo
            ' Each amount is formatted with a width argument and a decimal-places argument.
            ' UnitPrice alone is passed 7 and 4, while the other amounts are passed 9 and 2.
            str.Append(QSSHPNET.VarToQDBISignedNum(QtyOrdered, 9, 2))
            str.Append(QSSHPNET.VarToQDBISignedNum(QtyReceived, 9, 2))
            str.Append(QSSHPNET.VarToQDBISignedNum(UnitPrice, 7, 4))
            str.Append(QSSHPNET.VarToQDBISignedNum(Handling, 9, 2))
            str.Append(QSSHPNET.VarToQDBISignedNum(Tax, 9, 2))
            str.Append(QSSHPNET.VarToQDBISignedNum(UnitOfOrder, 9, 2))
            str.Append(QSSHPNET.VarToQDBISignedNum(UnitOfIssue, 9, 2))
            ' Nine yes/no flags follow one after another in this fixed order. Each is converted by
            ' BooleanToHPYesNo.
            str.Append(BooleanToHPYesNo(CalculateTax))
            str.Append(BooleanToHPYesNo(CalculateBO))
            str.Append(BooleanToHPYesNo(CalculateSummary))
            str.Append(BooleanToHPYesNo(CalculateHandling))
            str.Append(BooleanToHPYesNo(UseComputedTax))
            str.Append(BooleanToHPYesNo(UseComputedHandling))
            str.Append(BooleanToHPYesNo(CalculateReceiptAmounts))
            str.Append(BooleanToHPYesNo(CalculateOrderReceiptQuantities))
            str.Append(BooleanToHPYesNo(CalculateNewValueAUPCUP))

            str.Append(QSSHPNET.VarToQDBISignedNum(CurrQtyOnShelf, 9, 2))
            str.Append(QSSHPNET.VarToQDBISignedNum(QtyReceivedToIssue, 9, 2))
            str.Append(QSSHPNET.VarToQDBISignedNum(CurrValue, 9, 2))
            str.Append(QSSHPNET.VarToQDBISignedNum(NetValue, 9, 2))

            Return str.ToString()
        End Function
    End Class

    '-----------------------------------------------------------------------
    'BEGIN: class ReceiptsCalculationsInfo---------------------------------
    '-----------------------------------------------------------------------
    Public Class ReceiptsCalculationsInfo
        Implements System.ICloneable
        ''' <summary>
        ''' The key fields are kept as the raw substrings. No trimming or numeric conversion is
        ''' done.
        ''' </summary>
        Public Property Dist As String
        Public Property WH As String
        Public Property FY As String
        Public Property OrderNo As String
        Public Property LineNo As String
        Public Property SkNo As String
        Public Property ExtendedPrice As Double
        Public Property NetValue As Double
        Public Property TaxAmount As Double
        Public Property Handling As Double
        Public Property QtyBackOrdered As Double
        Public Property QtyToIssue As Double
        Public Property CalculateTaxStatus As Boolean
        Public Property CalculateBOStatus As Boolean
        Public Property CalculateSummaryStatus As Boolean
        Public Property CalculateHandlingStatus As Boolean
        Public Property QtyOrdered As Double
        Public Property QtyOnOrder As Double
        Public Property QtyBOOnFile As Double
        Public Property QtyBOReceived As Double
        Public Property QtyReceived As Double
        Public Property QtyDamaged As Double
        Public Property QtyCancelled As Double
        Public Property NewTotalValue As Double
        Public Property NewAUP As Double
        Public Property NewCUP As Double
        Public Property NewQtyOnHand As Double
        ''' <summary>
        ''' Total record length. It matches the last field, NewQtyOnHand, which starts at offset 221
        ''' and is 12 wide: 221 + 12 = 233.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 233

        ''' <summary>
        ''' A null, empty or all-blank string leaves every property at its default: Nothing for
        ''' strings, 0 for numbers, False for flags.
        ''' </summary>
        Public Sub New(ByVal str As String)
            If Not String.IsNullOrEmpty(Trim(str)) Then
                ' Brings the input to exactly SIZE characters with spaces, so the fixed Substring
                ' offsets below stay within the string even when the input is short.
                str = CoreRoutines.GetFixedLengthString(str, SIZE, CChar(" "), True)
                Try
                    ' Offsets run in a chain. The six key fields take 3+2+4+6+4+6 = 25 characters.
                    ' Twelve-character signed numbers then start at 25, 37, 49 and so on.
                    Me.Dist = str.Substring(0, 3)
                    Me.WH = str.Substring(3, 2)
                    Me.FY = str.Substring(5, 4)
                    Me.OrderNo = str.Substring(9, 6)
                    Me.LineNo = str.Substring(15, 4)
                    Me.SkNo = str.Substring(19, 6)
                    Me.ExtendedPrice = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(25, 12), 2))
                    Me.NetValue = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(37, 12), 2))
                    Me.TaxAmount = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(49, 12), 2))
                    Me.Handling = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(61, 12), 2))
                    Me.QtyBackOrdered = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(73, 12), 2))
                    Me.QtyToIssue = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(85, 12), 2))
                    ' The four status flags take one character each, at offsets 97 to 100, between
                    ' the two blocks of numbers.
                    Me.CalculateTaxStatus = HPYesNoToBoolean(str.Substring(97, 1))
                    Me.CalculateBOStatus = HPYesNoToBoolean(str.Substring(98, 1))
                    Me.CalculateSummaryStatus = HPYesNoToBoolean(str.Substring(99, 1))
                    Me.CalculateHandlingStatus = HPYesNoToBoolean(str.Substring(100, 1))
                    Me.QtyOrdered = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(101, 12), 2))
                    Me.QtyOnOrder = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(113, 12), 2))
                    Me.QtyBOOnFile = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(125, 12), 2))
                    Me.QtyBOReceived = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(137, 12), 2))
                    Me.QtyReceived = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(149, 12), 2))
                    Me.QtyDamaged = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(161, 12), 2))
                    Me.QtyCancelled = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(173, 12), 2))
                    Me.NewTotalValue = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(185, 12), 2))
                    ' NewAUP and NewCUP are decoded with 4 decimal places. Every other amount uses
                    ' 2.
                    Me.NewAUP = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(197, 12), 4))
                    Me.NewCUP = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(209, 12), 4))
                    Me.NewQtyOnHand = Convert.ToDouble(QSSHPNET.QDBISignedNumToVar(str.Substring(221, 12), 2))
                Catch ex As Exception
                    'Continue
                End Try
            End If
        End Sub

        Public Shared Function Parse(ByVal str As String) As ReceiptsCalculationsInfo
            Return New ReceiptsCalculationsInfo(str)
        End Function

        ''' <summary>
        ''' A memberwise copy is enough for an independent copy here, because every member is a
        ''' String, Double or Boolean.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Return Me.MemberwiseClone()
        End Function
    End Class

    '-----------------------------------------------------------------------
    'BEGIN: class ReceiptsBatchCalculationsInfo----------------------------
    '-----------------------------------------------------------------------
    Public Class ReceiptsBatchCalculationsInfo
        Implements System.ICloneable
        Public Property Items() As ReceiptsCalculationsInfo()
        Public Property ErrDesc As String

        ''' <summary>
        ''' Leaves Items as Nothing and ErrDesc as an empty string.
        ''' </summary>
        Public Sub New()
            Me.New(Nothing, String.Empty)
        End Sub

        Public Sub New(ByVal str() As String, ByVal errDesc As String)
            Me.ErrDesc = String.Empty
            Me.ErrDesc = errDesc
            ' A null array gives Nothing for Items, so Count treats it as zero.
            Me.Items = ParseMultiple(str)
        End Sub

        ''' <summary>
        ''' Returns 0 when Items is Nothing, so callers need no null check of their own.
        ''' </summary>
        Public ReadOnly Property Count() As Integer
            Get
                Dim cnt As Integer = 0
                If (Me.Items IsNot Nothing) Then cnt = Me.Items.Length
                Return cnt
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing when the input is null or SplitRecords returns Nothing. Otherwise each
        ''' split piece becomes one item.
        ''' </summary>
        Public Shared Function ParseMultiple(ByVal str() As String) As ReceiptsCalculationsInfo()
            Dim rtn() As ReceiptsCalculationsInfo = Nothing
            Try
                If (str Is Nothing) Then
                    Return rtn
                End If

                ' The input strings are split into records by the calculation record length, SIZE
                ' (233), before any field is parsed.
                Dim sRecs() As String = EntryPoint.SplitRecords(str, ReceiptsCalculationsInfo.SIZE)
                If (sRecs Is Nothing) Then
                    Return rtn
                End If

                ' Sizes the array to the record count. An empty split gives upper bound -1 and so
                ' a zero-length array, not Nothing.
                ReDim rtn(sRecs.GetUpperBound(0))
                Dim i As Integer = 0
                For Each s As String In sRecs
                    rtn(i) = New ReceiptsCalculationsInfo(s)
                    i += 1
                Next
            Catch ex As Exception
                'Continue
            End Try
            Return rtn
        End Function

        ''' <summary>
        ''' Each item is copied through its own Clone, so changing a copied item does not affect the
        ''' source batch.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Dim cloned As New ReceiptsBatchCalculationsInfo()
            Try
                ' When the count is zero the clone keeps Items as Nothing, even if the source held
                ' an empty array.
                If (Me.Count > 0) Then
                    Dim itms(Me.Count - 1) As ReceiptsCalculationsInfo
                    For i As Integer = 0 To Me.Count - 1
                        ' A Nothing entry in Items throws here. The catch then returns the clone
                        ' without items and with an empty ErrDesc, because that assignment comes
                        ' afterward.
                        itms(i) = CType(Me.Items(i).Clone, ReceiptsCalculationsInfo)
                    Next
                    cloned.Items = itms
                End If
                cloned.ErrDesc = Me.ErrDesc
            Catch ex As Exception
                'Continue
            End Try
            Return cloned
        End Function
    End Class

    '-----------------------------------------------------------------------
    '     BEGIN: class ReceiptBatchAddParms
    '-----------------------------------------------------------------------
    Partial Public Class ReceiptBatchAddParms
        Implements System.ICloneable
        ''' <summary>
        ''' Fixed record length declared for this class. Nothing in this class builds or reads a
        ''' record of this size.
        ''' </summary>
        Public Const SIZE As Integer = 198
        Public Property Dist As String
        Public Property WhNo As String
        Public Property FY As String
        Public Property OrderNo As String
        Public Property LineNo As String
        Public Property StockNo As String
        Public Property QtyReceived As Double
        Public Property QtyDamaged As Double
        Public Property QtyBOrdered As Double
        Public Property UnitPrice As Double
        Public Property Handling As Double
        Public Property Tax As Double
        Public Property UnitOfOrder As Double
        Public Property UnitOfIssue As Double
        Public Property ReceiptDate As Date
        Public Property AUP As Double
        Public Property CUP As Double
        Public Property BOReason As String
        Public Property UpdateGL As String
        Public Property InstaOrderFlag As Boolean
        Public Property CumulativeOrderTotal As Double
        Public Property BOPostingFlag As Boolean


        ''' <summary>
        ''' Fills only the six key fields. Quantities, prices, dates and flags stay at their
        ''' defaults (0, the default date, Nothing or False) until they are set through the
        ''' properties.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal orderNo As String, ByVal lineNo As String, ByVal stockNo As String)
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.OrderNo = orderNo
            Me.LineNo = lineNo
            Me.StockNo = stockNo
        End Sub

    End Class
End Class

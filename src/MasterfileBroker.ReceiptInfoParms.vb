' Converts receipt and stock-surcharge data to and from fixed-position text records. Each GetParms
' class collects keys and amounts through its constructor, and its ToString appends them in a set
' order and width: numbers go through VarToQDBISignedNum and flags through BooleanToHPYesNo. Each
' Info class works the other way. Its string constructor cuts the text at fixed offsets and
' converts each slice with QDBISignedNumToVar or HPYesNoToBoolean, and Parse only wraps that
' constructor. Objects share no state; the layout lives wholly in the offsets and append order, so
' changing any width shifts every later field. StockSurchargeInfo ignores parse errors, while the
' other Info classes rethrow them.
Option Strict Off
Option Explicit On

Imports System.Text
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.QSSHPNET
Imports TELTANORSystem.TELTANORNetBase

Imports TELTANORSystem.TELTANORNetDatabase.TELTANORNetDatabase
Imports TELTANORSystem.QSSQDBISystem
Imports TELTANORSystem.SharedSystemInfo

Partial Public Class MasterfileBroker
    Partial Public Class StockSurchargeInfo
        ''' <summary>
        ''' This is the sum of all field widths read below. Five 12-character amounts (60), three
        ''' 8-character percentages (24), three 50-character account classes (150), three
        ''' 2-character account types (6) and three 12-character beginning values (36) make 276.
        ''' Longer input is cut to this length; shorter input is not padded.
        ''' </summary>
        Private Const SIZE As Integer = 276
        ''' <summary>
        ''' Numeric fields start at 0, so any field the constructor does not reach before a failure
        ''' reads as 0.
        ''' </summary>
        Private _CUP As Double = 0.0#
        Private _surcharge As Double = 0.0#
        Private _warehouseSurcharge As Double = 0.0#
        Private _stockClassSurcharge As Double = 0.0#
        Private _stockItemSurcharge As Double = 0.0#
        Private _warehouseSurchargePct As Double = 0.0#
        Private _stockClassSurchargePct As Double = 0.0#
        Private _stockItemSurchargePct As Double = 0.0#
        ''' <summary>
        ''' Text fields start as Nothing, not as empty strings, so a record that stops before the
        ''' account columns leaves all six account fields Nothing.
        ''' </summary>
        Private _warehouseAcctClass As String = Nothing
        Private _stockClassAcctClass As String = Nothing
        Private _stockItemAcctClass As String = Nothing
        Private _warehouseAcctType As String = Nothing
        Private _stockClassAcctType As String = Nothing
        Private _stockItemAcctType As String = Nothing
        ''' <summary>
        ''' The beginning values are read last, from offset 240 up to 276, so they are the first
        ''' fields left at 0 when a record is short.
        ''' </summary>
        Private _begInv As Double = 0.0#
        Private _begAUP As Double = 0.0#
        Private _begValue As Double = 0.0#
		''' <summary>
		''' Initialized from string - str.
		''' </summary>
		''' <param name="str">The str.</param>
        Public Sub New(ByVal str As String)
			' Trim of Nothing gives an empty string, so Nothing, empty and all-blank input skip
			' parsing and leave every field at its default.
			If Not [String].IsNullOrEmpty(Trim(str)) Then
				' Only the first 276 characters are kept; extra trailing text is dropped before
				' any offset is read.
				If str.Length > SIZE Then
					str = str.Substring(0, SIZE)
				End If

				' Fields are assigned in record order, and any exception ends the Try without a
				' rethrow, so the object keeps whatever was parsed before the failure. For
				' example, a 100-character record sets the eight numeric fields. Substring(84, 50)
				' then needs 134 characters and throws, leaving all six account fields Nothing and
				' the three beginning values at 0.
				Try
					' The five surcharge amounts are 12 characters each at offsets 0, 12, 24, 36
					' and 48, all converted with a second argument of 4.
					CUP = Convert.ToDouble(QDBISignedNumToVar(str.Substring(0, 12), 4))
					Surcharge = Convert.ToDouble(QDBISignedNumToVar(str.Substring(12, 12), 4))
					WarehouseSurcharge = Convert.ToDouble(QDBISignedNumToVar(str.Substring(24, 12), 4))
					StockClassSurcharge = Convert.ToDouble(QDBISignedNumToVar(str.Substring(36, 12), 4))
					StockItemSurcharge = Convert.ToDouble(QDBISignedNumToVar(str.Substring(48, 12), 4))
					' The percentages are only 8 characters wide, so they sit at 60, 68 and 76,
					' and the account classes start at 84 = 60 + 3 × 8, not at 96.
					WarehouseSurchargePct = Convert.ToDouble(QDBISignedNumToVar(str.Substring(60, 8), 4))
					StockClassSurchargePct = Convert.ToDouble(QDBISignedNumToVar(str.Substring(68, 8), 4))
					StockItemSurchargePct = Convert.ToDouble(QDBISignedNumToVar(str.Substring(76, 8), 4))
					' Account classes are kept as raw 50-character slices at 84, 134 and 184 with
					' no Trim, so any padding in the record stays in the value.
					WarehouseAcctClass = str.Substring(84, 50)
					StockClassAcctClass = str.Substring(134, 50)
					StockItemAcctClass = str.Substring(184, 50)
					' Account types are two characters each at 234, 236 and 238, also kept exactly
					' as read.
					WarehouseAcctType = str.Substring(234, 2)
					StockClassAcctType = str.Substring(236, 2)
					StockItemAcctType = str.Substring(238, 2)
					' BegInv and BegValue pass 2 as the second argument, while BegAUP between them
					' passes 4, so these three 12-character slices cannot be swapped without
					' changing the argument too.
					BegInv = Convert.ToDouble(QDBISignedNumToVar(str.Substring(240, 12), 2))
					BegAUP = Convert.ToDouble(QDBISignedNumToVar(str.Substring(252, 12), 4))
					' BegValue ends at offset 276, exactly SIZE, so a record must be the full 276
					' characters for every field to be set.
					BegValue = Convert.ToDouble(QDBISignedNumToVar(str.Substring(264, 12), 2))
				Catch ex As Exception

				End Try
			End If
		End Sub

		''' <summary>
		''' Parses the specified STR.
		''' </summary>
		''' <param name="str">The str.</param>
		''' <returns>StockSurchargeInfo.</returns>
        Public Shared Function Parse(ByVal str As String) As StockSurchargeInfo
            ' This behaves exactly like New(str). A blank or unreadable record still returns an
            ' object, never Nothing, and parsing never raises an exception to the caller.
            Return New StockSurchargeInfo(str)
        End Function

        ''' <summary>
        ''' Properties are listed alphabetically, not in record order; the layout is kept only by
        ''' the constructor. BegAUP comes from the 12 characters at offset 252.
        ''' </summary>
        Public Property BegAUP() As Double
            Get
                Return Me._begAUP
            End Get
            Set(ByVal Value As Double)
                Me._begAUP = Value
            End Set
        End Property

        ''' <summary>
        ''' BegInv is read from offset 240, the first of the three trailing 12-character values.
        ''' </summary>
        Public Property BegInv() As Double
            Get
                Return Me._begInv
            End Get
            Set(ByVal Value As Double)
                Me._begInv = Value
            End Set
        End Property

        ''' <summary>
        ''' BegValue is read from offset 264 and is the last field in the record.
        ''' </summary>
        Public Property BegValue() As Double
            Get
                Return Me._begValue
            End Get
            Set(ByVal Value As Double)
                Me._begValue = Value
            End Set
        End Property

        ''' <summary>
        ''' CUP comes from the first 12 characters of the record.
        ''' </summary>
        Public Property CUP() As Double
            Get
                Return Me._CUP
            End Get
            Set(ByVal Value As Double)
                Me._CUP = Value
            End Set
        End Property

        ''' <summary>
        ''' StockClassAcctClass is the middle account class, from offset 134 to 184.
        ''' </summary>
        Public Property StockClassAcctClass() As String
            Get
                Return Me._stockClassAcctClass
            End Get
            Set(ByVal Value As String)
                Me._stockClassAcctClass = Value
            End Set
        End Property

        ''' <summary>
        ''' StockClassAcctType is the two characters at offset 236.
        ''' </summary>
        Public Property StockClassAcctType() As String
            Get
                Return Me._stockClassAcctType
            End Get
            Set(ByVal Value As String)
                Me._stockClassAcctType = Value
            End Set
        End Property

        ''' <summary>
        ''' StockClassSurcharge comes from the 12 characters at offset 36.
        ''' </summary>
        Public Property StockClassSurcharge() As Double
            Get
                Return Me._stockClassSurcharge
            End Get
            Set(ByVal Value As Double)
                Me._stockClassSurcharge = Value
            End Set
        End Property

        Public Property StockClassSurchargePct() As Double
            Get
                Return Me._stockClassSurchargePct
            End Get
            Set(ByVal Value As Double)
                Me._stockClassSurchargePct = Value
            End Set
        End Property

        ''' <summary>
        ''' StockItemAcctClass is the last account class, from offset 184 to 234.
        ''' </summary>
        Public Property StockItemAcctClass() As String
            Get
                Return Me._stockItemAcctClass
            End Get
            Set(ByVal Value As String)
                Me._stockItemAcctClass = Value
            End Set
        End Property

        Public Property StockItemAcctType() As String
            Get
                Return Me._stockItemAcctType
            End Get
            Set(ByVal Value As String)
                Me._stockItemAcctType = Value
            End Set
        End Property

        ''' <summary>
        ''' StockItemSurcharge comes from the 12 characters at offset 48, the last of the
        ''' 12-character amounts.
        ''' </summary>
        Public Property StockItemSurcharge() As Double
            Get
                Return Me._stockItemSurcharge
            End Get
            Set(ByVal Value As Double)
                Me._stockItemSurcharge = Value
            End Set
        End Property

        ''' <summary>
        ''' StockItemSurchargePct is the last 8-character percentage, at offset 76.
        ''' </summary>
        Public Property StockItemSurchargePct() As Double
            Get
                Return Me._stockItemSurchargePct
            End Get
            Set(ByVal Value As Double)
                Me._stockItemSurchargePct = Value
            End Set
        End Property

        ''' <summary>
        ''' Surcharge comes from the 12 characters at offset 12, directly after CUP.
        ''' </summary>
        Public Property Surcharge() As Double
            Get
                Return Me._surcharge
            End Get
            Set(ByVal Value As Double)
                Me._surcharge = Value
            End Set
        End Property

        ''' <summary>
        ''' WarehouseAcctClass is the first account class, starting at offset 84.
        ''' </summary>
        Public Property WarehouseAcctClass() As String
            Get
                Return Me._warehouseAcctClass
            End Get
            Set(ByVal Value As String)
                Me._warehouseAcctClass = Value
            End Set
        End Property

        Public Property WarehouseAcctType() As String
            Get
                Return Me._warehouseAcctType
            End Get
            Set(ByVal Value As String)
                Me._warehouseAcctType = Value
            End Set
        End Property

        ''' <summary>
        ''' WarehouseSurcharge comes from the 12 characters at offset 24.
        ''' </summary>
        Public Property WarehouseSurcharge() As Double
            Get
                Return Me._warehouseSurcharge
            End Get
            Set(ByVal Value As Double)
                Me._warehouseSurcharge = Value
            End Set
        End Property

        ''' <summary>
        ''' WarehouseSurchargePct is the first 8-character percentage, at offset 60.
        ''' </summary>
        Public Property WarehouseSurchargePct() As Double
            Get
                Return Me._warehouseSurchargePct
            End Get
            Set(ByVal Value As Double)
                Me._warehouseSurchargePct = Value
            End Set
        End Property

    End Class

  
    ''' <summary>
    ''' This request record has no string constructor or Parse. It only gathers values in the
    ''' constructor and turns them into text in ToString.
    ''' </summary>
    Public Class ReceiptAmountsGetParms
        ''' <summary>
        ''' SIZE is used only as the StringBuilder's starting capacity in ToString. A StringBuilder
        ''' grows or ends shorter as needed, so the output length comes from the appended pieces,
        ''' not from this value.
        ''' </summary>
        Public Const SIZE As Integer = 113
        ''' <summary>
        ''' Key fields are strings. ToString passes each one to GetFixedLengthString with a width
        ''' and the fill character "0".
        ''' </summary>
        Private _dist As String
        Private _whNo As String
        Private _FY As String
        Private _orderNo As String
        Private _lineNo As String
        Private _stockNo As String
        Private _qtyOrdered As Double
        Private _qtyReceived As Double
        Private _unitPrice As Double
        Private _handlingCharges As Double
        Private _taxAmount As Double
        Private _uOO As Double
        Private _uOI As Double
        ''' <summary>
        ''' The six flags are written last, in the order they are declared here, each through
        ''' BooleanToHPYesNo.
        ''' </summary>
        Private _calculateTaxFlag As Boolean
        Private _calculateBackOrdersFlag As Boolean
        Private _calculateSummaryFlag As Boolean
        Private _calculateHandlingFlag As Boolean
        Private _useComputedTax As Boolean
        Private _useComputedHandling As Boolean
		''' <summary>
		''' Initializes a new instance of the <see cref="ReceiptAmountsGetParms"/> class.
		''' </summary>
		''' <param name="dist">The dist.</param>
		''' <param name="whNo">The wh no.</param>
		''' <param name="fy">The fy.</param>
		''' <param name="orderNo">The order no.</param>
		''' <param name="lineNo">The line no.</param>
		''' <param name="stockNo">The stock no.</param>
		''' <param name="qtyOrdered">The qty ordered.</param>
		''' <param name="qtyReceived">The qty received.</param>
		''' <param name="unitPrice">The unit price.</param>
		''' <param name="handlingCharges">The handling charges.</param>
		''' <param name="taxAmt">The tax amt.</param>
		''' <param name="uoo">The uoo.</param>
		''' <param name="uoi">The uoi.</param>
		''' <param name="calcTax">if set to <c>true</c> [calc tax].</param>
		''' <param name="calcBOrder">if set to <c>true</c> [calc b order].</param>
		''' <param name="calcSummary">if set to <c>true</c> [calc summary].</param>
		''' <param name="calcHandling">if set to <c>true</c> [calc handling].</param>
		''' <param name="useComputedTax">if set to <c>true</c> [use computed tax].</param>
		''' <param name="useComputedHandling">if set to <c>true</c> [use computed handling].</param>
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal orderNo As String, ByVal lineNo As String, ByVal stockNo As String, ByVal qtyOrdered As Double, ByVal qtyReceived As Double, ByVal unitPrice As Double, ByVal handlingCharges As Double, ByVal taxAmt As Double, ByVal uoo As Double, ByVal uoi As Double, ByVal calcTax As Boolean, ByVal calcBOrder As Boolean, ByVal calcSummary As Boolean, ByVal calcHandling As Boolean, ByVal useComputedTax As Boolean, ByVal useComputedHandling As Boolean)
            ' The constructor assigns through the properties and does no checking or formatting.
            ' Widths and number formats are applied only when ToString runs, so values set later
            ' through the properties are also formatted.
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.OrderNo = orderNo
            Me.LineNo = lineNo
            Me.StockNo = stockNo
            Me.QtyOrdered = qtyOrdered
            Me.QtyReceived = qtyReceived
            Me.UnitPrice = unitPrice
            Me.HandlingCharges = handlingCharges
            Me.TaxAmount = taxAmt
            Me.UOO = uoo
            Me.UOI = uoi
            Me.CalculateTaxFlag = calcTax
            Me.CalculateBackOrdersFlag = calcBOrder
            Me.CalculateSummaryFlag = calcSummary
            Me.CalculateHandlingFlag = calcHandling
            Me.UseComputedTax = useComputedTax
            Me.UseComputedHandling = useComputedHandling
        End Sub

		''' <summary>
		''' Returns a String that represents the current object.
		''' </summary>
		''' <returns>A String that represents the current object.</returns>
        Public Overrides Function ToString() As String
            ' Pieces are appended in a fixed order with fixed widths. Each field's position
            ' depends on every width before it, so inserting, removing or widening one piece
            ' shifts all later fields.
            Dim parmsStr As New StringBuilder(SIZE)
            parmsStr.Append(GetFixedLengthString(Me.Dist, 3, "0"c, False)) ' dist
            parmsStr.Append(GetFixedLengthString(Me.WhNo, 2, "0"c, False)) ' whNo
            ' The year goes through getFullYear instead of GetFixedLengthString, so its width is
            ' whatever that routine returns.
            parmsStr.Append(getFullYear(Me.FY)) 'FY
            ' Order, line and stock numbers take 6, 4 and 6 characters. With Dist (3) and WhNo
            ' (2), the key part totals 21 characters plus the year text.
            parmsStr.Append(GetFixedLengthString(Me.OrderNo, 6, "0"c, False)) ' orderNo
            parmsStr.Append(GetFixedLengthString(Me.LineNo, 4, "0"c, False)) ' lineNo
            parmsStr.Append(GetFixedLengthString(Me.StockNo, 6, "0"c, False)) ' stockNo
            ' Quantities, charges and UOO/UOI pass 9 and 2 to VarToQDBISignedNum. UnitPrice alone
            ' passes 7 and 4.
            parmsStr.Append(QSSHPNET.VarToQDBISignedNum(Me.QtyOrdered, 9, 2)) ' qtyOrdered
            parmsStr.Append(QSSHPNET.VarToQDBISignedNum(Me.QtyReceived, 9, 2)) ' qtyReceived
            parmsStr.Append(QSSHPNET.VarToQDBISignedNum(Me.UnitPrice, 7, 4)) ' unitPrice
            parmsStr.Append(QSSHPNET.VarToQDBISignedNum(Me.HandlingCharges, 9, 2)) ' handlingCharges
            parmsStr.Append(QSSHPNET.VarToQDBISignedNum(Me.TaxAmount, 9, 2)) ' taxAmt
            parmsStr.Append(QSSHPNET.VarToQDBISignedNum(Me.UOO, 9, 2)) ' uoo
            parmsStr.Append(QSSHPNET.VarToQDBISignedNum(Me.UOI, 9, 2)) ' uoi
            ' The six Boolean flags follow the amounts, each encoded by BooleanToHPYesNo with
            ' False as its second argument.
            parmsStr.Append(modGlobal.BooleanToHPYesNo(Me.CalculateTaxFlag, False)) ' calcTax
            parmsStr.Append(modGlobal.BooleanToHPYesNo(Me.CalculateBackOrdersFlag, False)) ' calcBOrder
            parmsStr.Append(modGlobal.BooleanToHPYesNo(Me.CalculateSummaryFlag, False)) ' calcSummary
            parmsStr.Append(modGlobal.BooleanToHPYesNo(Me.CalculateHandlingFlag, False)) ' calcHandling
            parmsStr.Append(modGlobal.BooleanToHPYesNo(Me.UseComputedTax, False)) ' useComputedTax
            parmsStr.Append(modGlobal.BooleanToHPYesNo(Me.UseComputedHandling, False)) ' useComputedHandling
            Return parmsStr.ToString
        End Function

        ''' <summary>
        ''' CalculateHandlingFlag is the fourth flag written.
        ''' </summary>
        Public Property CalculateHandlingFlag() As Boolean
            Get
                Return Me._calculateHandlingFlag
            End Get
            Set(ByVal Value As Boolean)
                Me._calculateHandlingFlag = Value
            End Set
        End Property

        ''' <summary>
        ''' UnitPrice is the only amount in this record written with 7 and 4 rather than 9 and 2.
        ''' </summary>
        Public Property UnitPrice() As Double
            Get
                Return Me._unitPrice
            End Get
            Set(ByVal Value As Double)
                Me._unitPrice = Value
            End Set
        End Property

        Public Property QtyOrdered() As Double
            Get
                Return Me._qtyOrdered
            End Get
            Set(ByVal Value As Double)
                Me._qtyOrdered = Value
            End Set
        End Property

        Public Property TaxAmount() As Double
            Get
                Return Me._taxAmount
            End Get
            Set(ByVal Value As Double)
                Me._taxAmount = Value
            End Set
        End Property

        ''' <summary>
        ''' Dist is written as the first 3 characters of the request.
        ''' </summary>
        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(ByVal Value As String)
                Me._dist = Value
            End Set
        End Property

        ''' <summary>
        ''' FY is stored as given. Only ToString converts it, through getFullYear.
        ''' </summary>
        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(ByVal Value As String)
                Me._FY = Value
            End Set
        End Property

        Public Property HandlingCharges() As Double
            Get
                Return Me._handlingCharges
            End Get
            Set(ByVal Value As Double)
                Me._handlingCharges = Value
            End Set
        End Property

        Public Property QtyReceived() As Double
            Get
                Return Me._qtyReceived
            End Get
            Set(ByVal Value As Double)
                Me._qtyReceived = Value
            End Set
        End Property

        Public Property CalculateBackOrdersFlag() As Boolean
            Get
                Return Me._calculateBackOrdersFlag
            End Get
            Set(ByVal Value As Boolean)
                Me._calculateBackOrdersFlag = Value
            End Set
        End Property

        Public Property CalculateSummaryFlag() As Boolean
            Get
                Return Me._calculateSummaryFlag
            End Get
            Set(ByVal Value As Boolean)
                Me._calculateSummaryFlag = Value
            End Set
        End Property

        ''' <summary>
        ''' LineNo is kept as a string and written 4 characters wide, after the 6-character OrderNo.
        ''' </summary>
        Public Property LineNo() As String
            Get
                Return Me._lineNo
            End Get
            Set(ByVal Value As String)
                Me._lineNo = Value
            End Set
        End Property

        Public Property OrderNo() As String
            Get
                Return Me._orderNo
            End Get
            Set(ByVal Value As String)
                Me._orderNo = Value
            End Set
        End Property

        Public Property StockNo() As String
            Get
                Return Me._stockNo
            End Get
            Set(ByVal Value As String)
                Me._stockNo = Value
            End Set
        End Property

        ''' <summary>
        ''' UOI is the last amount written, just before the flags.
        ''' </summary>
        Public Property UOI() As Double
            Get
                Return Me._uOI
            End Get
            Set(ByVal Value As Double)
                Me._uOI = Value
            End Set
        End Property

        Public Property UOO() As Double
            Get
                Return Me._uOO
            End Get
            Set(ByVal Value As Double)
                Me._uOO = Value
            End Set
        End Property

        ''' <summary>
        ''' UseComputedHandling is the final flag and therefore the last piece of the request
        ''' string.
        ''' </summary>
        Public Property UseComputedHandling() As Boolean
            Get
                Return Me._useComputedHandling
            End Get
            Set(ByVal Value As Boolean)
                Me._useComputedHandling = Value
            End Set
        End Property

        Public Property UseComputedTax() As Boolean
            Get
                Return Me._useComputedTax
            End Get
            Set(ByVal Value As Boolean)
                Me._useComputedTax = Value
            End Set
        End Property

        Public Property WhNo() As String
            Get
                Return Me._whNo
            End Get
            Set(ByVal Value As String)
                Me._whNo = Value
            End Set
        End Property

        Public Property CalculateTaxFlag() As Boolean
            Get
                Return Me._calculateTaxFlag
            End Get
            Set(ByVal Value As Boolean)
                Me._calculateTaxFlag = Value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' This answer record holds six 12-character amounts followed by four one-character status
    ''' flags, all read by the string constructor.
    ''' </summary>
    Public Class ReceiptAmountsInfo
        ''' <summary>
        ''' Six amounts of 12 characters (72) plus 4 flag characters give 76. Input longer than this
        ''' is cut before parsing.
        ''' </summary>
        Private Const SIZE As Integer = 76
		Private _extendedPrice As Double = 0.0#
		Private _netValue As Double = 0.0#
		Private _taxAmount As Double = 0.0#
		Private _handling As Double = 0.0#
        Private _qtyBackOrdered As Double = 0.0#
        Private _qtyToIssue As Double = 0.0#
        ''' <summary>
        ''' Status flags come from the single characters at offsets 72 to 75, in the order tax, back
        ''' order, summary, handling.
        ''' </summary>
        Private _calculateTaxStatus As Boolean
        Private _calculateBackOrderStatus As Boolean
        Private _calculateSummaryStatus As Boolean
        Private _calculateHandlingStatus As Boolean

        ''' <summary>
        ''' 	Initializes a new instance of <see cref="ReceiptAmountsInfo"/> class.
        ''' </summary>
        Public Sub New()
            ' All amounts start at 0 and all status flags at False. This is the same state a blank
            ' answer produces.
            MyBase.New()
        End Sub

		''' <summary>
		''' Initializes a new instance of <see cref="ReceiptAmountsInfo"/> class from <paramref name="str"/>.
		''' </summary>
		''' <param name="str"></param>
        Public Sub New(ByVal str As String)
			' Nothing passes through Trim as an empty string, so a missing answer is treated like
			' a blank one instead of raising a NullReferenceException.
			If Not [String].IsNullOrEmpty(Trim(str)) Then
				If str.Length > SIZE Then
					str = str.Substring(0, SIZE)
				End If

				' Fields are parsed in order, and the Catch rethrows the first failure. For
				' example, a 72-character answer fills all six amounts; then Substring(72, 1)
				' throws, and the error reaches the caller.
				Try
					' Amount offsets step by 12: 0, 12, 24, 36, 48 and 60. Each slice is converted
					' with a second argument of 2.
					ExtendedPrice = Convert.ToDouble(QDBISignedNumToVar(str.Substring(0, 12), 2))
					NetValue = Convert.ToDouble(QDBISignedNumToVar(str.Substring(12, 12), 2))
					TaxAmount = Convert.ToDouble(QDBISignedNumToVar(str.Substring(24, 12), 2))
					Handling = Convert.ToDouble(QDBISignedNumToVar(str.Substring(36, 12), 2))
					QtyBackOrdered = Convert.ToDouble(QDBISignedNumToVar(str.Substring(48, 12), 2))
					QtyToIssue = Convert.ToDouble(QDBISignedNumToVar(str.Substring(60, 12), 2))
					' Each flag is one character passed to HPYesNoToBoolean; what a character
					' other than the expected ones yields is decided by that routine.
					CalculateTaxStatus = HPYesNoToBoolean(str.Substring(72, 1))
					CalculateBackOrderStatus = HPYesNoToBoolean(str.Substring(73, 1))
					CalculateSummaryStatus = HPYesNoToBoolean(str.Substring(74, 1))
					CalculateHandlingStatus = HPYesNoToBoolean(str.Substring(75, 1))
				Catch ex As Exception
					' A bare Throw rethrows the caught exception with its original stack trace.
					' Because the constructor does not finish, the caller gets no object and none
					' of the fields already parsed.
					Throw

				End Try
			End If
		End Sub

		''' <summary>
		''' Parses the specified STR.
		''' </summary>
		''' <param name="str">The str.</param>
		''' <returns>ReceiptAmountsInfo.</returns>
        Public Shared Function Parse(ByVal str As String) As ReceiptAmountsInfo
            ' This never returns Nothing. A failed parse raises its exception to the caller.
            Return New ReceiptAmountsInfo(str)
        End Function

        ''' <summary>
        ''' CalculateBackOrderStatus comes from the character at offset 73.
        ''' </summary>
        Public Property CalculateBackOrderStatus() As Boolean
            Get
                Return Me._calculateBackOrderStatus
            End Get
            Set(ByVal Value As Boolean)
                Me._calculateBackOrderStatus = Value
            End Set
        End Property

        Public Property CalculateHandlingStatus() As Boolean
            Get
                Return Me._calculateHandlingStatus
            End Get
            Set(ByVal Value As Boolean)
                Me._calculateHandlingStatus = Value
            End Set
        End Property

        Public Property CalculateSummaryStatus() As Boolean
            Get
                Return Me._calculateSummaryStatus
            End Get
            Set(ByVal Value As Boolean)
                Me._calculateSummaryStatus = Value
            End Set
        End Property

        Public Property CalculateTaxStatus() As Boolean
            Get
                Return Me._calculateTaxStatus
            End Get
            Set(ByVal Value As Boolean)
                Me._calculateTaxStatus = Value
            End Set
        End Property

        ''' <summary>
        ''' ExtendedPrice holds the converted double as is; nothing rounds it after parsing.
        ''' </summary>
        Public Property ExtendedPrice() As Double
            Get
                Return Me._extendedPrice
            End Get
            Set(ByVal Value As Double)
				_extendedPrice = Value
			End Set
        End Property

        Public Property Handling() As Double
            Get
                Return Me._handling
            End Get
            Set(ByVal Value As Double)
				_handling = Value
			End Set
        End Property

        ''' <summary>
        ''' QtyBackOrdered is read from offset 48, the fifth amount.
        ''' </summary>
        Public Property QtyBackOrdered() As Double
            Get
                Return Me._qtyBackOrdered
            End Get
            Set(ByVal Value As Double)
                Me._qtyBackOrdered = Value
            End Set
        End Property

        ''' <summary>
        ''' QtyToIssue is read from offset 60, the last amount before the flags.
        ''' </summary>
        Public Property QtyToIssue() As Double
            Get
                Return Me._qtyToIssue
            End Get
            Set(ByVal Value As Double)
                Me._qtyToIssue = Value
            End Set
        End Property

		Public Property NetValue() As Double
			Get
				Return Me._netValue
			End Get
			Set(ByVal Value As Double)
				_netValue = Value
			End Set
		End Property

		Public Property TaxAmount() As Double
			Get
				Return Me._taxAmount
			End Get
			Set(ByVal Value As Double)
				_taxAmount = Value
			End Set
		End Property
	End Class

    ''' <summary>
    ''' This request record carries only the Dist, WhNo, FY, OrderNo, LineNo and StockNo keys, with
    ''' no amounts or flags.
    ''' </summary>
    Public Class ReceiptQtysGetParms
        ''' <summary>
        ''' The key widths 3 + 2 + 6 + 4 + 6 = 21, plus the getFullYear text. Like the other SIZE
        ''' values, it only sets the builder's starting capacity.
        ''' </summary>
        Public Const SIZE As Integer = 25
        Private _dist As String
        Private _whNo As String
        Private _FY As String
        Private _orderNo As String
        Private _lineNo As String
        Private _stockNo As String
		''' <summary>
		''' Initializes a new instance of the <see cref="ReceiptQtysGetParms"/> class.
		''' </summary>
		''' <param name="dist">The dist.</param>
		''' <param name="whNo">The wh no.</param>
		''' <param name="fy">The fy.</param>
		''' <param name="orderNo">The order no.</param>
		''' <param name="lineNo">The line no.</param>
		''' <param name="stockNo">The stock no.</param>
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal orderNo As String, ByVal lineNo As String, ByVal stockNo As String)
            ' Values are stored exactly as passed, including Nothing; formatting happens only in
            ' ToString.
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.OrderNo = orderNo
            Me.LineNo = lineNo
            Me.StockNo = stockNo
        End Sub

		''' <summary>
		''' Returns a String that represents the current object.
		''' </summary>
		''' <returns>A String that represents the current object.</returns>
        Public Overrides Function ToString() As String
            ' These appends match the leading key section of ReceiptAmountsGetParms.ToString call
            ' for call, so the same keys produce the same opening characters in both strings.
            Dim parmsStr As New StringBuilder(SIZE)
            parmsStr.Append(GetFixedLengthString(Me.Dist, 3, "0"c, False)) ' dist
            parmsStr.Append(GetFixedLengthString(Me.WhNo, 2, "0"c, False)) ' whNo
            parmsStr.Append(getFullYear(Me.FY)) 'FY
            parmsStr.Append(GetFixedLengthString(Me.OrderNo, 6, "0"c, False)) ' orderNo
            parmsStr.Append(GetFixedLengthString(Me.LineNo, 4, "0"c, False)) ' lineNo
            parmsStr.Append(GetFixedLengthString(Me.StockNo, 6, "0"c, False)) ' stockNo
            Return parmsStr.ToString
        End Function

        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(ByVal Value As String)
                Me._dist = Value
            End Set
        End Property

        ''' <summary>
        ''' FY is stored raw and converted only by getFullYear at ToString time.
        ''' </summary>
        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(ByVal Value As String)
                Me._FY = Value
            End Set
        End Property

        Public Property LineNo() As String
            Get
                Return Me._lineNo
            End Get
            Set(ByVal Value As String)
                Me._lineNo = Value
            End Set
        End Property

        Public Property OrderNo() As String
            Get
                Return Me._orderNo
            End Get
            Set(ByVal Value As String)
                Me._orderNo = Value
            End Set
        End Property

        Public Property StockNo() As String
            Get
                Return Me._stockNo
            End Get
            Set(ByVal Value As String)
                Me._stockNo = Value
            End Set
        End Property

        Public Property WhNo() As String
            Get
                Return Me._whNo
            End Get
            Set(ByVal Value As String)
                Me._whNo = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' This answer record holds seven quantities, each a 12-character slice read with a second
    ''' argument of 2.
    ''' </summary>
    Public Class ReceiptQtysInfo
        ''' <summary>
        ''' 7 × 12 = 84; anything after the seventh slice is dropped.
        ''' </summary>
        Private Const SIZE As Integer = 84
        ''' <summary>
        ''' Each quantity stays 0 until parsed, so a blank answer yields all zeros.
        ''' </summary>
        Private _qtyOrdered As Double = 0.0#
        Private _qtyOnOrder As Double = 0.0#
        Private _qtyBOrdered As Double = 0.0#
        Private _qtyBackOrderedRcvd As Double = 0.0#
        Private _qtyReceived As Double = 0.0#
        Private _qtyDamaged As Double = 0.0#
        Private _qtyCancelled As Double = 0.0#

        ''' <summary>
        ''' Initializes a new instance of <see cref="ReceiptQtysInfo"/> class.
        ''' </summary>
        Public Sub New()
            ' The parameterless form gives the same all-zero object that a blank string does.
            MyBase.New()
        End Sub

		''' <summary>
		''' Initializes a new instance of <see cref="ReceiptQtysInfo"/> class.
		''' </summary>
		''' <param name="str">A string representing the quantities information.</param>
        Public Sub New(ByVal str As String)
			' Nothing, empty or whitespace-only input skips the Try entirely, so a missing answer
			' cannot raise an exception here.
			If Not [String].IsNullOrEmpty(Trim(str)) Then
				If str.Length > SIZE Then
					str = str.Substring(0, SIZE)
				End If

				' Quantities are parsed in order, and the Catch rethrows the first failure.
				' For example, a 48-character answer sets QtyOrdered, QtyOnOrder, QtyBOrdered and
				' QtyBackOrderedRcvd. Substring(48, 12) then throws, and the error reaches the
				' caller.
				Try
					' Offsets run 0, 12, 24, 36, 48, 60 and 72; the last slice ends exactly at
					' SIZE.
					QtyOrdered = Convert.ToDouble(QDBISignedNumToVar(str.Substring(0, 12), 2))
					QtyOnOrder = Convert.ToDouble(QDBISignedNumToVar(str.Substring(12, 12), 2))
					QtyBOrdered = Convert.ToDouble(QDBISignedNumToVar(str.Substring(24, 12), 2))
					QtyBackOrderedRcvd = Convert.ToDouble(QDBISignedNumToVar(str.Substring(36, 12), 2))
					QtyReceived = Convert.ToDouble(QDBISignedNumToVar(str.Substring(48, 12), 2))
					QtyDamaged = Convert.ToDouble(QDBISignedNumToVar(str.Substring(60, 12), 2))
					QtyCancelled = Convert.ToDouble(QDBISignedNumToVar(str.Substring(72, 12), 2))
				Catch ex As Exception
					' The exception is rethrown unchanged, so callers see its original type. For a
					' short answer, that is the ArgumentOutOfRangeException from Substring.
					Throw

				End Try
			End If
		End Sub

		''' <summary>
		''' Parses the specified STR.
		''' </summary>
		''' <param name="str">A string representing the quantities information.</param>
		''' <returns>ReceiptQtysInfo.</returns>
        Public Shared Function Parse(ByVal str As String) As ReceiptQtysInfo
            ' This never returns Nothing. A short or unreadable answer raises the parse error to
            ' the caller.
            Return New ReceiptQtysInfo(str)
        End Function

        ''' <summary>
        ''' QtyCancelled is the seventh and last slice, at offset 72.
        ''' </summary>
        Public Property QtyCancelled() As Double
            Get
                Return Me._qtyCancelled
            End Get
            Set(ByVal Value As Double)
				_qtyCancelled = Value
			End Set
        End Property

        Public Property QtyOrdered() As Double
            Get
                Return Me._qtyOrdered
			End Get
            Set(ByVal Value As Double)
				_qtyOrdered = Value
			End Set
        End Property

		''' <summary>
		''' QtyBackOrderedRcvd is the fourth slice, at offset 36.
		''' </summary>
		Public Property QtyBackOrderedRcvd() As Double
			Get
				Return Me._qtyBackOrderedRcvd
			End Get
			Set(ByVal Value As Double)
				_qtyBackOrderedRcvd = Value
			End Set
		End Property

		Public Property QtyReceived() As Double
            Get
                Return Me._qtyReceived
            End Get
            Set(ByVal Value As Double)
				_qtyReceived = Value
			End Set
        End Property

        ''' <summary>
        ''' QtyDamaged is the sixth slice, at offset 60.
        ''' </summary>
        Public Property QtyDamaged() As Double
            Get
                Return Me._qtyDamaged
			End Get
            Set(ByVal Value As Double)
				_qtyDamaged = Value
			End Set
        End Property

		Public Property QtyOnOrder() As Double
			Get
				Return Me._qtyOnOrder
			End Get
			Set(ByVal Value As Double)
				_qtyOnOrder = Value
			End Set
		End Property

		Public Property QtyBOrdered() As Double
			Get
				Return Me._qtyBOrdered
			End Get
			Set(ByVal Value As Double)
				_qtyBOrdered = Value
			End Set
		End Property
	End Class

    ''' <summary>
    ''' This request record holds Dist, WhNo, FY and StockNo followed by four amounts, each written
    ''' with 9 and 2.
    ''' </summary>
    Public Class ReceiptNewValueAUPCUPGetParms
        ''' <summary>
        ''' SIZE is used only as the StringBuilder's starting capacity in ToString.
        ''' </summary>
        Public Const SIZE As Integer = 63
        Private _dist As String
        Private _whNo As String
        Private _FY As String
        Private _stockNo As String
        Private _currQtyOnHand As Double
        Private _qtyRcvdToIssue As Double
        Private _currValueOnHand As Double
        Private _netValueOfReceipt As Double
		''' <summary>
		''' Initializes a new instance of the <see cref="ReceiptNewValueAUPCUPGetParms"/> class.
		''' </summary>
		''' <param name="dist">The dist.</param>
		''' <param name="whNo">The wh no.</param>
		''' <param name="fy">The fy.</param>
		''' <param name="orderNo">The order no.</param>
		''' <param name="lineNo">The line no.</param>
		''' <param name="stockNo">The stock no.</param>
		''' <param name="currQtyOnHand">The current qty on hand.</param>
		''' <param name="qtyRcvdToIssue">The qty RCVD to issue.</param>
		''' <param name="currValueOnHand">The current value on hand.</param>
		''' <param name="netValueOfReceipt">The net value of receipt.</param>
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal orderNo As String, ByVal lineNo As String, ByVal stockNo As String, ByVal currQtyOnHand As Double, ByVal qtyRcvdToIssue As Double, ByVal currValueOnHand As Double, ByVal netValueOfReceipt As Double)
            ' Keys and amounts are stored as passed; the string form is built later by ToString.
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.StockNo = stockNo
            Me.CurrQtyOnHand = currQtyOnHand
            Me.QtyRcvdToIssue = qtyRcvdToIssue
            Me.CurrValueOnHand = currValueOnHand
            Me.NetValueOfReceipt = netValueOfReceipt
        End Sub

		''' <summary>
		''' Returns a String that represents the current object.
		''' </summary>
		''' <returns>A String that represents the current object.</returns>
        Public Overrides Function ToString() As String
            ' The layout is a 3-character Dist, a 2-character WhNo, the getFullYear text and a
            ' 6-character StockNo, then the four amounts. Unlike the other request records, there
            ' is no order or line number between the year and the stock number.
            Dim parmsStr As New StringBuilder(SIZE)
            parmsStr.Append(GetFixedLengthString(Me.Dist, 3, "0"c, False)) ' dist
            parmsStr.Append(GetFixedLengthString(Me.WhNo, 2, "0"c, False)) ' whNo
            parmsStr.Append(getFullYear(Me.FY)) 'FY
            parmsStr.Append(GetFixedLengthString(Me.StockNo, 6, "0"c, False)) ' stockNo
            ' The amounts are written in the order quantity on hand, quantity received to issue,
            ' value on hand and net value of receipt. Swapping two Append calls swaps their
            ' positions in the output with no error.
            parmsStr.Append(QSSHPNET.VarToQDBISignedNum(Me.CurrQtyOnHand, 9, 2))
            parmsStr.Append(QSSHPNET.VarToQDBISignedNum(Me.QtyRcvdToIssue, 9, 2))
            parmsStr.Append(QSSHPNET.VarToQDBISignedNum(Me.CurrValueOnHand, 9, 2))
            parmsStr.Append(QSSHPNET.VarToQDBISignedNum(Me.NetValueOfReceipt, 9, 2))
            Return parmsStr.ToString
        End Function

        Public Property CurrQtyOnHand() As Double
            Get
                Return Me._currQtyOnHand
			End Get
            Set(ByVal Value As Double)
				_currQtyOnHand = Value
			End Set
        End Property

        Public Property CurrValueOnHand() As Double
            Get
                Return Me._currValueOnHand
            End Get
            Set(ByVal Value As Double)
				_currValueOnHand = Value
			End Set
        End Property

		''' <summary>
		''' The Dist.
		''' </summary>
		''' <returns>The Dist.</returns>
        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
			Set(ByVal Value As String)
				_dist = Value
			End Set
        End Property

		''' <summary>
		''' The Fy.
		''' </summary>
		''' <returns>The Fy.</returns>
        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(ByVal Value As String)
				_FY = Value
			End Set
        End Property

		''' <summary>
		''' The NetValueOfReceipt.
		''' </summary>
		''' <returns>The NetValueOfReceipt.</returns>
        Public Property NetValueOfReceipt() As Double
            Get
                Return Me._netValueOfReceipt
            End Get
            Set(ByVal Value As Double)
				_netValueOfReceipt = Value
			End Set
        End Property

        ''' <summary>
        ''' QtyRcvdToIssue is the second of the four amounts written.
        ''' </summary>
        Public Property QtyRcvdToIssue() As Double
            Get
                Return Me._qtyRcvdToIssue
            End Get
            Set(ByVal Value As Double)
				_qtyRcvdToIssue = Value
			End Set
        End Property

		''' <summary>
		''' The StockNo.
		''' </summary>
		''' <returns>The StockNo.</returns>
        Public Property StockNo() As String
            Get
                Return Me._stockNo
			End Get
            Set(ByVal Value As String)
				_stockNo = Value
			End Set
        End Property

        Public Property WhNo() As String
            Get
                Return Me._whNo
            End Get
            Set(ByVal Value As String)
				_whNo = Value
			End Set
        End Property

	End Class

    ''' <summary>
    ''' This answer record holds four 12-character values: total value, AUP, CUP and quantity on
    ''' hand.
    ''' </summary>
    Public Class ReceiptNewValueAUPCUPInfo
        ''' <summary>
        ''' 4 × 12 = 48; trailing text past the fourth value is dropped.
        ''' </summary>
        Private Const SIZE As Integer = 48
        Private _newTotalValue As Double = 0.0#
        Private _newAUP As Double = 0.0#
        Private _newCUP As Double = 0.0#
        Private _newQtyOnHand As Double = 0.0#

		''' <summary>
		''' Initializes a new instance of <see cref="ReceiptNewValueAUPCUPInfo"/> class.
		''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

		''' <summary>
		''' Initializes a new instance of <see cref="ReceiptNewValueAUPCUPInfo"/> class from <paramref name="str"/>.
		''' </summary>
		''' <param name="str"></param>
		Public Sub New(ByVal str As String)
			' Blank or Nothing input leaves all four values at 0 without entering the Try.
			If Not [String].IsNullOrEmpty(Trim(str)) Then
				If str.Length > SIZE Then
					str = str.Substring(0, SIZE)
				End If

				' Values are parsed in order, and the Catch rethrows the first failure. For
				' example, a 24-character answer sets NewTotalValue and NewAUP, then the read of
				' NewCUP throws to the caller.
				Try
					' NewTotalValue and NewQtyOnHand use a second argument of 2, and NewAUP and
					' NewCUP use 4. This is the same split as BegValue and BegAUP in
					' StockSurchargeInfo.
					NewTotalValue = Convert.ToDouble(QDBISignedNumToVar(str.Substring(0, 12), 2))
					NewAUP = Convert.ToDouble(QDBISignedNumToVar(str.Substring(12, 12), 4))
					NewCUP = Convert.ToDouble(QDBISignedNumToVar(str.Substring(24, 12), 4))
					NewQtyOnHand = Convert.ToDouble(QDBISignedNumToVar(str.Substring(36, 12), 2))
				Catch ex As Exception
					' Because the exception propagates out of the constructor, the values parsed
					' before the failure never reach the caller.
					Throw

				End Try
			End If
		End Sub

		''' <summary>
		''' Parses the specified STR.
		''' </summary>
		''' <param name="str">The str.</param>
		''' <returns>ReceiptNewValueAUPCUPInfo.</returns>
        Public Shared Function Parse(ByVal str As String) As ReceiptNewValueAUPCUPInfo
            ' This never returns Nothing. A failed parse raises its exception to the caller.
            Return New ReceiptNewValueAUPCUPInfo(str)
        End Function

        Public Property NewTotalValue() As Double
            Get
                Return Me._newTotalValue
            End Get
            Set(ByVal Value As Double)
				_newTotalValue = Value
			End Set
        End Property

		''' <summary>
		''' The NewQtyOnHand.
		''' </summary>
		''' <returns>The NewQtyOnHand.</returns>
        Public Property NewQtyOnHand() As Double
            Get
                Return Me._newQtyOnHand
            End Get
            Set(ByVal Value As Double)
				_newQtyOnHand = Value
			End Set
        End Property

		''' <summary>
		''' The NewAUP.
		''' </summary>
		''' <returns>The NewAUP.</returns>
        Public Property NewAUP() As Double
            Get
                Return Me._newAUP
            End Get
            Set(ByVal Value As Double)
				_newAUP = Value
			End Set
        End Property

        ''' <summary>
        ''' NewCUP is read from offset 24, directly after NewAUP.
        ''' </summary>
        Public Property NewCUP() As Double
            Get
                Return Me._newCUP
            End Get
            Set(ByVal Value As Double)
				_newCUP = Value
			End Set
        End Property
	End Class


    Partial Public Class AddReceiptParms
        ''' <summary>
        ''' SIZE is a public constant, 197; the constructor does not use it.
        ''' </summary>
        Public Const SIZE As Integer = 197
        Private _dist As String
        Private _whNo As String
        Private _FY As String
        Private _orderNo As String
        Private _lineNo As String
        Private _stockNo As String
        Private _qtyReceived As Double
        Private _qtyDamaged As Double
        Private _qtyBOrdered As Double
        Private _unitPrice As Double
        Private _handlingCharges As Double
        Private _taxAmount As Double
        Private _uOO As Double
        Private _uOI As Double
        ''' <summary>
        ''' The receipt date is held as a Date, not as text.
        ''' </summary>
        Private _receiptDate As Date
        Private _AUP As Double
        Private _CUP As Double
        Private _BOrderDesc As String
        ''' <summary>
        ''' UpdateGLFlag is a String, unlike InstaOrderFlag, which is a Boolean. It is stored
        ''' exactly as the caller passes it.
        ''' </summary>
        Private _updateGLFlag As String
        Private _instaOrderFlag As Boolean
        Private _cumulativeOrderTotal As Double
		''' <summary>
		''' Initializes a new instance of the <see cref="AddReceiptParms"/> class.
		''' </summary>
		''' <param name="dist">The dist.</param>
		''' <param name="whNo">The wh no.</param>
		''' <param name="fy">The fy.</param>
		''' <param name="orderNo">The order no.</param>
		''' <param name="lineNo">The line no.</param>
		''' <param name="stockNo">The stock no.</param>
		''' <param name="qtyReceived">The qty received.</param>
		''' <param name="qtyDamaged">The qty damaged.</param>
		''' <param name="qtyBOrdered">The qty b ordered.</param>
		''' <param name="unitPrice">The unit price.</param>
		''' <param name="handlingCharges">The handling charges.</param>
		''' <param name="taxAmt">The tax amt.</param>
		''' <param name="uoo">The uoo.</param>
		''' <param name="uoi">The uoi.</param>
		''' <param name="rctDate">The RCT date.</param>
		''' <param name="aup">The aup.</param>
		''' <param name="cup">The cup.</param>
		''' <param name="BOrderDesc">The b order desc.</param>
		''' <param name="updateGL">The update gl.</param>
		''' <param name="instaOrderFlag">if set to <c>true</c> [insta order flag].</param>
		''' <param name="cumulativeOrderTotal">The cumulative order total.</param>
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal orderNo As String, ByVal lineNo As String, ByVal stockNo As String, ByVal qtyReceived As Double, ByVal qtyDamaged As Double, ByVal qtyBOrdered As Double, ByVal unitPrice As Double, ByVal handlingCharges As Double, ByVal taxAmt As Double, ByVal uoo As Double, ByVal uoi As Double, ByVal rctDate As Date, ByVal aup As Double, ByVal cup As Double, ByVal BOrderDesc As String, ByVal updateGL As String, ByVal instaOrderFlag As Boolean, ByVal cumulativeOrderTotal As Double)
            ' Every argument is copied to its property in parameter order. The three whose names
            ' differ map as taxAmt to TaxAmount, rctDate to ReceiptDate and updateGL to
            ' UpdateGLFlag.
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.OrderNo = orderNo
            Me.LineNo = lineNo
            Me.StockNo = stockNo
            Me.QtyReceived = qtyReceived
            Me.QtyDamaged = qtyDamaged
            Me.QtyBOrdered = qtyBOrdered
            Me.UnitPrice = unitPrice
            Me.HandlingCharges = handlingCharges
            Me.TaxAmount = taxAmt
            Me.UOO = uoo
            Me.UOI = uoi
            Me.ReceiptDate = rctDate
            Me.AUP = aup
            Me.CUP = cup
            Me.BOrderDesc = BOrderDesc
            Me.UpdateGLFlag = updateGL
            Me.InstaOrderFlag = instaOrderFlag
            Me.CumulativeOrderTotal = cumulativeOrderTotal
        End Sub
	End Class

End Class

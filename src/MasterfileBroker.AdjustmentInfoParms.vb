' Builds and reads the fixed-width text records that several MasterfileBroker operations send and
' receive. Each request class stores values in properties, and its ToString joins them in a fixed
' order with no separators. Widths come from GetFixedLengthString, VarToQDBISignedNum,
' getFullYear, getCCYYMMDDStringFromDate and BooleanToHPYesNo. Each reply class does the reverse:
' its string constructor, or the matching Shared Parse, cuts the reply at fixed offsets and
' decodes numbers with QDBISignedNumToVar. Replies longer than SIZE are truncated, blank or
' Nothing replies leave values at 0 or Nothing, and decoding failures are swallowed. The classes
' share no state; offsets and widths must agree with the other end.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase.QSSHPNET
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Partial Public Class MasterfileBroker

    '-------------------------------------------------------------------------------
    ' AdjustItemCUPSurcharges PARAMETERS
    '-------------------------------------------------------------------------------
    Partial Public Class AdjustedAUPorValueGetParms


        ''' <summary>
        ''' Writes four unseparated fields: AdjustedQty and AdjustedValue as (9, 2) signed numbers,
        ''' AdjustedAUPorValue as (7, 4), and a one-character ComputationFlag. The receiver can
        ''' locate each field only by its offset, so changing one field's order or width moves every
        ''' field after it.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim value As New StringBuilder(SIZE)

            value.Append(VarToQDBISignedNum(Me.AdjustedQty, 9, 2))
            value.Append(VarToQDBISignedNum(Me.AdjustedValue, 9, 2))
            value.Append(VarToQDBISignedNum(Me.AdjustedAUPorValue, 7, 4))
            ' The flag slot is one character wide and uses "V" as its fill character, unlike the
            ' "0" and space fills used by every other text field in this file.
            value.Append(GetFixedLengthString(Me.ComputationFlag, 1, "V"c, True))

            Return value.ToString()
        End Function

        ''' <summary>
        ''' Sent with the (7, 4) pair that the AUP fields of the other requests also use, while the
        ''' quantity and value go out as (9, 2).
        ''' </summary>
        Public Property AdjustedAUPorValue() As Double
            Get
                Return Me._adjustedAUPorValue
            End Get
            Set(ByVal Value As Double)
                Me._adjustedAUPorValue = Value
            End Set
        End Property

        Public Property ComputationFlag() As String
            Get
                Return Me._computationFlag
            End Get
            Set(ByVal Value As String)
                Me._computationFlag = Value
            End Set
        End Property

        Public Property AdjustedValue() As Double
            Get
                Return Me._adjustedValue
            End Get
            Set(ByVal Value As Double)
                Me._adjustedValue = Value
            End Set
        End Property

        ''' <summary>
        ''' Written first, at offset 0, ahead of AdjustedValue at offset 12 when each (9, 2) number
        ''' takes the 12 characters the reply classes read back.
        ''' </summary>
        Public Property AdjustedQty() As Double
            Get
                Return Me._adjustedQty
            End Get
            Set(ByVal Value As Double)
                Me._adjustedQty = Value
            End Set
        End Property

    End Class

    '-------------------------------------------------------------------------------
    'AdjustItemCUPSurcharges_GetAdjustItemCUPSurcharge RETURN VALUES (ADJUSTED AUP OR VALUE)
    '-------------------------------------------------------------------------------
    Public Class AdjustedAUPorValueInfo

        ''' <summary>
        ''' Two 12-character signed numbers: NewAUP at offset 0 and NewCurrVal at offset 12.
        ''' </summary>
        Public Const SIZE As Integer = 24

        Private _newAUP As Double
        Private _newCurrVal As Double

        ''' <summary>
        ''' Nothing, empty or all-blank input leaves both values at 0, because VB's Trim returns an
        ''' empty string for Nothing. Longer input is cut to 24 characters, so trailing data is
        ''' ignored. A non-blank reply of 12 to 23 characters sets NewAUP, and then the second
        ''' Substring throws, leaving NewCurrVal at 0. A reply under 12 characters leaves both
        ''' values at 0.
        ''' </summary>
        Public Sub New(ByVal str As String)
            Me._newAUP = 0
            Me._newCurrVal = 0

            If Not String.IsNullOrEmpty(Trim(str)) Then
                If str.Length > SIZE Then str = str.Substring(0, SIZE)
                Try
                    ' The AUP is decoded with 4 as the second argument and the current value with
                    ' 2, the same place counts that such values carry when sent as (7, 4) and (9,
                    ' 2).
                    Me.NewAUP = Convert.ToDouble(QDBISignedNumToVar(str.Substring(0, 12), 4))
                    Me.NewCurrVal = Convert.ToDouble(QDBISignedNumToVar(str.Substring(12, 12), 2))
                Catch ex As Exception
                    ' do nothing -- properties keep their default values
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Shared shortcut for the string constructor. It always returns a new instance, never
        ''' Nothing, because the constructor catches its own parse failures.
        ''' </summary>
        Public Shared Function Parse(ByVal str As String) As AdjustedAUPorValueInfo
            Return New AdjustedAUPorValueInfo(str)
        End Function

        Public Property NewCurrVal() As Double
            Get
                Return Me._newCurrVal
            End Get
            Set(ByVal value As Double)
                Me._newCurrVal = value
            End Set
        End Property

        Public Property NewAUP() As Double
            Get
                Return Me._newAUP
            End Get
            Set(ByVal value As Double)
                Me._newAUP = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Request record holding a distribution code, warehouse number, year, stock number and AUP,
    ''' written in that order.
    ''' </summary>
    Public Class AdjustedCUPSurchargesGetParms

        ''' <summary>
        ''' 27 = 3 + 2 + 6 + 12 plus four characters, which is the width the SIZE totals in this
        ''' file leave for getFullYear's year. The value is used only as the StringBuilder's
        ''' starting capacity.
        ''' </summary>
        Public Const SIZE As Integer = 27

        Private _dist As String ' 3c
        Private _whNo As String  ' 2c
        Private _FY As String  ' 2c
        Private _stockNo As String  ' 6c
        Private _AUP As Double ' 11s7v4
        ''' <summary>
        ''' Values are stored exactly as given, with no checks. All padding and formatting happen
        ''' later in ToString.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal stockNo As String, ByVal aup As Double)

            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.StockNo = stockNo
            Me.AUP = aup

        End Sub

        ''' <summary>
        ''' The key fields use "0" as the fill character with False as the last argument. A short
        ''' key such as a four-character stock number is therefore filled with zeros, not spaces, to
        ''' its fixed width.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim value As New StringBuilder(SIZE)

            value.Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
            value.Append(GetFixedLengthString(Me.WhNo, 2, "0"c, False))
            ' FY goes through getFullYear rather than GetFixedLengthString, so its width is
            ' whatever that routine returns. Every SIZE in this file assumes four characters.
            value.Append(getFullYear(Me.FY))
            value.Append(GetFixedLengthString(Me.StockNo, 6, "0"c, False))
            ' AUP comes last, at offset 15, in the (7, 4) form that the 11s7v4 note on the field
            ' describes.
            value.Append(VarToQDBISignedNum(Me.AUP, 7, 4))

            Return value.ToString()
        End Function

        Public Property AUP() As Double
            Get
                Return Me._AUP
            End Get
            Set(ByVal Value As Double)
                Me._AUP = Value
            End Set
        End Property

        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(ByVal Value As String)
                Me._dist = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(ByVal Value As String)
                Me._FY = Value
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
    ''' Reply record made of five 12-character numbers, three 8-character numbers, three
    ''' 50-character texts, three 2-character texts and three more 12-character numbers: 60 + 24 +
    ''' 150 + 6 + 36 = 276.
    ''' </summary>
    Public Class AdjustedCUPSurchargesInfo

        ''' <summary>
        ''' Private, unlike the public SIZE of the other reply classes, so callers cannot read this
        ''' record width from the class.
        ''' </summary>
        Private Const SIZE As Integer = 276

        Private _CUP As Double
        Private _surcharge As Double


        Private _warehouseSurcharge As Double
        Private _stockClassSurcharge As Double
        Private _stockItemSurcharge As Double


        Private _warehouseSurchargePct As Double
        Private _stockClassSurchargePct As Double
        Private _stockItemSurchargePct As Double

        Private _warehouseAcctClass As String
        Private _stockClassAcctClass As String
        Private _stockItemAcctClass As String

        Private _warehouseAcctType As String
        Private _stockClassAcctType As String
        Private _stockItemAcctType As String

        Private _begInv As Double
        Private _begAUP As Double
        Private _begValue As Double

        ''' <summary>
        ''' Gives an empty result, with every number at 0 and every account class and type at
        ''' Nothing. This is the same state the string constructor starts from.
        ''' </summary>
        Public Sub New()

            Me._CUP = 0
            Me._surcharge = 0
            Me._warehouseSurcharge = 0
            Me._stockClassSurcharge = 0
            Me._stockItemSurcharge = 0
            Me._warehouseSurchargePct = 0
            Me._stockClassSurchargePct = 0
            Me._stockItemSurchargePct = 0
            Me._warehouseAcctClass = Nothing
            Me._stockClassAcctClass = Nothing
            Me._stockItemAcctClass = Nothing
            Me._warehouseAcctType = Nothing
            Me._stockClassAcctType = Nothing
            Me._stockItemAcctType = Nothing
            Me._begInv = 0
            Me._begAUP = 0
            Me._begValue = 0
        End Sub

        ''' <summary>
        ''' Resets every field first. A blank reply, or a failure before a field is reached, then
        ''' leaves that field at 0 or Nothing instead of an unset value.
        ''' </summary>
        Public Sub New(ByVal str As String)

            Me._CUP = 0
            Me._surcharge = 0
            Me._warehouseSurcharge = 0
            Me._stockClassSurcharge = 0
            Me._stockItemSurcharge = 0
            Me._warehouseSurchargePct = 0
            Me._stockClassSurchargePct = 0
            Me._stockItemSurchargePct = 0
            Me._warehouseAcctClass = Nothing
            Me._stockClassAcctClass = Nothing
            Me._stockItemAcctClass = Nothing
            Me._warehouseAcctType = Nothing
            Me._stockClassAcctType = Nothing
            Me._stockItemAcctType = Nothing
            Me._begInv = 0
            Me._begAUP = 0
            Me._begValue = 0

            ' Nothing, empty or whitespace-only replies skip parsing entirely. VB's Trim turns
            ' Nothing into an empty string, so no separate null check is needed.
            If Not String.IsNullOrEmpty(Trim(str)) Then
                ' Anything past 276 characters is dropped, but a shorter reply is not padded. For
                ' a 100-character reply, the eight numbers ending at offset 84 are set.
                ' WarehouseAcctClass then needs characters 84 to 133 and throws, so every later
                ' field keeps its default.
                If str.Length > SIZE Then str = str.Substring(0, SIZE)
                Try
                    ' The first five amounts sit 12 characters apart, at offsets 0, 12, 24, 36 and
                    ' 48, and are all decoded with 4 places.
                    Me.CUP = Convert.ToDouble(QDBISignedNumToVar(str.Substring(0, 12), 4))
                    Me.Surcharge = Convert.ToDouble(QDBISignedNumToVar(str.Substring(12, 12), 4))
                    Me.WarehouseSurcharge = Convert.ToDouble(QDBISignedNumToVar(str.Substring(24, 12), 4))
                    Me.StockClassSurcharge = Convert.ToDouble(QDBISignedNumToVar(str.Substring(36, 12), 4))
                    Me.StockItemSurcharge = Convert.ToDouble(QDBISignedNumToVar(str.Substring(48, 12), 4))
                    ' The three percentages are only 8 characters wide, at offsets 60, 68 and 76.
                    ' This matches the eight-character slots that the (3, 4) percentages take in
                    ' IssueBackPostingRequestParms.
                    Me.WarehouseSurchargePct = Convert.ToDouble(QDBISignedNumToVar(str.Substring(60, 8), 4))
                    Me.StockClassSurchargePct = Convert.ToDouble(QDBISignedNumToVar(str.Substring(68, 8), 4))
                    Me.StockItemSurchargePct = Convert.ToDouble(QDBISignedNumToVar(str.Substring(76, 8), 4))
                    ' Account classes are copied as raw 50-character slices at offsets 84, 134 and
                    ' 184 with no trimming, so any trailing padding in the reply stays in the
                    ' property value.
                    Me.WarehouseAcctClass = str.Substring(84, 50)
                    Me.StockClassAcctClass = str.Substring(134, 50)
                    Me.StockItemAcctClass = str.Substring(184, 50)
                    ' Account types are 2-character slices at offsets 234, 236 and 238, also
                    ' untrimmed, and they end exactly where the beginning figures start at 240.
                    Me.WarehouseAcctType = str.Substring(234, 2)
                    Me.StockClassAcctType = str.Substring(236, 2)
                    Me.StockItemAcctType = str.Substring(238, 2)
                    ' Beginning inventory, AUP and value sit at offsets 240, 252 and 264.
                    ' Inventory and value use 2 places and the AUP uses 4. Since 264 + 12 = 276,
                    ' the last slice ends exactly at SIZE.
                    Me.BegInv = Convert.ToDouble(QDBISignedNumToVar(str.Substring(240, 12), 2))
                    Me.BegAUP = Convert.ToDouble(QDBISignedNumToVar(str.Substring(252, 12), 4))
                    Me.BegValue = Convert.ToDouble(QDBISignedNumToVar(str.Substring(264, 12), 2))
                Catch ex As Exception
                    ' do nothing -- properties keep their default values
                End Try
            End If

        End Sub

        ''' <summary>
        ''' Equivalent to New(str). It never returns Nothing and never throws for short or malformed
        ''' input; only the fields reached before a failure are filled.
        ''' </summary>
        Public Shared Function Parse(ByVal str As String) As AdjustedCUPSurchargesInfo
            Return New AdjustedCUPSurchargesInfo(str)
        End Function

        Public Property BegAUP() As Double
            Get
                Return Me._begAUP
            End Get
            Set(ByVal Value As Double)
                Me._begAUP = Value
            End Set
        End Property

        Public Property BegInv() As Double
            Get
                Return Me._begInv
            End Get
            Set(ByVal Value As Double)
                Me._begInv = Value
            End Set
        End Property

        Public Property BegValue() As Double
            Get
                Return Me._begValue
            End Get
            Set(ByVal Value As Double)
                Me._begValue = Value
            End Set
        End Property

        Public Property CUP() As Double
            Get
                Return Me._CUP
            End Get
            Set(ByVal Value As Double)
                Me._CUP = Value
            End Set
        End Property

        Public Property StockClassAcctClass() As String
            Get
                Return Me._stockClassAcctClass
            End Get
            Set(ByVal Value As String)
                Me._stockClassAcctClass = Value
            End Set
        End Property

        Public Property StockClassAcctType() As String
            Get
                Return Me._stockClassAcctType
            End Get
            Set(ByVal Value As String)
                Me._stockClassAcctType = Value
            End Set
        End Property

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

        Public Property StockItemSurcharge() As Double
            Get
                Return Me._stockItemSurcharge
            End Get
            Set(ByVal Value As Double)
                Me._stockItemSurcharge = Value
            End Set
        End Property

        Public Property StockItemSurchargePct() As Double
            Get
                Return Me._stockItemSurchargePct
            End Get
            Set(ByVal Value As Double)
                Me._stockItemSurchargePct = Value
            End Set
        End Property

        Public Property Surcharge() As Double
            Get
                Return Me._surcharge
            End Get
            Set(ByVal Value As Double)
                Me._surcharge = Value
            End Set
        End Property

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

        Public Property WarehouseSurcharge() As Double
            Get
                Return Me._warehouseSurcharge
            End Get
            Set(ByVal Value As Double)
                Me._warehouseSurcharge = Value
            End Set
        End Property

        Public Property WarehouseSurchargePct() As Double
            Get
                Return Me._warehouseSurchargePct
            End Get
            Set(ByVal Value As Double)
                Me._warehouseSurchargePct = Value
            End Set
        End Property

    End Class

    '-------------------------------------------------------------------------------
    ' AdjustItemValue_DoPost PARAMETERS
    '-------------------------------------------------------------------------------
    Public Class AdjustedValueGetParms

        ''' <summary>
        ''' Two (9, 2) signed numbers of 12 characters each.
        ''' </summary>
        Public Const SIZE As Integer = 24

        Private _originalCurrVal As Double
        Private _adjustedCurrVal As Double
        
        ''' <summary>
        ''' The first argument, named begQty, is stored as OriginalCurrVal and the second as
        ''' AdjustedCurrVal. Argument order decides which of the two request slots each value lands
        ''' in.
        ''' </summary>
        Public Sub New(ByVal begQty As Double, ByVal adjVal As Double)

            Me._originalCurrVal = 0
            Me._adjustedCurrVal = 0
            
            Me.OriginalCurrVal = begQty
            Me.AdjustedCurrVal = adjVal

        End Sub

        ''' <summary>
        ''' Writes OriginalCurrVal at offset 0 and AdjustedCurrVal at offset 12. A caller that swaps
        ''' the constructor arguments therefore swaps the two fields in the request.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim value As New StringBuilder(SIZE)

            value.Append(VarToQDBISignedNum(Me.OriginalCurrVal, 9, 2))
            value.Append(VarToQDBISignedNum(Me.AdjustedCurrVal, 9, 2))

            Return value.ToString()
        End Function

        Public Property AdjustedCurrVal() As Double
            Get
                Return Me._adjustedCurrVal
            End Get
            Set(ByVal Value As Double)
                Me._adjustedCurrVal = Value
            End Set
        End Property

        Public Property OriginalCurrVal() As Double
            Get
                Return Me._originalCurrVal
            End Get
            Set(ByVal Value As Double)
                Me._originalCurrVal = Value
            End Set
        End Property

    End Class
    '-------------------------------------------------------------------------------
    'AdjustItemValue_DoPost RETURN VALUES
    '-------------------------------------------------------------------------------
    Public Class AdjustedValueInfo

        ''' <summary>
        ''' The reply is a single 12-character signed number, decoded with 2 places.
        ''' </summary>
        Public Const SIZE As Integer = 12
        Private _valueAdjustment As Double

        ''' <summary>
        ''' A reply of 12 characters or more yields ValueAdjustment from its first 12. A shorter
        ''' non-blank reply makes the slice throw and leaves 0, which reads the same as a real zero
        ''' adjustment.
        ''' </summary>
        Public Sub New(ByVal str As String)

            Me._valueAdjustment = 0

            If Not String.IsNullOrEmpty(Trim(str)) Then
                If str.Length > SIZE Then str = str.Substring(0, SIZE)
                Try
                    Me.ValueAdjustment = Convert.ToDouble(QDBISignedNumToVar(str.Substring(0, SIZE), 2))
                Catch ex As Exception
                    ' do nothing -- properties keep their default values
                End Try
            End If

        End Sub

        ''' <summary>
        ''' Shared shortcut for the string constructor; it always returns a new instance.
        ''' </summary>
        Public Shared Function Parse(ByVal str As String) As AdjustedValueInfo
            Return New AdjustedValueInfo(str)
        End Function

        Public Property ValueAdjustment() As Double
            Get
                Return Me._valueAdjustment
            End Get
            Set(ByVal Value As Double)
                Me._valueAdjustment = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Request record using the same 27-character key-and-AUP layout as
    ''' AdjustedCUPSurchargesGetParms, followed by TransferQty as a 12-character (9, 2) number: 27 +
    ''' 12 = 39.
    ''' </summary>
    Public Class NewAUPCUPGetParms

        Public Const SIZE As Integer = 39

        Private _dist As String ' 3c
        Private _whNo As String  ' 2c
        Private _FY As String  ' 2c
        Private _stockNo As String  ' 6c
        Private _fromAUP As Double ' 11s7v4
        ''' <summary>
        ''' Written after FromAUP, at offset 27, with two places rather than the four used for the
        ''' AUP.
        ''' </summary>
        Private _transferQty As Double

        ''' <summary>
        ''' Takes the keys, the starting AUP and the quantity, where xferQty becomes TransferQty.
        ''' Nothing is checked before ToString formats the values.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal stockNo As String, ByVal fromAUP As Double, ByVal xferQty As Double)

            Me._transferQty = 0

            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.StockNo = stockNo
            Me.FromAUP = fromAUP
            Me.TransferQty = xferQty

        End Sub

        ''' <summary>
        ''' Fields go out in the order distribution code, warehouse, year, stock number, FromAUP,
        ''' TransferQty. The first 27 characters therefore line up with the
        ''' AdjustedCUPSurchargesGetParms request, which puts its AUP in the same slot.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim value As New StringBuilder(SIZE)

            value.Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
            value.Append(GetFixedLengthString(Me.WhNo, 2, "0"c, False))
            value.Append(getFullYear(Me.FY))
            value.Append(GetFixedLengthString(Me.StockNo, 6, "0"c, False))
            value.Append(VarToQDBISignedNum(Me.FromAUP, 7, 4))
            value.Append(VarToQDBISignedNum(Me.TransferQty, 9, 2))

            Return value.ToString()
        End Function

        Public Property FromAUP() As Double
            Get
                Return Me._fromAUP
            End Get
            Set(ByVal Value As Double)
                Me._fromAUP = Value
            End Set
        End Property

        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(ByVal Value As String)
                Me._dist = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(ByVal Value As String)
                Me._FY = Value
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

        Public Property TransferQty() As Double
            Get
                Return Me._transferQty
            End Get
            Set(ByVal Value As Double)
                Me._transferQty = Value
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

    '-------------------------------------------------------------------------------
    'NewAUPCUP_GetNewAUPCUP RETURN VALUES
    '-------------------------------------------------------------------------------
    Public Class NewAUPCUPInfo

        ''' <summary>
        ''' Two 12-character numbers: NewAUP at offset 0 and NewCUP at offset 12. Both are decoded
        ''' with 4 places, whereas the second field of AdjustedAUPorValueInfo uses 2.
        ''' </summary>
        Public Const SIZE As Integer = 24

        Private _newAUP As Double
        Private _newCUP As Double

        ''' <summary>
        ''' Follows the same rules as the other reply classes. Blank input leaves both values at 0,
        ''' long input is cut to 24 characters, and a reply of 12 to 23 characters sets only NewAUP
        ''' before the second slice throws.
        ''' </summary>
        Public Sub New(ByVal str As String)

            Me._newAUP = 0
            Me._newCUP = 0

            If Not String.IsNullOrEmpty(Trim(str)) Then
                If str.Length > SIZE Then str = str.Substring(0, SIZE)
                Try
                    Me.NewAUP = Convert.ToDouble(QDBISignedNumToVar(str.Substring(0, 12), 4))
                    Me.NewCUP = Convert.ToDouble(QDBISignedNumToVar(str.Substring(12, 12), 4))
                Catch ex As Exception
                    ' do nothing -- properties keep their default values
                End Try
            End If

        End Sub

        ''' <summary>
        ''' Shared shortcut for the string constructor; it never returns Nothing.
        ''' </summary>
        Public Shared Function Parse(ByVal str As String) As NewAUPCUPInfo
            Return New NewAUPCUPInfo(str)
        End Function

        Public Property NewCUP() As Double
            Get
                Return Me._newCUP
            End Get
            Set(ByVal Value As Double)
                Me._newCUP = Value
            End Set
        End Property

        Public Property NewAUP() As Double
            Get
                Return Me._newAUP
            End Get
            Set(ByVal Value As Double)
                Me._newAUP = Value
            End Set
        End Property

    End Class

    '-------------------------------------------------------------------------------
    ' CancelOrderItem_DeleteOrderItem PARAMETERS
    '-------------------------------------------------------------------------------
    Public Class CancelOrderItemRequestParms

        ''' <summary>
        ''' 50 characters: 3 distribution code, 2 warehouse, 4 year, 6 order, 4 line and 6 stock
        ''' make a 25-character key, followed by 12 for the cancel quantity, 12 for the unit price
        ''' and 1 for the back-order flag.
        ''' </summary>
        Public Const SIZE As Integer = 50

        Private _dist As String
        Private _whNo As String
        Private _FY As String
        Private _orderNo As String
        Private _lineNo As String
        Private _stockNo As String
        Private _cancelQty As Double
        Private _unitPrice As Double
        ''' <summary>
        ''' Sent as the single last character of the record, rendered by BooleanToHPYesNo.
        ''' </summary>
        Private _adjustBackOrders As Boolean

        ''' <summary>
        ''' The skNo argument becomes StockNo. The quantity and price are stored unrounded; their
        ''' precision is fixed only when ToString formats them.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal orderNo As String, ByVal lineNo As String, ByVal skNo As String, ByVal cancelQty As Double, ByVal unitPrice As Double, ByVal adjustBackOrders As Boolean)

            Me._cancelQty = 0
            Me._unitPrice = 0

            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.OrderNo = orderNo
            Me.LineNo = lineNo
            Me.StockNo = skNo
            Me.CancelQty = cancelQty
            Me.UnitPrice = unitPrice
            Me.AdjustBackOrders = adjustBackOrders

        End Sub

        ''' <summary>
        ''' Adds order and line numbers to the usual key, both zero-filled like the other keys. Then
        ''' come CancelQty as (9, 2) at offset 25, UnitPrice as (7, 4) at offset 37, and the flag at
        ''' offset 49.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim value As New StringBuilder(SIZE)

            value.Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
            value.Append(GetFixedLengthString(Me.WhNo, 2, "0"c, False))
            value.Append(getFullYear(Me.FY))
            value.Append(GetFixedLengthString(Me.OrderNo, 6, "0"c, False))
            value.Append(GetFixedLengthString(Me.LineNo, 4, "0"c, False))
            value.Append(GetFixedLengthString(Me.StockNo, 6, "0"c, False))
            value.Append(VarToQDBISignedNum(Me.CancelQty, 9, 2))
            value.Append(VarToQDBISignedNum(Me.UnitPrice, 7, 4))
            ' BooleanToHPYesNo is called with False as its second argument, and its result fills
            ' the 50th character.
            value.Append(BooleanToHPYesNo(Me.AdjustBackOrders, False))

            Return value.ToString()
        End Function

        Public Property AdjustBackOrders() As Boolean
            Get
                Return Me._adjustBackOrders
            End Get
            Set(ByVal Value As Boolean)
                Me._adjustBackOrders = Value
            End Set
        End Property

        Public Property CancelQty() As Double
            Get
                Return Me._cancelQty
            End Get
            Set(ByVal Value As Double)
                Me._cancelQty = Value
            End Set
        End Property

        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(ByVal Value As String)
                Me._dist = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(ByVal Value As String)
                Me._FY = Value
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

        Public Property LineNo() As String
            Get
                Return Me._lineNo
            End Get
            Set(ByVal Value As String)
                Me._lineNo = Value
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

        Public Property UnitPrice() As Double
            Get
                Return Me._unitPrice
            End Get
            Set(ByVal Value As Double)
                Me._unitPrice = Value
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
    ''' 76 characters: the same 25-character order-line key as CancelOrderItemRequestParms, then a
    ''' 12-character quantity, a 30-character reason, an 8-character date and a 1-character flag (25
    ''' + 12 + 30 + 8 + 1).
    ''' </summary>
    Public Class AdjustOrderItemBackOrderRequestParms

        Public Const SIZE As Integer = 76

        Private _dist As String
        Private _whNo As String
        Private _FY As String
        Private _orderNo As String
        Private _lineNo As String
        Private _stockNo As String
        Private _adjQty As Double
        Private _adjReason As String
        ''' <summary>
        ''' Formatted by getCCYYMMDDStringFromDate into the 8 characters that the SIZE total leaves
        ''' for it. Being a DateTime, it always holds some value to format.
        ''' </summary>
        Private _adjDate As DateTime
        Private _adjFlag As String

        ''' <summary>
        ''' The skNo argument becomes StockNo. The other arguments map by name and are stored
        ''' without checks.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal orderNo As String, ByVal lineNo As String, ByVal skNo As String, ByVal adjQty As Double, ByVal adjReason As String, ByVal adjDate As DateTime, ByVal adjFlag As String)

            Me._adjQty = 0

            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.OrderNo = orderNo
            Me.LineNo = lineNo
            Me.StockNo = skNo
            Me.AdjQty = adjQty
            Me.AdjReason = adjReason
            Me.AdjDate = adjDate
            Me.AdjFlag = adjFlag

        End Sub

        ''' <summary>
        ''' The key fields are zero-filled. AdjReason and AdjFlag use a space fill with True as the
        ''' last argument, the pattern this file uses for free text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim value As New StringBuilder(SIZE)

            value.Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
            value.Append(GetFixedLengthString(Me.WhNo, 2, "0"c, False))
            value.Append(getFullYear(Me.FY))
            value.Append(GetFixedLengthString(Me.OrderNo, 6, "0"c, False))
            value.Append(GetFixedLengthString(Me.LineNo, 4, "0"c, False))
            value.Append(GetFixedLengthString(Me.StockNo, 6, "0"c, False))
            ' AdjQty is written at offset 25 as (9, 2), so the reason starts at 37, the date at 67
            ' and the flag at 75.
            value.Append(VarToQDBISignedNum(Me.AdjQty, 9, 2))
            ' The reason is fixed at 30 characters; the other end sees only what fits in that
            ' slot.
            value.Append(GetFixedLengthString(Me.AdjReason, 30, " "c, True))
            value.Append(getCCYYMMDDStringFromDate(Me.AdjDate))
            ' A single space-filled character, so an empty AdjFlag still takes up its slot and
            ' keeps the record at 76 characters.
            value.Append(GetFixedLengthString(Me.AdjFlag, 1, " "c, True))

            Return value.ToString()
        End Function

        Public Property AdjDate() As DateTime
            Get
                Return Me._adjDate
            End Get
            Set(ByVal Value As DateTime)
                Me._adjDate = Value
            End Set
        End Property

        Public Property AdjFlag() As String
            Get
                Return Me._adjFlag
            End Get
            Set(ByVal Value As String)
                Me._adjFlag = Value
            End Set
        End Property

        Public Property AdjQty() As Double
            Get
                Return Me._adjQty
            End Get
            Set(ByVal Value As Double)
                Me._adjQty = Value
            End Set
        End Property

        Public Property AdjReason() As String
            Get
                Return Me._adjReason
            End Get
            Set(ByVal Value As String)
                Me._adjReason = Value
            End Set
        End Property

        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(ByVal Value As String)
                Me._dist = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(ByVal Value As String)
                Me._FY = Value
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

        Public Property LineNo() As String
            Get
                Return Me._lineNo
            End Get
            Set(ByVal Value As String)
                Me._lineNo = Value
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

    '-------------------------------------------------------------------------------
    ' DeleteOrder PARAMETERS
    '-------------------------------------------------------------------------------
    Public Class DeleteOrderRequestParms

        ''' <summary>
        ''' 15 = 3 + 2 + 4 + 6: only the order key, with no line number, stock number or amounts.
        ''' </summary>
        Public Const SIZE As Integer = 15

        Private _dist As String
        Private _whNo As String
        Private _FY As String
        Private _orderNo As String

        ''' <summary>
        ''' Stores the four keys as given; they are formatted only by ToString.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal orderNo As String)

            Me.Dist = dist
            Me.WhNo = whNo
            Me.FY = fy
            Me.OrderNo = orderNo

        End Sub

        ''' <summary>
        ''' Uses the same zero-filled key layout as the other order requests, stopping after the
        ''' order number.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim value As New StringBuilder(SIZE)

            value.Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
            value.Append(GetFixedLengthString(Me.WhNo, 2, "0"c, False))
            value.Append(getFullYear(Me.FY))
            value.Append(GetFixedLengthString(Me.OrderNo, 6, "0"c, False))

            Return value.ToString()
        End Function

        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(ByVal Value As String)
                Me._dist = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(ByVal Value As String)
                Me._FY = Value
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

        Public Property WhNo() As String
            Get
                Return Me._whNo
            End Get
            Set(ByVal Value As String)
                Me._whNo = Value
            End Set
        End Property

    End Class

    '-------------------------------------------------------------------------------
    'IssueBackPosting_GetIssueBackPosting PARAMETERS
    '-------------------------------------------------------------------------------
    Partial Public Class IssueBackPostingRequestParms

        ''' <summary>
        ''' In ToString, the warehouse, issue and line numbers are space-filled, while the matching
        ''' keys in the other request classes are zero-filled.
        ''' </summary>
        Private _dist As String
        Private _WH As String
        Private _FY As String
        Private _issueNo As String
        Private _lineNo As String
        Private _issueDate As System.DateTime
        Private _siteNo As String
        Private _qtyIssueBacked As Double
        Private _qtyBackIssued As Double
        Private _qtyBackIssuesRcd As Double
        Private _backIssueDate As System.DateTime
        Private _issueItemAcctClass As String
        Private _skNo As String
        Private _skDesc As String
        Private _UOI As String
        Private _unitPrice As Double
        Private _surcharge As Double
        Private _calCUPFlag As String
        Private _surchargeAcctFlag As String
        Private _WHSCPct As Double
        Private _SCSCPct As Double
        Private _SKSCPct As Double
        Private _WHAcctClass As String
        Private _SCAcctClass As String
        Private _SKAcctClass As String

        ''' <summary>
        ''' 381 is the sum of every field width written by ToString, ending with three 50-character
        ''' account classes. It is Shared ReadOnly rather than Const but serves only as the
        ''' StringBuilder capacity.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 381

        ''' <summary>
        ''' Private, so code outside the class can create an instance only through the keyed
        ''' constructor.
        ''' </summary>
        Private Sub New()
            Me._dist = Nothing
            Me._WH = Nothing
            Me._FY = Nothing
            Me._issueNo = Nothing
            Me._lineNo = Nothing
            Me._siteNo = Nothing
            Me._qtyIssueBacked = 0
            Me._qtyBackIssued = 0
            Me._qtyBackIssuesRcd = 0
            Me._skNo = Nothing
            Me._UOI = Nothing
            Me._unitPrice = 0
            Me._surcharge = 0
            Me._WHSCPct = 0
            Me._SCSCPct = 0
            Me._SKSCPct = 0
        End Sub

        ''' <summary>
        ''' Sets only the five keys; the quantities, price, surcharge and percentages start at 0.
        ''' The two dates keep DateTime's default value unless they are assigned before ToString is
        ''' called.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal issueNo As String, ByVal lineNo As String)

            Me._dist = Nothing
            Me._WH = Nothing
            Me._FY = Nothing
            Me._issueNo = Nothing
            Me._lineNo = Nothing
            Me._siteNo = Nothing
            Me._qtyIssueBacked = 0
            Me._qtyBackIssued = 0
            Me._qtyBackIssuesRcd = 0
            Me._skNo = Nothing
            Me._UOI = Nothing
            Me._unitPrice = 0
            Me._surcharge = 0
            Me._WHSCPct = 0
            Me._SCSCPct = 0
            Me._SKSCPct = 0

            Me.Dist = dist
            Me.WH = wh
            Me.FY = fy
            Me.IssueNo = issueNo
            Me.LineNo = lineNo

        End Sub

        ''' <summary>
        ''' Builds the record field by field. Dist keeps the zero fill used elsewhere, while the
        ''' warehouse, issue, line, site and all text fields use a space fill with True. Quantities
        ''' use (9, 2), prices (7, 4) and percentages (3, 4).
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim value As New StringBuilder(SIZE)

            value.Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
            value.Append(GetFixedLengthString(Me.WH, 2, " "c, True))
            value.Append(getFullYear(Me.FY))
            value.Append(GetFixedLengthString(Me.IssueNo, 6, " "c, True))
            value.Append(GetFixedLengthString(Me.LineNo, 4, " "c, True))
            ' Both dates go through getCCYYMMDDStringFromDate, so an IssueDate or BackIssueDate
            ' that was never set is formatted from DateTime's default value.
            value.Append(getCCYYMMDDStringFromDate(Me.IssueDate))
            value.Append(GetFixedLengthString(Me.SiteNo, 4, " "c, True))
            ' With a four-character year, the three quantities fall at offsets 31, 43 and 55, and
            ' BackIssueDate follows at 67.
            value.Append(VarToQDBISignedNum(Me.QtyIssueBacked, 9, 2))
            value.Append(VarToQDBISignedNum(Me.QtyBackIssued, 9, 2))
            value.Append(VarToQDBISignedNum(Me.QtyBackIssuesRcd, 9, 2))
            value.Append(getCCYYMMDDStringFromDate(Me.BackIssueDate))
            ' IssueItemAcctClass starts at 75. It is followed by the stock number at 125, the
            ' 40-character description at 131 and the unit of issue at 171.
            value.Append(GetFixedLengthString(Me.IssueItemAcctClass, 50, " "c, True))
            value.Append(GetFixedLengthString(Me.SkNo, 6, " "c, True))
            value.Append(GetFixedLengthString(Me.SkDesc, 40, " "c, True))
            value.Append(GetFixedLengthString(Me.UOI, 8, " "c, True))
            ' UnitPrice at offset 179 and Surcharge at 191 take 12 characters each. The two
            ' 2-character flags follow at 203 and 205.
            value.Append(VarToQDBISignedNum(Me.UnitPrice, 7, 4))
            value.Append(VarToQDBISignedNum(Me.Surcharge, 7, 4))
            value.Append(GetFixedLengthString(Me.CalCUPFlag, 2, " "c, True))
            value.Append(GetFixedLengthString(Me.SurchargeAcctFlag, 2, " "c, True))
            ' Each percentage is (3, 4), eight characters wide, at offsets 207, 215 and 223. This
            ' is the same width AdjustedCUPSurchargesInfo reads its percentages with.
            value.Append(VarToQDBISignedNum(Me.WHSCPct, 3, 4))
            value.Append(VarToQDBISignedNum(Me.SCSCPct, 3, 4))
            value.Append(VarToQDBISignedNum(Me.SKSCPct, 3, 4))
            ' The three 50-character account classes start at 231, 281 and 331 and end the record
            ' at 381.
            value.Append(GetFixedLengthString(Me.WHAcctClass, 50, " "c, True))
            value.Append(GetFixedLengthString(Me.SCAcctClass, 50, " "c, True))
            value.Append(GetFixedLengthString(Me.SKAcctClass, 50, " "c, True))

            Return value.ToString()
        End Function

        ''' <summary>
        ''' Written at offset 67 as eight date characters.
        ''' </summary>
        Public Property BackIssueDate() As System.DateTime
            Get
                Return Me._backIssueDate
            End Get
            Set(ByVal Value As System.DateTime)
                Me._backIssueDate = Value
            End Set
        End Property

        ''' <summary>
        ''' Written as a 2-character, space-filled field at offset 203.
        ''' </summary>
        Public Property CalCUPFlag() As String
            Get
                Return Me._calCUPFlag
            End Get
            Set(ByVal Value As String)
                Me._calCUPFlag = Value
            End Set
        End Property

        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(ByVal Value As String)
                Me._dist = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(ByVal Value As String)
                Me._FY = Value
            End Set
        End Property

        ''' <summary>
        ''' Written at offset 19, immediately after the line number.
        ''' </summary>
        Public Property IssueDate() As System.DateTime
            Get
                Return Me._issueDate
            End Get
            Set(ByVal Value As System.DateTime)
                Me._issueDate = Value
            End Set
        End Property

        ''' <summary>
        ''' Written as a 50-character, space-filled field at offset 75.
        ''' </summary>
        Public Property IssueItemAcctClass() As String
            Get
                Return Me._issueItemAcctClass
            End Get
            Set(ByVal Value As String)
                Me._issueItemAcctClass = Value
            End Set
        End Property

        Public Property IssueNo() As String
            Get
                Return Me._issueNo
            End Get
            Set(ByVal Value As String)
                Me._issueNo = Value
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

        ''' <summary>
        ''' Written second of the three quantities, at offset 43.
        ''' </summary>
        Public Property QtyBackIssued() As Double
            Get
                Return Me._qtyBackIssued
            End Get
            Set(ByVal Value As Double)
                Me._qtyBackIssued = Value
            End Set
        End Property

        ''' <summary>
        ''' Written third of the three quantities, at offset 55.
        ''' </summary>
        Public Property QtyBackIssuesRcd() As Double
            Get
                Return Me._qtyBackIssuesRcd
            End Get
            Set(ByVal Value As Double)
                Me._qtyBackIssuesRcd = Value
            End Set
        End Property

        ''' <summary>
        ''' Written first of the three quantities, at offset 31, even though it is declared after
        ''' the other two.
        ''' </summary>
        Public Property QtyIssueBacked() As Double
            Get
                Return Me._qtyIssueBacked
            End Get
            Set(ByVal Value As Double)
                Me._qtyIssueBacked = Value
            End Set
        End Property

    End Class

End Class

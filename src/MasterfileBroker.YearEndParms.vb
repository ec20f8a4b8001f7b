' Converts between fixed-width strings and typed objects for fiscal-year and year-end record-count
' lookups, issue-approval search and update, and receipt calculations. Parameter classes build
' their string in ToString by appending padded fields in a fixed order. Result classes slice an
' input string at fixed offsets in their constructors, and Parse is a shorthand for those
' constructors. YearEndRecCountInfo reads two YearEndRecordCountDef blocks and maps its warning
' codes onto a shared message table. The order and widths of fields form the layout, so changing
' one field shifts every field after it.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORStoresNetWrapper = qssnetwcfserviceswrapper.TELTANORStoresNetWrapper
Imports System.Text
Partial Public Class MasterfileBroker

    ''' <summary>
    ''' Builds a five-character key: the district is padded to 3 characters with '0' and the
    ''' warehouse number to 2 characters with '0', in that order.
    ''' </summary>
    Public Class OpenFYInfoGetParms
        Public Const SIZE As Integer = 5
        Public Sub New(ByVal dist As String, ByVal whNo As String)
            Me.Dist = dist
            Me.WhNo = whNo
        End Sub
        Public Property Dist As String
        Public Property WhNo As String
        Public Overrides Function ToString() As String
            ' SIZE only sets the builder's starting capacity (3 + 2). It does not cut off or check
            ' the result.
            Dim s As StringBuilder = New StringBuilder(SIZE)
            s.Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
            s.Append(GetFixedLengthString(Me.WhNo, 2, "0"c, False))
            Return s.ToString
        End Function
    End Class
    ''' <summary>
    ''' Reads a string of up to 10 characters: a 2-character count of open years, then up to two
    ''' 4-character years. Fields the string does not reach keep their defaults, so NoOfOpenFY stays
    ''' 0 and FY1 and FY2 stay Nothing.
    ''' </summary>
    Public Class OpenFYInfo
        Private Const SIZE As Integer = 10
        Public Sub New()
        End Sub
        Public Sub New(ByVal str As String)
            ' VB's Trim turns Nothing into an empty string, so both Nothing and blank input leave
            ' every property at its default. The length check below uses the untrimmed string.
            If (Not String.IsNullOrEmpty(Trim(str))) Then
                If (str.Length > SIZE) Then
                    str = str.Substring(0, SIZE)
                End If
                ' Substring throws when the string is shorter than an offset being read. The catch
                ' ends parsing quietly, and any properties already set keep their values.
                Try
                    Dim openFYText As String = str.Substring(0, 2)
                    Dim ret As Integer
                    ' A count that is not a number parses to 0, and the constructor returns before
                    ' any year is read.
                    Integer.TryParse(openFYText, Me.NoOfOpenFY)
                    If (Me.NoOfOpenFY = 0) Then
                        Return
                    End If
                    ' first year
                    ret = 0
                    ' Characters 2 to 5 hold the first year. For "0220232024" the count is 2, FY1
                    ' is "2023" and FY2 is "2024". Going through Integer drops leading zeros, and
                    ' a value of 0 or one that does not parse leaves FY1 as Nothing.
                    Integer.TryParse(str.Substring(2, 4), ret)
                    If (ret > 0) Then
                        Me.FY1 = ret.ToString()
                    End If
                    ' With a count of 1, and also with a negative count such as "-1", only FY1 is
                    ' read.
                    If (Me.NoOfOpenFY < 2) Then
                        Return
                    End If
                    ' ret can be reused here without resetting it, because Integer.TryParse sets
                    ' its result to 0 when parsing fails.
                    Integer.TryParse(str.Substring(6, 4), ret)
                    If (ret > 0) Then
                        Me.FY2 = ret.ToString()
                    End If
                Catch ex As Exception
                    ' do nothing
                End Try
            End If
        End Sub

        Public Shared Function Parse(ByVal str As String) As OpenFYInfo
            Return New OpenFYInfo(str)
        End Function

        Public Property FY1 As String
        Public Property FY2 As String
        Public Property NoOfOpenFY As Integer

    End Class

    ''' <summary>
    ''' Holds ten record counts read from a 100-character block. Each count takes 10 characters, in
    ''' the order the assignments below follow.
    ''' </summary>
    Public Class YearEndRecordCountDef
        Private Const SIZE As Integer = 100

        Public Sub New()
        End Sub
        Public Sub New(ByVal str As String)
            ' Input shorter than 100 characters leaves every count at 0 rather than parsing part
            ' of it. Longer input is cut to 100 characters. This constructor has no Try of its
            ' own, so a conversion failure goes back to the caller.
            If (Not String.IsNullOrEmpty(str) AndAlso str.Length >= SIZE) Then
                If (str.Length > SIZE) Then
                    str = str.Substring(0, SIZE)
                End If
                Me.StoresSystem = Convert.ToDouble(QDBISignedNumToVar(str.Substring(0, 10), 0))
                Me.WHSite = Convert.ToDouble(QDBISignedNumToVar(str.Substring(10, 10), 0))
                Me.StockSite = Convert.ToDouble(QDBISignedNumToVar(str.Substring(20, 10), 0))
                Me.Stock = Convert.ToDouble(QDBISignedNumToVar(str.Substring(30, 10), 0))
                Me.SkPosBegBalance = Convert.ToDouble(QDBISignedNumToVar(str.Substring(40, 10), 0))
                Me.SkPosEndBalance = Convert.ToDouble(QDBISignedNumToVar(str.Substring(50, 10), 0))
                Me.SkNegBegBalance = Convert.ToDouble(QDBISignedNumToVar(str.Substring(60, 10), 0))
                Me.SkNegEndBalance = Convert.ToDouble(QDBISignedNumToVar(str.Substring(70, 10), 0))
                Me.SkZeroBegBalance = Convert.ToDouble(QDBISignedNumToVar(str.Substring(80, 10), 0))
                Me.SkZeroEndBalance = Convert.ToDouble(QDBISignedNumToVar(str.Substring(90, 10), 0))
            End If
        End Sub

        Public Property SkNegBegBalance As Double
        Public Property SkNegEndBalance As Double
        Public Property SkPosBegBalance As Double
        Public Property SkPosEndBalance As Double
        Public Property SkZeroBegBalance As Double
        Public Property SkZeroEndBalance As Double
        Public Property Stock As Double
        Public Property StockSite As Double
        Public Property StoresSystem As Double
        Public Property WHSite As Double
    End Class

    ''' <summary>
    ''' Reads a 219-character record: district (3), warehouse (2), from-year (4), to-year (4), a
    ''' 100-character count block for each year, then three 2-character warning codes
    ''' (3+2+4+4+100+100+6 = 219).
    ''' </summary>
    Public Class YearEndRecCountInfo
        Private Const SIZE As Integer = 219

        Public Sub New()
        End Sub
        Public Sub New(ByVal str As String)
            If (Not String.IsNullOrEmpty(Trim(str))) Then
                If (str.Length > SIZE) Then
                    str = str.Substring(0, SIZE)
                End If
                ' A record that is too short makes Substring throw partway through. The catch
                ' keeps whatever was assigned up to that point, so FromYearDef or ToYearDef can
                ' stay Nothing.
                Try
                    Me.Dist = str.Substring(0, 3)
                    Me.WhNo = str.Substring(3, 2)
                    Me.FromYear = str.Substring(5, 4)
                    Me.ToYear = str.Substring(9, 4)
                    ' The from-year block covers characters 13 to 112 and the to-year block covers
                    ' 113 to 212. Each block is parsed by YearEndRecordCountDef, which gives all
                    ' zeros if its slice is shorter than 100 characters.
                    Me.FromYearDef = New YearEndRecordCountDef(str.Substring(13, 100))
                    Me.ToYearDef = New YearEndRecordCountDef(str.Substring(113, 100))
                    ' Warning code i applies to step i + 1. GetWarningMessage looks codes up by
                    ' that step number.
                    Me.WarningCodes(0) = str.Substring(213, 2)
                    Me.WarningCodes(1) = str.Substring(215, 2)
                    Me.WarningCodes(2) = str.Substring(217, 2)
                Catch ex As Exception
                    ' do nothing
                End Try
            End If
        End Sub

        Public Shared Function Parse(ByVal str As String) As YearEndRecCountInfo
            Return New YearEndRecCountInfo(str)
        End Function


        Public Property Dist As String
        Public Property FromYear As String
        Public Property FromYearDef As YearEndRecordCountDef
        Public Property ToYear As String
        Public Property ToYearDef As YearEndRecordCountDef
        ''' <summary>
        ''' Always starts with three empty slots (upper bound 2), one for each step read by the
        ''' constructor.
        ''' </summary>
        Public Property WarningCodes As String() = New String(2) {}
        Public Property WhNo As String

        ''' <summary>
        ''' The row is the step number minus 1 and the column is the numeric warning code from 0 to
        ''' 3. A Nothing entry means no message. Column 0 is Nothing in every row, so code "00" or a
        ''' missing code gives no warning.
        ''' </summary>
        Public Shared WarningCodeMsg(,) As String = { _
            {Nothing, "There are records in one or more files in FY (to)", "Record counts in FY (to) match FY (fr) -- Step 1 has likely been run.", Nothing}, _
            {Nothing, "Records do not exist in FY (to) -- Has step 1 been run?", Nothing, Nothing}, _
            {Nothing, "TNo master file records exist in FY (to) and Generate Records has not been selected. This will have no effect.", "Warehouse Parameter record does not exist for FY (to). You must generate records to create it.", "There are no stock records in FY (to) and Generate Records is not selected. Please review your actions."} _
        }

        ' to replace the fy holder (to) with year
        ' and fy holder (fr) with year
        Public Function GetWarningMessage(ByVal stepCode As Integer) As String
            ' Returns Nothing when stepCode is 0 or less. Example: WarningCodes(0) = "02", ToYear
            ' = "2024" and FromYear = "2023", so step 1 selects row 0, column 2 and returns
            ' "Record counts in FY 2024 match FY 2023 -- Step 1 has likely been run."
            Try
                If (stepCode <= 0) Then
                    Return Nothing
                End If
                Dim validationCode As Integer = 0
                ' If the code is Nothing or not numeric, it stays 0, which selects the empty
                ' column 0.
                Integer.TryParse(Me.WarningCodes(stepCode - 1), validationCode)
                Dim msg As String = MasterfileBroker.YearEndRecCountInfo.WarningCodeMsg(stepCode - 1, validationCode)
                If (msg IsNot Nothing) Then
                    msg = msg.Replace("(to)", Me.ToYear)
                    msg = msg.Replace("(fr)", Me.FromYear)
                End If
                Return msg
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Gives the same result as GetWarningMessage(3): it reads the third warning code against
        ''' the third row of the table.
        ''' </summary>
        Public Function GetGenericRecordWarningMessage() As String
            Try
                Dim validationCode As Integer = 0
                Integer.TryParse(Me.WarningCodes(2), validationCode)
                Dim msg As String = MasterfileBroker.YearEndRecCountInfo.WarningCodeMsg(2, validationCode)
                If (msg IsNot Nothing) Then
                    msg = msg.Replace("(to)", Me.ToYear)
                    msg = msg.Replace("(fr)", Me.FromYear)
                End If
                Return msg
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Returns a 2×10 array. Row 0 holds the from-year counts and row 1 the to-year counts,
        ''' with columns in the same order as the 10-character fields of YearEndRecordCountDef. Both
        ''' definitions must be set; after the parameterless constructor, or a record too short to
        ''' reach them, they are still Nothing.
        ''' </summary>
        Public Function GetRecordCountTable() As Double(,)
            Return New Double(,) { _
                            {Me.FromYearDef.StoresSystem, Me.FromYearDef.WHSite, Me.FromYearDef.StockSite, Me.FromYearDef.Stock, Me.FromYearDef.SkPosBegBalance, Me.FromYearDef.SkPosEndBalance, Me.FromYearDef.SkNegBegBalance, Me.FromYearDef.SkNegEndBalance, Me.FromYearDef.SkZeroBegBalance, Me.FromYearDef.SkZeroEndBalance}, _
                            {Me.ToYearDef.StoresSystem, Me.ToYearDef.WHSite, Me.ToYearDef.StockSite, Me.ToYearDef.Stock, Me.ToYearDef.SkPosBegBalance, Me.ToYearDef.SkPosEndBalance, Me.ToYearDef.SkNegBegBalance, Me.ToYearDef.SkNegEndBalance, Me.ToYearDef.SkZeroBegBalance, Me.ToYearDef.SkZeroEndBalance}}
        End Function

    End Class
    ''' <summary>
    ''' Builds a 13-character key (3 + 2 + 4 + 4): district and warehouse padded with '0', then both
    ''' years.
    ''' </summary>
    Public Class YearEndRecCountInfoGetParms
        Public Const SIZE As Integer = 13
        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fromYear As String, ByVal toYear As String)
            Me.Dist = dist
            Me.WhNo = whNo
            Me.FromYear = fromYear
            Me.ToYear = toYear
        End Sub

        Public Overrides Function ToString() As String
            Dim s As StringBuilder = New StringBuilder(YearEndRecCountInfoGetParms.SIZE)

            s.Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
            s.Append(GetFixedLengthString(Me.WhNo, 2, "0"c, False))
            ' Each year goes through getFullYear before it is appended, and the from-year comes
            ' before the to-year.
            s.Append(getFullYear(Me.FromYear))
            s.Append(getFullYear(Me.ToYear))

            Return s.ToString
        End Function

        Public Property Dist As String
        Public Property FromYear As String
        Public Property ToYear As String
        Public Property WhNo As String
    End Class

    ''' <summary>
    ''' Builds the search string: district, warehouse, fiscal year, a date range, an issue range,
    ''' three pending flags, three approved flags, a site flag, ten site numbers and a sort flag, in
    ''' that order.
    ''' </summary>
    Public Class IssueApprovalsSearchParms
        Private Const SIZE As Integer = 85
        Public Sub New(ByVal wh As String, ByVal fy As String)
            ' The array sizes (3, 3 and 10 elements) match the loops in ToString. An array swapped
            ' in later through a property must have at least as many elements, or ToString throws.
            ReDim PendingStatusSelection(2)
            ReDim ApprovedStatusSelection(2)
            ReDim SiteNumbers(9)
            WarehouseNo = wh
            Me.FY = fy
        End Sub

        Public Overrides Function ToString() As String
            Dim s As StringBuilder = New StringBuilder(SIZE)
            With s
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                ' The warehouse is padded with spaces, while the district uses '0' with the other
                ' flag value.
                .Append(GetFixedLengthString(WarehouseNo, 2, " "c, True))
                .Append(getFullYear(FY))
                ' A zero date is sent as 8 spaces, so an empty bound still takes up its full
                ' width. Other dates go through getCCYYMMDDStringFromDate.
                If isZeroDate(FromDate) Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(FromDate))
                End If
                If isZeroDate(ToDate) Then
                    .Append(Space(8))
                Else
                    .Append(getCCYYMMDDStringFromDate(ToDate))
                End If
                .Append(GetFixedLengthString(FromIssue, 6, " "c, True))
                .Append(GetFixedLengthString(ToIssue, 6, " "c, True))
                'pending
                For i As Integer = 0 To 2
                    ' Each Boolean goes through BooleanToHPYesNo, using False as its second
                    ' argument.
                    .Append(BooleanToHPYesNo(Me.PendingStatusSelection(i), False))
                Next
                'approved
                For i As Integer = 0 To 2
                    .Append(BooleanToHPYesNo(Me.ApprovedStatusSelection(i), False))
                Next
                .Append(GetFixedLengthString(SiteFlag, 1, " "c, True))
                For i As Integer = 0 To 9
                    ' Each of the ten site numbers takes 4 characters, so the site list always has
                    ' the same width, whichever sites are filled in.
                    .Append(GetFixedLengthString(SiteNumbers(i), 4, " "c, True))
                Next
                .Append(GetFixedLengthString(SortFlag, 1, " "c, True))
            End With
            Return s.ToString
        End Function

        Public Property ApprovedStatusSelection As Boolean()
        Public Property FromIssue As String
        Public Property PendingStatusSelection As Boolean()
        Public Property SiteNumbers As String()
        Public Property SortFlag As String
        Public Property ToIssue As String
        Public Property WarehouseNo As String
        Public Property SiteFlag As String ' if the site is any or radius
        Public Property FromDate As Date
        Public Property ToDate As Date

        ''' <summary>
        ''' Read from TELTANORClass.UserDiNo once, when the object is built. Later changes to that
        ''' value do not reach this instance.
        ''' </summary>
        Private _dist As String = TELTANORClass.UserDiNo
        Public ReadOnly Property Dist As String
            Get
                Return Me._dist
            End Get
        End Property
        Public Property FY As String


    End Class

    ''' <summary>
    ''' Builds one 22-character approval update: district (3), warehouse (2), year (4), issue number
    ''' (6), site number (4), then three 1-character approval flags.
    ''' </summary>
    Public Class IssueApprovalsUpdateDef
        ''' <summary>
        ''' Shared so that IssueApprovalsUpdateParms can compute its total length without creating
        ''' an item.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 22
        Public Sub New(ByVal wh As String, ByVal fy As String, ByVal issueNo As String, ByVal siteNo As String)
            ' Three flag slots, which matches the loop in ToString. They start as Nothing until
            ' the caller sets them.
            ReDim ApprFlags(2)
            WarehouseNo = wh
            Me.FY = fy
            Me.IssueNo = issueNo
            Me.SiteNo = siteNo
        End Sub

        Public Overrides Function ToString() As String
            Dim s As StringBuilder = New StringBuilder(SIZE)
            With s
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(GetFixedLengthString(WarehouseNo, 2, " "c, True))
                .Append(getFullYear(FY))
                .Append(GetFixedLengthString(IssueNo, 6, " "c, True))
                .Append(GetFixedLengthString(SiteNo, 4, " "c, True))
                For i As Integer = 0 To 2
                    .Append(GetFixedLengthString(Me.ApprFlags(i), 1, " "c, True))
                Next
            End With
            Return s.ToString
        End Function

        Public Property ApprFlags As String()

        Public Property IssueNo As String
        Public Property WarehouseNo As String
        Public Property SiteNo As String
        ''' <summary>
        ''' Read from TELTANORClass.UserDiNo when the object is built, so each item keeps the
        ''' district it was created with.
        ''' </summary>
        Private _dist As String = TELTANORClass.UserDiNo
        Public ReadOnly Property Dist As String
            Get
                Return Me._dist
            End Get
        End Property

        Public Property FY As String


    End Class
    ''' <summary>
    ''' Collects IssueApprovalsUpdateDef items into an array that grows by one for each item added.
    ''' Items stays Nothing until the first add.
    ''' </summary>
    Public Class IssueApprovalsUpdateParms
        Public Sub New()

        End Sub
        Public Property Items As IssueApprovalsUpdateDef()
        Public ReadOnly Property ItemCount As Integer
            Get
                If (Me.Items Is Nothing) Then Return 0
                Return Me.Items.Length
            End Get
        End Property

        Public Sub AddItem(ByVal item As IssueApprovalsUpdateDef)
            If item IsNot Nothing Then
                ' ItemCount is read before the ReDim. With 2 items, the array is redimensioned to
                ' upper bound 2, giving length 3, and the new item goes into index 2. Each add
                ' copies the whole array, and Nothing arguments are ignored.
                ReDim Preserve Items(ItemCount)
                Items(ItemCount - 1) = item
            End If
        End Sub
        Public Sub AddItem(ByVal wh As String, ByVal fy As String, ByVal issueNo As String, ByVal siteNo As String)
            Me.AddItem(New IssueApprovalsUpdateDef(wh, fy, issueNo, siteNo))
        End Sub
        Public ReadOnly Property SIZE As Integer
            Get
                ' Total length is the number of items times 22. For example, 3 items give 66.
                Return ItemCount * IssueApprovalsUpdateDef.SIZE
            End Get
        End Property

    End Class
    ''' <summary>
    ''' Holds district, warehouse and fiscal year for a batch, plus an array of per-line
    ''' ReceiptCalculationsParms.
    ''' </summary>
    Public Class ReceiptBatchCalculationsParms
        Public Property Dist() As String
            Get
                Return Me._Dist
            End Get
            Set(value As String)
                _Dist = value
            End Set
        End Property
        Private _Dist As String

        Public Property WH() As String
            Get
                Return Me._WH
            End Get
            Set(value As String)
                Me._WH = value
            End Set
        End Property
        Private _WH As String

        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(value As String)
                Me._FY = value
            End Set
        End Property
        Private _FY As String

        Public Property Items() As ReceiptCalculationsParms()
            Get
                Return Me._Items
            End Get
            Set(value As ReceiptCalculationsParms())
                _Items = value
            End Set
        End Property
        Private _Items() As ReceiptCalculationsParms

        Public Sub New(ByVal di As String, ByVal wh As String, ByVal fy As String, ByVal count As Integer)
            Me.Dist = di
            Me.WH = wh
            Me.FY = fy
            ' A count of 0 or less leaves Items as Nothing. Otherwise Items gets count slots, all
            ' set to Nothing, for the caller to fill.
            If (count > 0) Then
                ReDim Items(count - 1)
            End If
        End Sub
        ''' <summary>
        ''' Only the batch header is written: district and warehouse padded with '0', then the year
        ''' from getFullYear. Items are not part of this string.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim s As StringBuilder = New StringBuilder()
            ' If any formatting call throws, the catch returns whatever was appended before the
            ' failure, so the string may be shorter than expected.
            Try
                s.Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
                s.Append(GetFixedLengthString(Me.WH, 2, "0"c, False))
                s.Append(getFullYear(Me.FY))
            Catch ex As Exception
            End Try

            Return s.ToString
        End Function
    End Class
    Partial Public Class ReceiptCalculationsParms
        ' dist, wh, fy, orderno, lineno, stockno, qtyordered,
        ' received, calc_bo, calc_tax, calc_rcpt, calculate summary
        ' unit price, handling, tax, compute tax, computehandling,
        ' recalculate 
        Public Const SIZE As Integer = 166

        ''' <summary>
        ''' Each property in this part of the class stores and returns its own private field as it
        ''' is, with no padding or checking.
        ''' </summary>
        Public Property Dist() As String
            Get
                Return Me._Dist
            End Get
            Set(value As String)
                _Dist = value
            End Set
        End Property
        Private _Dist As String

        Public Property WhNo() As String
            Get
                Return Me._WhNo
            End Get
            Set(value As String)
                Me._WhNo = value
            End Set
        End Property
        Private _WhNo As String

        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(value As String)
                Me._FY = value
            End Set
        End Property
        Private _FY As String

        Public Property OrderNo() As String
            Get
                Return Me._OrderNo
            End Get
            Set(value As String)
                Me._OrderNo = value
            End Set
        End Property
        Private _OrderNo As String

        Public Property LineNo() As String
            Get
                Return Me._LineNo
            End Get
            Set(value As String)
                Me._LineNo = value
            End Set
        End Property
        Private _LineNo As String

        Public Property StockNo() As String
            Get
                Return Me._StockNo
            End Get
            Set(value As String)
                Me._StockNo = value
            End Set
        End Property
        Private _StockNo As String

        Public Property QtyOrdered() As Double
            Get
                Return Me._QtyOrdered
            End Get
            Set(value As Double)
                Me._QtyOrdered = value
            End Set
        End Property
        Private _QtyOrdered As Double

        Public Property QtyReceived() As Double
            Get
                Return Me._QtyReceived
            End Get
            Set(value As Double)
                Me._QtyReceived = value
            End Set
        End Property
        Private _QtyReceived As Double

        Public Property UnitPrice() As Double
            Get
                Return Me._UnitPrice
            End Get
            Set(value As Double)
                Me._UnitPrice = value
            End Set
        End Property
        Private _UnitPrice As Double

        Public Property Handling() As Double
            Get
                Return Me._Handling
            End Get
            Set(value As Double)
                Me._Handling = value
            End Set
        End Property
        Private _Handling As Double

        Public Property Tax() As Double
            Get
                Return Me._Tax
            End Get
            Set(value As Double)
                Me._Tax = value
            End Set
        End Property
        Private _Tax As Double

        Public Property UnitOfOrder() As Double
            Get
                Return Me._UnitOfOrder
            End Get
            Set(value As Double)
                Me._UnitOfOrder = value
            End Set
        End Property
        Private _UnitOfOrder As Double

        Public Property UnitOfIssue() As Double
            Get
                Return Me._UnitOfIssue
            End Get
            Set(value As Double)
                Me._UnitOfIssue = value
            End Set
        End Property
        Private _UnitOfIssue As Double

        Public Property CalculateTax() As Boolean
            Get
                Return Me._CalculateTax
            End Get
            Set(value As Boolean)
                Me._CalculateTax = value
            End Set
        End Property
        Private _CalculateTax As Boolean

        Public Property CalculateBO() As Boolean
            Get
                Return Me._CalculateBO
            End Get
            Set(value As Boolean)
                Me._CalculateBO = value
            End Set
        End Property
        Private _CalculateBO As Boolean

        Public Property CalculateSummary() As Boolean
            Get
                Return Me._CalculateSummary
            End Get
            Set(value As Boolean)
                Me._CalculateSummary = value
            End Set
        End Property
        Private _CalculateSummary As Boolean

        Public Property CalculateHandling() As Boolean
            Get
                Return Me._CalculateHandling
            End Get
            Set(value As Boolean)
                Me._CalculateHandling = value
            End Set
        End Property
        Private _CalculateHandling As Boolean

        Public Property UseComputedTax() As Boolean
            Get
                Return Me._UseComputedTax
            End Get
            Set(value As Boolean)
                Me._UseComputedTax = value
            End Set
        End Property
        Private _UseComputedTax As Boolean

        Public Property UseComputedHandling() As Boolean
            Get
                Return Me._UseComputedHandling
            End Get
            Set(value As Boolean)
                Me._UseComputedHandling = value
            End Set
        End Property
        Private _UseComputedHandling As Boolean

        Public Property CalculateReceiptAmounts() As Boolean
            Get
                Return Me._CalculateReceiptAmounts
            End Get
            Set(value As Boolean)
                Me._CalculateReceiptAmounts = value
            End Set
        End Property
        Private _CalculateReceiptAmounts As Boolean

        Public Property CalculateOrderReceiptQuantities() As Boolean
            Get
                Return Me._CalculateOrderReceiptQuantities
            End Get
            Set(value As Boolean)
                Me._CalculateOrderReceiptQuantities = value
            End Set
        End Property
        Private _CalculateOrderReceiptQuantities As Boolean

        Public Property CalculateNewValueAUPCUP() As Boolean
            Get
                Return Me._CalculateNewValueAUPCUP
            End Get
            Set(value As Boolean)
                Me._CalculateNewValueAUPCUP = value
            End Set
        End Property
        Private _CalculateNewValueAUPCUP As Boolean

        Public Property CurrQtyOnShelf() As Double
            Get
                Return Me._CurrQtyOnShelf
            End Get
            Set(value As Double)
                Me._CurrQtyOnShelf = value
            End Set
        End Property
        Private _CurrQtyOnShelf As Double

        Private _QtyReceivedToIssue As Double

        Private _CurrValue As Double
        Private _NetValue As Double
    End Class
End Class

' Defines the request classes that turn property values into fixed-width strings for stock
' tracking, transaction details, stock description changes, stock quantity and surcharge calls. It
' also defines StockQuantityInfo, which parses a fixed-width quantity reply back into numbers.
' Each request class has a ToString that appends its fields in a set order at set widths, built
' with the shared helpers GetFixedLengthString, getFullYear, BooleanToHPYesNo and
' VarToQDBISignedNum. Several classes take their district from TELTANORClass.UserDiNo when they
' are built. StockTrackingTransactionDetailsSearchParms can also be filled by parsing a hyperlink
' string whose positions mirror its own ToString layout.
Imports System.Text

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.QSSHPNET
Imports TELTANORSystem.qssnetwcfserviceswrapper

Partial Public Class MasterfileBroker

#Region " WISTOCK.NET PARMS AND RETURN DATA TYPES "

#Region " STOCKTRACKINGSEARCHPARMS DATA TYPE AND IADJUST ROUTINES "

#Region " STOCKTRACKINGSEARCHPARMS CLASS "
    Partial Public Class StockTrackingSearchParms
        Implements IDataRequestParms

        ''' <summary>
        ''' Sets the StringBuilder's starting capacity only. The explicit widths come to
        ''' 3+2+6+1+1+1+40+600+4 = 658, so if getFullYear gives four characters the request is
        ''' exactly 662 long.
        ''' </summary>
        Private Const SIZE As Integer = 662
        Private _dist As String
        Private _WarehouseNo As String
        Private _FY As String
        Private _stockNumber As String
        Private _FYFlag As String
        Private _sortFlag As String
        Private _siteFlag As String
        Private _siteNumbers() As String
        Private _transactionInfo As String
        ''' <summary>
        ''' Starts at zero unless a caller sets PageSize, because no constructor assigns it.
        ''' </summary>
        Private _pageSize As Integer

        ''' <summary>
        ''' Dist takes the value of TELTANORClass.UserDiNo at construction, and later changes
        ''' there are not seen. ReDim(9) creates ten slots, indexes 0 to 9, and ToString reads
        ''' all ten without checking.
        ''' </summary>
        Public Sub New()
            _dist = TELTANORClass.UserDiNo
            ReDim _siteNumbers(9)
        End Sub

        ''' <summary>
        ''' A Nothing stockItem leaves WarehouseNo, FY and StockNumber unset. The three flags and
        ''' TransactionInfo are always copied from the arguments.
        ''' </summary>
        Public Sub New(ByVal stockItem As STOCKRecord, ByVal fyflag As String, ByVal sortflag As String, ByVal siteflag As String, ByVal transInfo As String)
            _dist = TELTANORClass.UserDiNo
            ReDim _siteNumbers(9)
            If Not stockItem Is Nothing Then
                WarehouseNo = stockItem.WhNo
                FY = stockItem.YrNo
                StockNumber = stockItem.SkNo
            End If
            Me.FYFlag = fyflag
            Me.SortFlag = sortflag
            Me.SiteFlag = siteflag
            TransactionInfo = transInfo
        End Sub

        ''' <summary>
        ''' The same as the previous constructor, except that the ten-slot array from ReDim is
        ''' replaced by the caller's siteNumbers reference. That array must therefore hold at least
        ''' ten elements before ToString runs.
        ''' </summary>
        Public Sub New(ByVal stockItem As STOCKRecord, ByVal fyflag As String, ByVal sortflag As String, ByVal siteflag As String, ByVal siteNumbers() As String, ByVal transInfo As String)
            _dist = TELTANORClass.UserDiNo
            ReDim _siteNumbers(9)
            If Not stockItem Is Nothing Then
                WarehouseNo = stockItem.WhNo
                FY = stockItem.YrNo
                StockNumber = stockItem.SkNo
            End If
            Me.FYFlag = fyflag
            Me.SortFlag = sortflag
            Me.SiteFlag = siteflag
            Me.SiteNumbers = siteNumbers
            TransactionInfo = transInfo
        End Sub

        ''' <summary>
        ''' Writes district, warehouse, full year, stock number, the three one-character flags, ten
        ''' site numbers, the 600-character transaction info and a four-digit page size, in that
        ''' order.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IDataRequestParms.ToString
            Dim theString As New System.Text.StringBuilder(SIZE)

            With theString
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(GetFixedLengthString(WarehouseNo, 2, " "c, True))
                ' The year is widened by getFullYear here, unlike the raw FY used by
                ' AdjustmentSearchParms.
                .Append(getFullYear(FY))
                .Append(GetFixedLengthString(StockNumber, 6, " "c, True))
                .Append(GetFixedLengthString(FYFlag, 1, " "c, True))
                .Append(GetFixedLengthString(SortFlag, 1, " "c, True))
                .Append(GetFixedLengthString(SiteFlag, 1, " "c, True))
                ' Ten four-character site slots give 40 characters. Indexes 0 to 9 are read with
                ' no bounds check.
                For i As Integer = 0 To 9
                    .Append(GetFixedLengthString(SiteNumbers(i), 4, " "c, True))
                Next
                ' Transaction info always takes 600 characters, padded with spaces, which makes up
                ' most of the 662.
                .Append(GetFixedLengthString(TransactionInfo, 600, " "c, True))
                ' PageSize is written as a four-character number with zero decimal places.
                .Append(GetFormattedNumericValue(PageSize, 0, 4, False))
            End With

            Return theString.ToString
        End Function

        ''' <summary>
        ''' Unlike AdjustmentSearchParms.Dist, this one has a setter, so the district taken from
        ''' UserDiNo at construction can be replaced.
        ''' </summary>
        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return _FY
            End Get
            Set(ByVal value As String)
                _FY = value
            End Set
        End Property

        Public Property FYFlag() As String
            Get
                Return _FYFlag
            End Get
            Set(ByVal value As String)
                _FYFlag = value
            End Set
        End Property

        Public Property PageSize() As Integer
            Get
                Return _pageSize
            End Get
            Set(ByVal value As Integer)
                _pageSize = value
            End Set
        End Property

        Public Property SiteFlag() As String
            Get
                Return _siteFlag
            End Get
            Set(ByVal value As String)
                _siteFlag = value
            End Set
        End Property

        Public Property SiteNumbers() As String()
            Get
                Return _siteNumbers
            End Get
            Set(ByVal value As String())
                _siteNumbers = value
            End Set
        End Property

        Public Property SortFlag() As String
            Get
                Return _sortFlag
            End Get
            Set(ByVal value As String)
                _sortFlag = value
            End Set
        End Property

        Public Property StockNumber() As String
            Get
                Return _stockNumber
            End Get
            Set(ByVal value As String)
                _stockNumber = value
            End Set
        End Property

        Public Property TransactionInfo() As String
            Get
                Return _transactionInfo
            End Get
            Set(ByVal value As String)
                _transactionInfo = value
            End Set
        End Property

        Public Property WarehouseNo() As String
            Get
                Return _WarehouseNo
            End Get
            Set(ByVal value As String)
                _WarehouseNo = value
            End Set
        End Property

    End Class
#End Region

#End Region

#End Region

#Region ""

#End Region

#Region " WISTKTRK.NET PARMS AND RETURN DATA TYPES "

#Region " STOCKTRACKINGTRANSACTIONDETAILSSEARCHPARMS DATA TYPE "

#Region " STOCKTRACKINGTRANSACTIONDETAILSSEARCHPARMS CLASS "
    Partial Public Class StockTrackingTransactionDetailsSearchParms
        Implements IDataRequestParms

        ''' <summary>
        ''' The fields come to 3+2+3+2+4+6+4 = 24 when getFullYear yields four characters.
        ''' </summary>
        Private Const SIZE As Integer = 24
        ''' <summary>
        ''' Holds the href exactly as passed to ParseHyperlink, before it is padded.
        ''' </summary>
        Private _theRawURL As String
        Private _category As String
        Private _transactionType As String
        Private _dist As String
        Private _WarehouseNo As String
        Private _FY As String
        Private _transactionNo As String
        Private _lineNo As String

        Public Sub New()
            _dist = TELTANORClass.UserDiNo
        End Sub

        ''' <summary>
        ''' Dist is set from UserDiNo first. ParseHyperlink then overwrites it from positions 6 to 8
        ''' of href, unless parsing fails before that point.
        ''' </summary>
        Public Sub New(ByVal href As String)
            _dist = TELTANORClass.UserDiNo
            ParseHyperlink(href)
        End Sub

        ''' <summary>
        ''' ParseHyperlink returns the same instance, so the new object can be built and filled in
        ''' one expression.
        ''' </summary>
        Public Shared Function ParseFromHyperlinkReference(ByVal href As String) As StockTrackingTransactionDetailsSearchParms
            Return New StockTrackingTransactionDetailsSearchParms().ParseHyperlink(href)
        End Function

        Public Function ParseHyperlink(ByVal href As String) As StockTrackingTransactionDetailsSearchParms
            Try
                TheRawURL = href
                ' Padding to 27 characters makes the last read, four characters from index 23, end
                ' exactly at the string's end. This keeps a short href from making Substring go
                ' out of range.
                href = GetFixedLengthString(href, 27, " "c, True)
                ' A failure reading category or type is caught here, so parsing goes on to the
                ' district and later fields.
                Try
                    Category = href.Substring(0, 3).ToUpper
                    TransactionType = href.Substring(3, 2).ToUpper
                Catch ex As Exception

                End Try
                ' Position 5 is skipped, so one separator character is assumed between the type
                ' and the district.
                Dist = href.Substring(6, 3)
                WarehouseNo = href.Substring(9, 2)
                FY = href.Substring(11, 4)
                ' Positions 15 and 16 are skipped between FY and the transaction number.
                TransactionNo = href.Substring(17, 6)
                LineNo = href.Substring(23, 4)
            Catch ex As Exception

            End Try
            ' Returns Me, whether or not parsing succeeded, so callers get back the same instance.
            Return Me
        End Function

        ''' <summary>
        ''' Writes the same fields as the hyperlink, without the two gaps, so the result is 24
        ''' characters rather than 27.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IDataRequestParms.ToString
            Dim theString As New System.Text.StringBuilder(SIZE)

            With theString
                .Append(GetFixedLengthString(Category, 3, " "c, True))
                .Append(GetFixedLengthString(TransactionType, 2, " "c, True))
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(GetFixedLengthString(WarehouseNo, 2, " "c, True))
                .Append(getFullYear(FY))
                .Append(GetFixedLengthString(TransactionNo, 6, " "c, True))
                .Append(GetFixedLengthString(LineNo, 4, " "c, True))
            End With

            Return theString.ToString
        End Function

        Public Property Category() As String
            Get
                Return _category
            End Get
            Set(ByVal value As String)
                _category = value
            End Set
        End Property

        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return _FY
            End Get
            Set(ByVal value As String)
                _FY = value
            End Set
        End Property

        Public Property LineNo() As String
            Get
                Return _lineNo
            End Get
            Set(ByVal value As String)
                _lineNo = value
            End Set
        End Property

        Public Property TheRawURL() As String
            Get
                Return _theRawURL
            End Get
            Set(ByVal value As String)
                _theRawURL = value
            End Set
        End Property

        Public Property TransactionNo() As String
            Get
                Return _transactionNo
            End Get
            Set(ByVal value As String)
                _transactionNo = value
            End Set
        End Property

        Public Property TransactionType() As String
            Get
                Return _transactionType
            End Get
            Set(ByVal value As String)
                _transactionType = value
            End Set
        End Property

        Public Property WarehouseNo() As String
            Get
                Return _WarehouseNo
            End Get
            Set(ByVal value As String)
                _WarehouseNo = value
            End Set
        End Property

        ''' <summary>
        ''' VB's &amp; treats Nothing as an empty string, so an unset category or type shortens the
        ''' key instead of throwing.
        ''' </summary>
        Public ReadOnly Property TRXKey() As String
            Get
                Return Category & TransactionType
            End Get
        End Property

    End Class
#End Region

#End Region

#End Region

#Region " ISRCHST.NET PARMS AND RETURN DATA TYPES "

#Region " STOCKDESCADDCHANGEDELETEREQUESTPARMS DATA TYPE "

#Region " STOCKDESCADDCHANGEDELETEREQUESTPARMS CLASS "
    Partial Public Class StockDescAddChangeDeleteRequestParms
        Implements IDataRequestParms

        Private _dist As String
        Private _wh As String
        Private _skNo As String
        ''' <summary>
        ''' This starting empty collection is replaced by the constructor argument, because only the
        ''' four-argument constructor can be called from outside.
        ''' </summary>
        Private _stockDescRecords As New STOCK_DESCRecords

        ''' <summary>
        ''' Private, so every instance from outside must supply district, warehouse, stock number
        ''' and records.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' The records object passed in is stored as is.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal wh As String, ByVal skNo As String, ByVal val As STOCK_DESCRecords)
            Me.Dist = dist
            Me.Wh = wh
            Me.SkNo = skNo
            StockDescRecords = val
        End Sub

        ''' <summary>
        ''' The add/change request is whatever the records collection writes. Dist, Wh and SkNo are
        ''' not included.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IDataRequestParms.ToString
            Return Me.StockDescRecords.ToString()
        End Function

        ''' <summary>
        ''' Builds the 11-character key 3+2+6, with all three parts padded with "0". This is
        ''' different from the space-padded warehouse used in the search classes.
        ''' </summary>
        Public Function ToDeleteRequestString() As String
            Dim theString As New System.Text.StringBuilder(11)

            With theString
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(GetFixedLengthString(Wh, 2, "0"c, False))
                .Append(GetFixedLengthString(SkNo, 6, "0"c, False))
            End With

            Return theString.ToString
        End Function

        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property

        ''' <summary>
        ''' Counts only non-empty records, as the collection defines them.
        ''' </summary>
        Public ReadOnly Property NoOfRecords() As Integer
            Get
                Return Me.StockDescRecords.NonEmptyRecords
            End Get
        End Property

        Public Property SkNo() As String
            Get
                Return _skNo
            End Get
            Set(ByVal value As String)
                _skNo = value
            End Set
        End Property

        Public Property StockDescRecords() As STOCK_DESCRecords
            Get
                Return _stockDescRecords
            End Get
            Set(ByVal value As STOCK_DESCRecords)
                _stockDescRecords = value
            End Set
        End Property

        ''' <summary>
        ''' Reads the size from the first record, so the collection must hold at least one record.
        ''' </summary>
        Public ReadOnly Property Size() As Integer
            Get
                Return StockDescRecords.Records(0).Size
            End Get
        End Property

        Public Property Wh() As String
            Get
                Return _wh
            End Get
            Set(ByVal value As String)
                _wh = value
            End Set
        End Property

    End Class
#End Region

#End Region

#End Region

#Region " ISTKQTY.NET PARMS AND RETURN DATA TYPES "

#Region " STOCKQUANTITYGETPARMS DATA TYPE "

#Region " STOCKQUANTITYGETPARMS CLASS "
    Partial Public Class StockQuantityGetParms

        ''' <summary>
        ''' Capacity hint for ToString. Three zero-padded fields and a full year make up 15
        ''' characters, and FY2 and the flag come after them.
        ''' </summary>
        Public Const SIZE As Integer = 19

        Private _dist As String
        Private _whNo As String
        Private _stockNo As String
        Private _FY1 As String
        Private _FY2 As String
        ''' <summary>
        ''' Defaults to True, but the only constructor shown always overwrites it.
        ''' </summary>
        Private _serverDeterminesFY2 As Boolean = True

        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal stockNo As String, ByVal fy1 As String, ByVal fy2 As String, ByVal serverDeterminesFY2 As Boolean)
            Me.Dist = dist
            Me.WhNo = whNo
            Me.StockNo = stockNo
            Me.FY1 = fy1
            Me.FY2 = fy2
            Me.ServerDeterminesFY2 = serverDeterminesFY2
        End Sub

        ''' <summary>
        ''' Overrides Object.ToString, unlike the IDataRequestParms classes above, which use
        ''' Overloads.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim theString As New System.Text.StringBuilder(SIZE)
            With theString
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(GetFixedLengthString(WhNo, 2, "0"c, False))
                .Append(GetFixedLengthString(StockNo, 6, "0"c, False))
                .Append(getFullYear(FY1))
                ' FY2 is added as given, without the getFullYear used for FY1, so the caller must
                ' pass it in the width the receiver expects.
                .Append(FY2)
                .Append(BooleanToHPYesNo(ServerDeterminesFY2, False))
            End With
            Return theString.ToString
        End Function

        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property

        Public Property FY1() As String
            Get
                Return _FY1
            End Get
            Set(ByVal value As String)
                _FY1 = value
            End Set
        End Property

        Public Property FY2() As String
            Get
                Return _FY2
            End Get
            Set(ByVal value As String)
                _FY2 = value
            End Set
        End Property

        Public Property ServerDeterminesFY2() As Boolean
            Get
                Return _serverDeterminesFY2
            End Get
            Set(ByVal value As Boolean)
                _serverDeterminesFY2 = value
            End Set
        End Property

        Public Property StockNo() As String
            Get
                Return _stockNo
            End Get
            Set(ByVal value As String)
                _stockNo = value
            End Set
        End Property

        ''' <summary>
        ''' The identifier for the warehouse within the current IA to retrieve stock quantities.
        ''' </summary>
        ''' <returns>Returns String.</returns>
        Public Property WhNo() As String
            Get
                Return _whNo
            End Get
            Set(ByVal value As String)
                _whNo = value
            End Set
        End Property
    End Class

#End Region

#End Region

#End Region

#Region " ISTKQTYUP.NET PARMS AND RETURN DATA TYPES "

#Region " STOCKQUANTITYGETPARMS DATA TYPE "

#Region " UPDATEDSTOCKQUANTITYGETPARMS CLASS "

    Partial Public Class UpdatedStockQuantityGetParms

        ''' <summary>
        ''' Twelve more than StockQuantityGetParms.SIZE, which is the room taken by the AUP field
        ''' appended last.
        ''' </summary>
        Public Const SIZE As Integer = 31

        Private _dist As String
        Private _whNo As String
        Private _stockNo As String
        Private _FY1 As String
        Private _FY2 As String
        Private _serverDeterminesFY2 As Boolean = True
        Private _AUP As Double

        Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal stockNo As String, ByVal fy1 As String, ByVal fy2 As String, ByVal serverDeterminesFY2 As Boolean, ByVal aup As Double)
            Me.Dist = dist
            Me.WhNo = whNo
            Me.StockNo = stockNo
            Me.FY1 = fy1
            Me.FY2 = fy2
            Me.ServerDeterminesFY2 = serverDeterminesFY2
            Me.AUP = aup
        End Sub

        Public Overrides Function ToString() As String
            Dim theString As New System.Text.StringBuilder(SIZE)
            With theString
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(GetFixedLengthString(WhNo, 2, "0"c, False))
                .Append(GetFixedLengthString(StockNo, 6, "0"c, False))
                .Append(getFullYear(FY1))
                .Append(FY2)
                .Append(BooleanToHPYesNo(ServerDeterminesFY2, False))
                ' AUP is written as a signed number with seven integer digits and four decimal
                ' places. All fields before it are built exactly as in StockQuantityGetParms.
                .Append(VarToQDBISignedNum(AUP, 7, 4))
            End With
            Return theString.ToString
        End Function

        Public Property AUP() As Double
            Get
                Return _AUP
            End Get
            Set(ByVal value As Double)
                _AUP = value
            End Set
        End Property

        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property

        Public Property FY1() As String
            Get
                Return _FY1
            End Get
            Set(ByVal value As String)
                _FY1 = value
            End Set
        End Property

        Public Property FY2() As String
            Get
                Return _FY2
            End Get
            Set(ByVal value As String)
                _FY2 = value
            End Set
        End Property

        Public Property ServerDeterminesFY2() As Boolean
            Get
                Return _serverDeterminesFY2
            End Get
            Set(ByVal value As Boolean)
                _serverDeterminesFY2 = value
            End Set
        End Property

        Public Property StockNo() As String
            Get
                Return _stockNo
            End Get
            Set(ByVal value As String)
                _stockNo = value
            End Set
        End Property

        ''' <summary>
        ''' The identifier for the warehouse within the current IA to retrieve stock quantities.
        ''' </summary>
        ''' <returns>Returns String.</returns>
        Public Property WhNo() As String
            Get
                Return _whNo
            End Get
            Set(ByVal value As String)
                _whNo = value
            End Set
        End Property
    End Class

#End Region

#End Region

#End Region


#Region " STOCK QUANTITY INFOMATION "

#Region " STOCKQUANTITYINFO DATA TYPE "

#Region " STOCKQUANTITYINFO CLASS "
    Partial Public Class StockQuantityInfo
        ''' <summary>
        ''' Seventeen twelve-character fields: 17 × 12 = 204.
        ''' </summary>
        Public Const SIZE As Integer = 204

        Private _orders As Double
        Private _onOrder As Double
        Private _receiptsUOO As Double
        Private _receiptsUOI As Double
        Private _issues As Double
        Private _adjustments As Double
        Private _credits As Double
        Private _onBackOrder As Double
        Private _onBackIssue As Double
        Private _encIssues As Double
        Private _encBackIssues As Double
        Private _cancelled As Double
        Private _invent As Double
        Private _fY2Invent As Double
        Private _currentValue As Double
        Private _stockOnShelf As Double
        Private _stockOnHand As Double

        ''' <summary>
        ''' Every field keeps its Double default of zero.
        ''' </summary>
        Public Sub New()
            ' Just set all the properties to zero.
        End Sub

        ''' <summary>
        ''' Parses seventeen twelve-character signed numbers, each with two decimal places, at
        ''' offsets 0, 12, 24 and so on up to 192, in the order the fields are declared.
        ''' </summary>
        Public Sub New(ByVal str As String)
            ' Nothing, empty or all-blank input skips parsing and leaves every value at zero.
            If Not String.IsNullOrEmpty(Trim(str)) Then
                ' Extra text beyond 204 characters is ignored. Non-blank input shorter than 204
                ' makes Substring throw, because no padding is added.
                If str.Length > SIZE Then
                    str = str.Substring(0, SIZE)
                End If
                Orders = Convert.ToDouble(QDBISignedNumToVar(str.Substring(0, 12), 2))
                OnOrder = Convert.ToDouble(QDBISignedNumToVar(str.Substring(12, 12), 2))
                ReceiptsUOO = Convert.ToDouble(QDBISignedNumToVar(str.Substring(24, 12), 2))
                ReceiptsUOI = Convert.ToDouble(QDBISignedNumToVar(str.Substring(36, 12), 2))
                Issues = Convert.ToDouble(QDBISignedNumToVar(str.Substring(48, 12), 2))
                Adjustments = Convert.ToDouble(QDBISignedNumToVar(str.Substring(60, 12), 2))
                Credits = Convert.ToDouble(QDBISignedNumToVar(str.Substring(72, 12), 2))
                OnBackOrder = Convert.ToDouble(QDBISignedNumToVar(str.Substring(84, 12), 2))
                OnBackIssue = Convert.ToDouble(QDBISignedNumToVar(str.Substring(96, 12), 2))
                EncIssues = Convert.ToDouble(QDBISignedNumToVar(str.Substring(108, 12), 2))
                EncBackIssues = Convert.ToDouble(QDBISignedNumToVar(str.Substring(120, 12), 2))
                Cancelled = Convert.ToDouble(QDBISignedNumToVar(str.Substring(132, 12), 2))
                Invent = Convert.ToDouble(QDBISignedNumToVar(str.Substring(144, 12), 2))
                FY2Invent = Convert.ToDouble(QDBISignedNumToVar(str.Substring(156, 12), 2))
                CurrentValue = Convert.ToDouble(QDBISignedNumToVar(str.Substring(168, 12), 2))
                StockOnShelf = Convert.ToDouble(QDBISignedNumToVar(str.Substring(180, 12), 2))
                ' The last field starts at 16 × 12 = 192 and ends at 204.
                StockOnHand = Convert.ToDouble(QDBISignedNumToVar(str.Substring(192, 12), 2))
            End If
        End Sub

        ''' <summary>
        ''' The same as calling the string constructor, with the same rules for blank and short
        ''' input.
        ''' </summary>
        Public Shared Function Parse(ByVal str As String) As StockQuantityInfo
            Return New StockQuantityInfo(str)
        End Function

        Public Property Cancelled() As Double
            Get
                Return _cancelled
            End Get
            Set(ByVal value As Double)
                _cancelled = value
            End Set
        End Property

        Public Property Adjustments() As Double
            Get
                Return _adjustments
            End Get
            Set(ByVal value As Double)
                _adjustments = value
            End Set
        End Property

        Public Property CurrentValue() As Double
            Get
                Return _currentValue
            End Get
            Set(ByVal value As Double)
                _currentValue = value
            End Set
        End Property

        Public Property Credits() As Double
            Get
                Return _credits
            End Get
            Set(ByVal value As Double)
                _credits = value
            End Set
        End Property

        Public Property EncIssues() As Double
            Get
                Return _encIssues
            End Get
            Set(ByVal value As Double)
                _encIssues = value
            End Set
        End Property

        Public Property EncBackIssues() As Double
            Get
                Return _encBackIssues
            End Get
            Set(ByVal value As Double)
                _encBackIssues = value
            End Set
        End Property

        Public Property FY2Invent() As Double
            Get
                Return _fY2Invent
            End Get
            Set(ByVal value As Double)
                _fY2Invent = value
            End Set
        End Property

        Public Property Invent() As Double
            Get
                Return _invent
            End Get
            Set(ByVal value As Double)
                _invent = value
            End Set
        End Property

        Public Property Issues() As Double
            Get
                Return _issues
            End Get
            Set(ByVal value As Double)
                _issues = value
            End Set
        End Property

        Public Property OnBackIssue() As Double
            Get
                Return _onBackIssue
            End Get
            Set(ByVal value As Double)
                _onBackIssue = value
            End Set
        End Property

        Public Property OnBackOrder() As Double
            Get
                Return _onBackOrder
            End Get
            Set(ByVal value As Double)
                _onBackOrder = value
            End Set
        End Property

        Public Property OnOrder() As Double
            Get
                Return _onOrder
            End Get
            Set(ByVal value As Double)
                _onOrder = value
            End Set
        End Property

        Public Property Orders() As Double
            Get
                Return _orders
            End Get
            Set(ByVal value As Double)
                _orders = value
            End Set
        End Property

        Public Property ReceiptsUOI() As Double
            Get
                Return _receiptsUOI
            End Get
            Set(ByVal value As Double)
                _receiptsUOI = value
            End Set
        End Property

        Public Property ReceiptsUOO() As Double
            Get
                Return _receiptsUOO
            End Get
            Set(ByVal value As Double)
                _receiptsUOO = value
            End Set
        End Property

        Public Property StockOnHand() As Double
            Get
                Return _stockOnHand
            End Get
            Set(ByVal value As Double)
                _stockOnHand = value
            End Set
        End Property

        Public Property StockOnShelf() As Double
            Get
                Return _stockOnShelf
            End Get
            Set(ByVal value As Double)
                _stockOnShelf = value
            End Set
        End Property

    End Class
#End Region

#End Region

#End Region


#Region " ISRCHSCH.NET PARMS AND RETURN DATA TYPES "

#Region " STOCKSURCHARGEGETPARMS DATA TYPE "

#Region " STOCKSURCHARGEGETPARMS CLASS "
    Partial Public Class StockSurchargeGetParms

        ''' <summary>
        ''' Capacity hint. The fixed parts are one N/O character plus 3+2+6+2 zero-padded characters
        ''' and the full year. The remainder holds the five signed numbers, three yes/no flags and
        ''' BegCalcFlag.
        ''' </summary>
        Public Const SIZE As Integer = 78

        Private _isNewRecord As Boolean
        Private _dist As String
        Private _whNo As String
        Private _stockNo As String
        Private _FY As String
        Private _stockClassNo As String
        Private _AUP As Double
        Private _WHSCOverride As Boolean
        Private _SCSCOverride As Boolean
        Private _SKSCFlag As Boolean
        Private _SKSCPercent As Double
        Private _begCalcFlag As String
        Private _begInv As Double
        Private _begAUP As Double
        Private _begValue As Double

        ''' <summary>
        ''' Copies every argument into its matching property. scNo, whsc, scsc, sksc, skscpct and
        ''' begVal map to StockClassNo, WHSCOverride, SCSCOverride, SKSCFlag, SKSCPercent and
        ''' BegValue.
        ''' </summary>
        Public Sub New(ByVal isNewRecord As Boolean, ByVal dist As String, ByVal whNo As String, ByVal stockNo As String, ByVal fy As String, ByVal scNo As String, ByVal aup As Double, ByVal whsc As Boolean, ByVal scsc As Boolean, ByVal sksc As Boolean, ByVal skscpct As Double, ByVal begCalcFlag As String, ByVal begInv As Double, ByVal begAUP As Double, ByVal begVal As Double)
            Me.IsNewRecord = isNewRecord
            Me.Dist = dist
            Me.WhNo = whNo
            Me.StockNo = stockNo
            Me.FY = fy
            StockClassNo = scNo
            Me.AUP = aup
            WHSCOverride = whsc
            SCSCOverride = scsc
            SKSCFlag = sksc
            SKSCPercent = skscpct
            Me.BegCalcFlag = begCalcFlag
            Me.BegInv = begInv
            Me.BegAUP = begAUP
            BegValue = begVal
        End Sub

        ''' <summary>
        ''' Writes the fields in the order the constructor takes them. Changing that order changes
        ''' the layout the receiver reads.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim theString As New System.Text.StringBuilder(SIZE)
            With theString
                ' IIf returns Object, and Append writes its string form, so the first character is
                ' "N" for a new record and "O" for any other.
                .Append(IIf(IsNewRecord, "N", "O"))
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(GetFixedLengthString(WhNo, 2, "0"c, False))
                .Append(GetFixedLengthString(StockNo, 6, "0"c, False))
                .Append(getFullYear(FY))
                .Append(GetFixedLengthString(StockClassNo, 2, "0"c, False))
                .Append(VarToQDBISignedNum(AUP, 7, 4))
                .Append(BooleanToHPYesNo(WHSCOverride, False))
                .Append(BooleanToHPYesNo(SCSCOverride, False))
                .Append(BooleanToHPYesNo(SKSCFlag, False))
                ' The percentage uses three integer digits and four decimal places, narrower than
                ' AUP's seven.
                .Append(VarToQDBISignedNum(SKSCPercent, 3, 4))
                ' Padded with a space and the False argument, unlike the space-padded True fields
                ' in the search classes.
                .Append(GetFixedLengthString(BegCalcFlag, 1, " "c, False))
                .Append(VarToQDBISignedNum(BegInv, 9, 2))
                .Append(VarToQDBISignedNum(BegAUP, 7, 4))
                .Append(VarToQDBISignedNum(BegValue, 9, 2))
            End With
            Return theString.ToString
        End Function

        Public Property BegAUP() As Double
            Get
                Return _begAUP
            End Get
            Set(ByVal value As Double)
                _begAUP = value
            End Set
        End Property

        Public Property BegCalcFlag() As String
            Get
                Return _begCalcFlag
            End Get
            Set(ByVal value As String)
                _begCalcFlag = value
            End Set
        End Property

        Public Property BegInv() As Double
            Get
                Return _begInv
            End Get
            Set(ByVal value As Double)
                _begInv = value
            End Set
        End Property

        Public Property BegValue() As Double
            Get
                Return _begValue
            End Get
            Set(ByVal value As Double)
                _begValue = value
            End Set
        End Property

        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return _FY
            End Get
            Set(ByVal value As String)
                _FY = value
            End Set
        End Property

        Public Property AUP() As Double
            Get
                Return _AUP
            End Get
            Set(ByVal value As Double)
                _AUP = value
            End Set
        End Property

        Public Property IsNewRecord() As Boolean
            Get
                Return _isNewRecord
            End Get
            Set(ByVal value As Boolean)
                _isNewRecord = value
            End Set
        End Property

        Public Property SCSCOverride() As Boolean
            Get
                Return _SCSCOverride
            End Get
            Set(ByVal value As Boolean)
                _SCSCOverride = value
            End Set
        End Property

        Public Property SKSCFlag() As Boolean
            Get
                Return _SKSCFlag
            End Get
            Set(ByVal value As Boolean)
                _SKSCFlag = value
            End Set
        End Property

        Public Property SKSCPercent() As Double
            Get
                Return _SKSCPercent
            End Get
            Set(ByVal value As Double)
                _SKSCPercent = value
            End Set
        End Property

        Public Property StockClassNo() As String
            Get
                Return _stockClassNo
            End Get
            Set(ByVal value As String)
                _stockClassNo = value
            End Set
        End Property

        Public Property StockNo() As String
            Get
                Return _stockNo
            End Get
            Set(ByVal value As String)
                _stockNo = value
            End Set
        End Property

        Public Property WhNo() As String
            Get
                Return _whNo
            End Get
            Set(ByVal value As String)
                _whNo = value
            End Set
        End Property

        Public Property WHSCOverride() As Boolean
            Get
                Return _WHSCOverride
            End Get
            Set(ByVal value As Boolean)
                _WHSCOverride = value
            End Set
        End Property

    End Class

#End Region

#End Region

#End Region

#Region " RESPONSE DATA TYPES AND CLASSES "

#Region " STORED PROCEDURE RELATED IO STRUCTURES "

#Region " IWISTR.NET - Information Warehouse Stock Surcharge Subroutine Info "
    Partial Public Class StockSurchargeInfo

    End Class
#End Region

#End Region

#End Region

End Class

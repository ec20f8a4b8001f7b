Imports System.Text
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports System.Xml.XPath
Imports System.Xml.Schema

Partial Public Class MasterfileBroker

    Partial Public Class PartialTrackingDataRequest

        ''' <summary>
        ''' The constructor takes all three values as text, so callers can pass raw request values
        ''' without parsing the two counts themselves. The template is fixed here, but the counts
        ''' are only converted to Integer, not checked or clamped.
        ''' </summary>
        Public Sub New(ByVal startIdx As String, ByVal noOfRecs As String, ByVal htmlTemplate As String)
            ' Passing the property ByRef makes VB copy the parsed value back into it. Text that
            ' does not parse, including Nothing or empty, leaves 0.
            Integer.TryParse(startIdx, Me.StartIdx)
            ' Text outside the Integer range also fails to parse and leaves 0. Negative text such
            ' as "-5" parses and is kept as -5, so a negative count can reach ToString.
            Integer.TryParse(noOfRecs, NoOfRecords)
            ' The template is fixed to 26 here, and again in ToString, because the public setter
            ' can later store text of any length.
            Me.HtmlTemplate = GetFixedLengthString(htmlTemplate, 26, , True)
        End Sub

        ''' <summary>
        ''' The request is start index, record count and template joined with no separators, so
        ''' whoever reads it must split it by position. Each count goes through
        ''' GetFormattedNumericValue with the same 0 and 8 arguments, so both numeric fields are
        ''' formatted the same way and differ only in their place in the string.
        ''' </summary>
        Public Overrides Function ToString() As String
            ' Integer.ToString gives plain decimal text before formatting: 25 becomes "25", and a
            ' negative value keeps its leading minus sign.
            Return GetFormattedNumericValue(StartIdx.ToString, 0, 8) &
                GetFormattedNumericValue(NoOfRecords.ToString, 0, 8) &
                GetFixedLengthString(HtmlTemplate, 26, , True)
        End Function

        ''' <summary>
        ''' Reading this back returns exactly what was last stored. A value set by the constructor
        ''' comes back already fixed; a value set here later comes back as given.
        ''' </summary>
        Public Property HtmlTemplate() As String
            Get
                Return _htmlTemplate
            End Get
            Set(ByVal Value As String)
                _htmlTemplate = Value
            End Set
        End Property

        ''' <summary>
        ''' After construction this is 0 both when the text was "0" and when it failed to parse, so
        ''' the two cases cannot be told apart.
        ''' </summary>
        Public Property NoOfRecords() As Integer
            Get
                Return _noOfRecords
            End Get
            Set(ByVal Value As Integer)
                _noOfRecords = Value
            End Set
        End Property

        ''' <summary>
        ''' This holds the parsed start index and follows the same rule as NoOfRecords: 0 stands for
        ''' both a real zero and unparsable text.
        ''' </summary>
        Public Property StartIdx() As Integer
            Get
                Return _startIdx
            End Get
            Set(ByVal Value As Integer)
                _startIdx = Value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' FiscalYear holds a year as text and, when a warehouse is given, the control record fetched
    ''' for that warehouse and year. Its instance checks read that stored record, its shared IsOpen
    ''' and IsValid fetch a fresh one on each call, and equality and ordering look only at the year
    ''' text.
    ''' </summary>
    Public Class FiscalYear
        Implements IComparer(Of FiscalYear)

        ''' <summary>
        ''' Four characters is the width the year takes inside the keys built in this file, where it
        ''' comes from getFullYear rather than from padding.
        ''' </summary>
        Public Const SIZE As Integer = 4

        ''' <summary>
        ''' This leaves FY, CurrWH and the control record all Nothing. Because the FY setter is
        ''' private, such an instance can never gain a year or a record from outside.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' The text goes through getFullYear before it is stored, so FY, ToString, = and Compare
        ''' all see the converted form rather than the caller's text.
        ''' </summary>
        Public Sub New(str As String)
            FY = getFullYear(str)
        End Sub

        ''' <summary>
        ''' The numeric year goes through getFullYear, and the result becomes the stored FY text. No
        ''' warehouse is set, so no control record is loaded.
        ''' </summary>
        Public Sub New(fy As Integer)
            Me.FY = getFullYear(fy)
        End Sub

        Public Sub New(ByVal wh As String, ByVal fy As String)
            ' CurrWH must be assigned before FY, because the FY setter loads the control record
            ' only when a warehouse is already present. Swapping these two lines leaves
            ' CurrFYControlRecord as Nothing.
            CurrWH = wh
            ' The year is stored as given, not passed through getFullYear as the other
            ' constructors do. The lookup still uses getFullYear, but FY, ToString and Compare see
            ' the raw text.
            Me.FY = fy
        End Sub

        ''' <summary>
        ''' Equality uses the FY text only. Warehouse and control record are ignored, so the same
        ''' year held for two different warehouses compares equal. Under VB string equality, a
        ''' Nothing FY and an empty FY also count as equal.
        ''' </summary>
        Public Shared Operator =(fy1 As FiscalYear, fy2 As FiscalYear) As Boolean
            ' Both operands must be non-Nothing, since fy1.FY is read directly. Use Is Nothing,
            ' not =, to test for a missing year.
            Return fy1.FY = fy2.FY
        End Operator

        ''' <summary>
        ''' This is the negation of =, so it follows the same text-only rule and has the same need
        ''' for both operands to be non-Nothing.
        ''' </summary>
        Public Shared Operator <>(fy1 As FiscalYear, fy2 As FiscalYear) As Boolean
            Return Not fy1 = fy2
        End Operator

        ''' <summary>
        ''' This starts as Nothing. It is filled by the FY setter during construction or directly
        ''' through the public setter.
        ''' </summary>
        Private _currFYControlRecord As FY_CONTROLRecord = Nothing
        ''' <summary>
        ''' The public setter lets a caller replace the record directly. That changes Open,
        ''' IsValid() and ValidateNewItemDateRange without touching FY or CurrWH, so those may no
        ''' longer describe the record held here.
        ''' </summary>
        Public Property CurrFYControlRecord() As FY_CONTROLRecord
            Get
                Return _currFYControlRecord
            End Get
            Set(ByVal value As FY_CONTROLRecord)
                _currFYControlRecord = value
            End Set
        End Property

        Private _currWH As String
        ''' <summary>
        ''' Only the FY setter reads this, and only at the moment FY is assigned. Nothing else in
        ''' this class consults it.
        ''' </summary>
        Public Property CurrWH() As String
            Get
                Return _currWH
            End Get
            Set(ByVal value As String)
                _currWH = value
            End Set
        End Property

        ''' <summary>
        ''' This backing field is written only through the private FY setter.
        ''' </summary>
        Private _fy As String
        ''' <summary>
        ''' Only the constructors can set FY, so the control record is loaded once, at construction.
        ''' Assigning CurrWH afterwards does not reload it.
        ''' </summary>
        Public Property FY() As String
            Get
                Return _fy
            End Get
            Private Set(ByVal value As String)
                ' The year is stored before the test that follows, so both the FY check and
                ' getFullYear(FY) read the new year rather than the previous one.
                _fy = value
                ' With no warehouse the record is cleared instead of fetched. New(str) and New(fy
                ' As Integer) never set CurrWH, so they always take this path: Open and IsValid()
                ' read False and ValidateNewItemDateRange rejects every date.
                If CurrWH IsNot Nothing AndAlso FY IsNot Nothing Then
                    ' The key uses the global district, the stored warehouse and the year
                    ' converted by getFullYear. If GetMasterfileRecord returns Nothing, DirectCast
                    ' passes it through and the record stays Nothing. A returned object of any
                    ' other type makes DirectCast throw InvalidCastException.
                    CurrFYControlRecord =
                        DirectCast(GetMasterfileRecord(_MySocketProxy,
                        New MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo, CurrWH, getFullYear(FY))),
                        FY_CONTROLRecord)
                Else
                    ' Only Nothing reaches this branch. An empty warehouse or year is not Nothing,
                    ' so it still goes to the lookup above, unlike the shared IsOpen and IsValid,
                    ' which reject empty text before any lookup.
                    CurrFYControlRecord = Nothing
                End If
            End Set
        End Property

        ''' <summary>
        ''' Compare uses only its two arguments, never Me, so any FiscalYear instance, even one
        ''' built with New(), can serve as a comparer for sorting. String.Compare is
        ''' culture-sensitive, orders Nothing before any text and returns 0 for equal text. For
        ''' example, "2023" against "2024" gives a negative result.
        ''' </summary>
        Public Function Compare(ByVal x As FiscalYear, ByVal y As FiscalYear) As Integer Implements IComparer(Of FiscalYear).Compare
            ' This is a text comparison, so years order correctly only when they have the same
            ' width. A short year kept raw by New(wh, fy) sorts by character against four-digit
            ' ones.
            Return String.Compare(x.FY, y.FY)
        End Function

        ''' <summary>
        ''' For an instance built with New(), this returns Nothing instead of text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return FY
        End Function

        Private _isAccessible As Boolean
        ''' <summary>
        ''' This flag defaults to False. Nothing in this class reads or changes it, so it affects
        ''' none of the checks here.
        ''' </summary>
        Public Property IsAccessible() As Boolean
            Get
                Return _isAccessible
            End Get
            Set(ByVal value As Boolean)
                _isAccessible = value
            End Set
        End Property

        ''' <summary>
        ''' Open reads IsOpen from the record loaded when the instance was built, so it reflects the
        ''' state at that time. The shared IsOpen, by contrast, makes a new lookup on every call.
        ''' </summary>
        ReadOnly Property [Open]() As Boolean
            Get
                ' Return Nothing in a Boolean property yields False, so a year with no control
                ' record reads as closed.
                If CurrFYControlRecord IsNot Nothing Then Return CurrFYControlRecord.IsOpen Else Return Nothing
            End Get
        End Property

        ''' <summary>
        ''' The date and index are passed unchanged to the control record's
        ''' ValidateDateForTransaction. What idxToCheck selects, and which dates pass, is decided
        ''' there.
        ''' </summary>
        Public Function ValidateNewItemDateRange(ByVal dt As Date, ByVal idxToCheck As Integer) As Boolean
            ' With no control record, no date is accepted.
            If CurrFYControlRecord Is Nothing Then Return False Else Return CurrFYControlRecord.ValidateDateForTransaction(dt, idxToCheck)
        End Function

        ''' <summary>
        ''' Every call makes a new lookup. An empty warehouse or year returns False before any
        ''' lookup is made.
        ''' </summary>
        Public Shared Function IsOpen(ByVal wh As String, ByVal fy As String) As Boolean
            ' The guards run before any lookup, so Nothing or empty input sends no request. Text
            ' of only spaces, such as " ", is not empty and still reaches the lookup.
            If String.IsNullOrEmpty(wh) Then Return False
            ' The year is tested as the caller gave it, before getFullYear is applied.
            If String.IsNullOrEmpty(fy) Then Return False
            ' A fresh key is built from the global district, the given warehouse and the converted
            ' year. The result can therefore differ from an existing instance's Open if the record
            ' changed after that instance was built.
            Dim fyr As FY_CONTROLRecord = DirectCast(GetMasterfileRecord(_MySocketProxy,
                                                        New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo, wh, getFullYear(fy))),
                                                        FY_CONTROLRecord)
            ' A control record that exists but is not open also returns False.
            Return fyr IsNot Nothing AndAlso fyr.IsOpen
        End Function

        ''' <summary>
        ''' This is True whenever the control record exists, open or closed. Use IsOpen to also
        ''' require that it is open.
        ''' </summary>
        Public Shared Function IsValid(ByVal wh As String, ByVal fy As String) As Boolean
            ' These guards match those in IsOpen, so both shared checks reject the same empty
            ' input without a lookup.
            If String.IsNullOrEmpty(wh) Then Return False
            If String.IsNullOrEmpty(fy) Then Return False
            ' The fetched record is used only for the Nothing test and then discarded. A caller
            ' that needs its fields must fetch it again or construct an instance.
            Return DirectCast(GetMasterfileRecord(_MySocketProxy,
                                                        New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo, wh, getFullYear(fy))),
                                                        FY_CONTROLRecord) IsNot Nothing
        End Function

        ''' <summary>
        ''' This shares its name with the shared two-argument IsValid. A call with no arguments on
        ''' an instance selects this overload.
        ''' </summary>
        Public Function IsValid() As Boolean
            ' This reflects the record loaded when FY was set; it does not query again.
            Return CurrFYControlRecord IsNot Nothing
        End Function

    End Class

    ''' <summary>
    ''' GenericMasterfileSearchParms builds one fixed-width search request from district, warehouse,
    ''' year, a from/to range, a name or description, an audit ID and a stock number. Values are
    ''' stored mostly as given, and ToString does the padding and blank handling. Because the fields
    ''' are joined with no separators, their order and widths are the request format.
    ''' </summary>
    Public Class GenericMasterfileSearchParms
        Implements IDataRequestParms

        ''' <summary>
        ''' This leaves every field Nothing. ToString then appends nothing for Dist, WH and FY, so
        ''' the request comes out shorter and every later field starts earlier.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Dist, FY and AuditID are normalised here. The other five values are stored exactly as
        ''' passed.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal wh As String, ByVal fy As String, ByVal fromVal As String, ByVal toVal As String,
                        ByVal nameOrDesc As String, ByVal AuditID As String, ByVal stockNumber As String)
            ' Dist is padded only here; ToString appends it as stored. A value assigned later
            ' through the property must already be three characters. AuditID is fixed again in
            ' ToString, so it has no such limit.
            Me.Dist = GetFixedLengthString(dist, 3, "0")
            Me.WH = wh
            ' FY is passed through getFullYear here and appended unchanged in ToString. A value
            ' set later through the property must already be in full form.
            Me.FY = getFullYear(fy)
            ' The bounds are stored raw, and blank handling and "0" fill happen only in ToString.
            ' Reading FromVal or ToVal back therefore returns the caller's own text.
            Me.FromVal = fromVal
            Me.ToVal = toVal
            ' NameOrDesc is also kept raw and is fixed to 30 characters only when the request is
            ' built.
            Me.NameOrDesc = nameOrDesc
            ' Inside this constructor, AuditID names the parameter, because VB names are
            ' case-insensitive and the parameter hides the property. Only the Me. prefix reaches
            ' the property.
            Me.AuditID = GetFixedLengthString(AuditID, 8, " ", True)
            ' The stock number is stored raw. Its blank test and six-character fill are applied
            ' only in ToString.
            Me.StockNumber = stockNumber
        End Sub

        ''' <summary>
        ''' The 69 is district 3 + warehouse 2 + year 4 + from 8 + to 8 + name 30 + audit 8 + stock
        ''' 6. Warehouse is appended without padding, so the total holds only when a two-character
        ''' warehouse is passed. The builder capacity does not enforce the length.
        ''' </summary>
        Const SIZE As Integer = 69
        ''' <summary>
        ''' This has no Overrides, so it shadows Object.ToString. Called through an Object
        ''' reference, it returns the type name instead of the key. Call it through this type or
        ''' IDataRequestParms.
        ''' </summary>
        Public Function ToString() As String Implements IDataRequestParms.ToString
            ' The capacity only presizes the builder. If a field is longer than expected, the
            ' builder grows instead of cutting the text.
            Dim sb As StringBuilder = New StringBuilder(SIZE)
            With sb
                ' With a three-character district and a two-character warehouse, the fields sit at
                ' these zero-based offsets: district 0, warehouse 3, year 5, from 9, to 17, name
                ' 25, audit 55, stock 63, for a total of 69.
                .Append(Me.Dist)
                .Append(Me.WH)
                ' FY is appended exactly as stored; no getFullYear call or padding is applied
                ' here.
                .Append(Me.FY)
                ' A blank bound becomes eight spaces rather than zeros, which keeps "no bound"
                ' distinct from a zero-filled value. Trim returns empty text for Nothing, so
                ' Nothing counts as blank.
                If String.IsNullOrEmpty(Trim(Me.FromVal)) Then
                    ' For example, FromVal "   " trims to empty and becomes eight blanks, while
                    ' "12" goes to GetFixedLengthString with width 8 and fill "0".
                    .Append(Space(8))
                Else
                    ' The untrimmed value is what gets fixed, so leading or trailing spaces in a
                    ' non-blank bound reach GetFixedLengthString unchanged.
                    .Append(GetFixedLengthString(Me.FromVal, 8, "0"))
                End If
                ' ToVal is tested on its own, so one bound can be blank while the other is filled.
                If String.IsNullOrEmpty(Trim(Me.ToVal)) Then
                    .Append(Space(8))
                Else
                    .Append(GetFixedLengthString(Me.ToVal, 8, "0"))
                End If
                ' Text fields are padded with spaces; numeric fields are filled with "0".
                .Append(GetFixedLengthString(Me.NameOrDesc, 30, " ", True))
                ' A value from the constructor was already fixed with the same width and fill, so
                ' it passes through the same call a second time. A value set through the property
                ' is fixed only here.
                .Append(GetFixedLengthString(Me.AuditID, 8, " ", True))
                ' This follows the same rule as the bounds: a blank stock number is six spaces,
                ' not zeros.
                If String.IsNullOrEmpty(Trim(Me.StockNumber)) Then
                    .Append(Space(6))
                Else
                    ' As with the bounds, Trim is used only for the blank test. A value such as "
                    ' 12" is passed with its leading space.
                    .Append(GetFixedLengthString(Me.StockNumber, 6, "0"))
                End If
            End With
            ' The result is the concatenation in the order appended. No separators or trailing
            ' marker are added.
            Return sb.ToString
        End Function

        Private _stockNumber As String
        Public Property StockNumber() As String
            Get
                Return _stockNumber
            End Get
            Set(ByVal Value As String)
                _stockNumber = Value
            End Set
        End Property

        Private _WH As String
        Public Property WH() As String
            Get
                Return _WH
            End Get
            Set(ByVal Value As String)
                _WH = Value
            End Set
        End Property

        Private _dist As String
        ''' <summary>
        ''' ToString appends this value unchanged, unlike the key classes below, which pad the
        ''' district each time they build a key.
        ''' </summary>
        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal Value As String)
                _dist = Value
            End Set
        End Property

        Private _FY As String
        ''' <summary>
        ''' A value set here is appended exactly as given, with no conversion of the year.
        ''' </summary>
        Public Property FY() As String
            Get
                Return _FY
            End Get
            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        Private _FromVal As String
        Public Property FromVal() As String
            Get
                Return _FromVal
            End Get
            Set(ByVal Value As String)
                _FromVal = Value
            End Set
        End Property

        Private _ToVal As String
        Public Property ToVal() As String
            Get
                Return _ToVal
            End Get
            Set(ByVal Value As String)
                _ToVal = Value
            End Set
        End Property

        Private _NameOrDesc As String
        Public Property NameOrDesc() As String
            Get
                Return _NameOrDesc
            End Get
            Set(ByVal Value As String)
                _NameOrDesc = Value
            End Set
        End Property

        Private _AuditID As String
        Public Property AuditID() As String
            Get
                Return _AuditID
            End Get
            Set(ByVal Value As String)
                _AuditID = Value
            End Set
        End Property
    End Class

    Partial Public MustInherit Class MasterfileGetParms
        Implements IDataRequestParms

        ''' <summary>
        ''' Shadows hides Object.ToString by name, and subclasses override this member instead. Only
        ''' calls through this type or IDataRequestParms reach the key layout.
        ''' </summary>
        Public MustOverride Shadows Function ToString() As String Implements IDataRequestParms.ToString

        ''' <summary>
        ''' Each read builds a new record object of the type this key addresses.
        ''' </summary>
        Public MustOverride ReadOnly Property NewInstance() As MasterfileRecordBase

        ''' <summary>
        ''' The constructor is protected, so instances exist only through a derived key type.
        ''' </summary>
        Protected Sub New()
        End Sub

        ''' <summary>
        ''' The warehouse key is district plus warehouse number, with no year. Every key class below
        ''' stores its values raw and applies widths and fill only when ToString runs, so a property
        ''' changed after construction is reflected in the next key built.
        ''' </summary>
        Public Class WAREHOUSEGetParms
            Inherits MasterfileGetParms

            ''' <summary>
            ''' No padding or checks happen here. Nothing passes through to ToString, which hands it
            ''' to GetFixedLengthString like any other value.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal whNo As String)
                Me.Dist = dist
                Me.WhNo = whNo
            End Sub

            ''' <summary>
            ''' This property binds this key to WAREHOUSERecord. Since the key classes are built the
            ''' same way, it is what distinguishes one record type from another when two layouts
            ''' match.
            ''' </summary>
            Public Overrides ReadOnly Property NewInstance() As MasterfileRecordBase
                Get
                    Return New WAREHOUSERecord
                End Get
            End Property

            ''' <summary>
            ''' In this class, SIZE is used only as the builder's starting capacity.
            ''' </summary>
            Public Const SIZE As Integer = 5
            ''' <summary>
            ''' 5 = district 3 + warehouse 2. The fields are concatenated with no separators, so
            ''' their order and widths define the key.
            ''' </summary>
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    ' Each numeric field is passed with its width and "0" as fill. Every key below
                    ' uses the same three-character district at the start.
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    .Append(GetFixedLengthString(Me.WhNo, 2, "0"))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _whNo As String
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' This key adds a year after the warehouse, making it a district, warehouse and year key.
        ''' </summary>
        Public Class STORES_SYSTEMGetParms
            Inherits MasterfileGetParms

            ''' <summary>
            ''' The year is stored as passed. Conversion through getFullYear happens only in
            ''' ToString, so FY reads back in the caller's form.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String)
                Me.Dist = dist
                Me.WhNo = whNo
                Me.FY = fy
            End Sub

            ''' <summary>
            ''' This binds the key to STORES_SYSTEMRecord. That is the only difference from
            ''' FY_CONTROLGetParms.
            ''' </summary>
            Public Overrides ReadOnly Property NewInstance() As MasterfileRecordBase
                Get
                    Return New STORES_SYSTEMRecord
                End Get
            End Property

            Public Const SIZE As Integer = 9
            ''' <summary>
            ''' 9 = 3 + 2 + 4 year characters. This layout matches FY_CONTROLGetParms; the two
            ''' differ only in NewInstance.
            ''' </summary>
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    .Append(GetFixedLengthString(Me.WhNo, 2, "0"))
                    ' The year is not passed to GetFixedLengthString. Its width is whatever
                    ' getFullYear returns, so the key reaches 9 characters only when that result
                    ' is four characters long.
                    .Append(getFullYear(Me.FY))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _FY As String
            Public Property FY() As String
                Get
                    Return _FY
                End Get
                Set(ByVal Value As String)
                    _FY = Value
                End Set
            End Property

            Private _whNo As String
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' This key locates a warehouse position by district, warehouse and an eight-character
        ''' locator code.
        ''' </summary>
        Public Class WHOUSE_LOCATORGetParms
            Inherits MasterfileGetParms

            ''' <summary>
            ''' The locator is stored exactly as given, including any spaces, until ToString fixes
            ''' its width.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal whLoc As String)
                Me.Dist = dist
                Me.WhNo = whNo
                Me.WHLocator = whLoc
            End Sub

            ''' <summary>
            ''' This binds the key to WHOUSE_LOCATORRecord.
            ''' </summary>
            Public Overrides ReadOnly Property NewInstance() As MasterfileRecordBase
                Get
                    Return New WHOUSE_LOCATORRecord
                End Get
            End Property

            ''' <summary>
            ''' 13 = 3 + 2 + 8. The locator is text, so it is space-padded rather than zero-filled.
            ''' </summary>
            Public Const SIZE As Integer = 13
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    .Append(GetFixedLengthString(Me.WhNo, 2, "0"))
                    ' The extra True argument appears in this file only on text fields (locator,
                    ' name, audit ID and template), never on the "0"-filled numeric fields.
                    .Append(GetFixedLengthString(Me.WHLocator, 8, " ", True))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _WHLocator As String
            Public Property WHLocator() As String
                Get
                    Return _WHLocator
                End Get
                Set(ByVal Value As String)
                    _WHLocator = Value
                End Set
            End Property

            Private _whNo As String
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' The site key has only a district and a four-character site number, so it is not tied to
        ''' any warehouse or year.
        ''' </summary>
        Public Class SITEGetParms
            Inherits MasterfileGetParms

            ''' <summary>
            ''' The site number is stored raw and zero-filled only when the key is built.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal siteNo As String)
                Me.Dist = dist
                Me.SiteNo = siteNo
            End Sub

            ''' <summary>
            ''' This binds the key to SITERecord.
            ''' </summary>
            Public Overrides ReadOnly Property NewInstance() As MasterfileRecordBase
                Get
                    Return New SITERecord
                End Get
            End Property

            ''' <summary>
            ''' 7 = district 3 + site 4. The key has no warehouse or year.
            ''' </summary>
            Public Const SIZE As Integer = 7
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    ' The site number uses width 4 here, as it also does in WHOUSE_SITEGetParms
                    ' and STOCK_SITEGetParms.
                    .Append(GetFixedLengthString(Me.SiteNo, 4, "0"))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _siteNo As String
            Public Property SiteNo() As String
                Get
                    Return _siteNo
                End Get
                Set(ByVal Value As String)
                    _siteNo = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' This key ties a site to a warehouse and year, with the site placed after the year.
        ''' </summary>
        Public Class WHOUSE_SITEGetParms
            Inherits MasterfileGetParms

            ''' <summary>
            ''' The parameter order matches the order of the fields in the key, with the year before
            ''' the site.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal siteNo As String)
                Me.Dist = dist
                Me.WhNo = whNo
                Me.FY = fy
                Me.SiteNo = siteNo
            End Sub

            ''' <summary>
            ''' This binds the key to WHOUSE_SITERecord.
            ''' </summary>
            Public Overrides ReadOnly Property NewInstance() As MasterfileRecordBase
                Get
                    Return New WHOUSE_SITERecord
                End Get
            End Property

            ''' <summary>
            ''' 13 = 3 + 2 + 4 + site 4.
            ''' </summary>
            Public Const SIZE As Integer = 13
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    .Append(GetFixedLengthString(Me.WhNo, 2, "0"))
                    ' With four year characters, the site starts at zero-based offset 9 and the
                    ' key ends at 13.
                    .Append(getFullYear(Me.FY))
                    .Append(GetFixedLengthString(Me.SiteNo, 4, "0"))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _FY As String
            Public Property FY() As String
                Get
                    Return _FY
                End Get
                Set(ByVal Value As String)
                    _FY = Value
                End Set
            End Property

            Private _siteNo As String
            Public Property SiteNo() As String
                Get
                    Return _siteNo
                End Get
                Set(ByVal Value As String)
                    _siteNo = Value
                End Set
            End Property

            Private _whNo As String
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' This key is used for every existence and open check in FiscalYear. It has the same
        ''' 9-character layout as STORES_SYSTEMGetParms.
        ''' </summary>
        Public Class FY_CONTROLGetParms
            Inherits MasterfileGetParms

            ''' <summary>
            ''' FiscalYear passes a year that has already been through getFullYear, and ToString
            ''' applies getFullYear again, so on that path the year is converted twice.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String)
                Me.Dist = dist
                Me.WhNo = whNo
                Me.FY = fy
            End Sub

            ''' <summary>
            ''' This binds the key to FY_CONTROLRecord. FiscalYear casts to that type the record
            ''' returned for this key.
            ''' </summary>
            Public Overrides ReadOnly Property NewInstance() As MasterfileRecordBase
                Get
                    Return New FY_CONTROLRecord
                End Get
            End Property

            ''' <summary>
            ''' The key is 9 characters: district 3, warehouse 2 and year 4.
            ''' </summary>
            Public Const SIZE As Integer = 9
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    .Append(GetFixedLengthString(Me.WhNo, 2, "0"))
                    .Append(getFullYear(Me.FY))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _FY As String
            Public Property FY() As String
                Get
                    Return _FY
                End Get
                Set(ByVal Value As String)
                    _FY = Value
                End Set
            End Property

            Private _whNo As String
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' The stock class key is district, warehouse and a two-character class code.
        ''' </summary>
        Public Class STOCK_CLASSGetParms
            Inherits MasterfileGetParms

            ''' <summary>
            ''' The class code is stored raw and zero-filled to two characters only when the key is
            ''' built.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal stockClass As String)
                Me.Dist = dist
                Me.WhNo = whNo
                Me.StockClass = stockClass
            End Sub

            ''' <summary>
            ''' This binds the key to STOCK_CLASSRecord.
            ''' </summary>
            Public Overrides ReadOnly Property NewInstance() As MasterfileRecordBase
                Get
                    Return New STOCK_CLASSRecord
                End Get
            End Property

            ''' <summary>
            ''' 7 = 3 + 2 + class 2. The stock class key has no year.
            ''' </summary>
            Public Const SIZE As Integer = 7
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    .Append(GetFixedLengthString(Me.WhNo, 2, "0"))
                    ' A class code longer than two characters is passed to GetFixedLengthString
                    ' like any other value, with width 2 and fill "0".
                    .Append(GetFixedLengthString(Me.StockClass, 2, "0"))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _stockClass As String
            Public Property StockClass() As String
                Get
                    Return _stockClass
                End Get
                Set(ByVal Value As String)
                    _stockClass = Value
                End Set
            End Property

            Private _whNo As String
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' This key identifies a stock item at one site within a warehouse and year.
        ''' </summary>
        Public Class STOCK_SITEGetParms
            Inherits MasterfileGetParms

            ''' <summary>
            ''' The parameters follow the key order: district, warehouse, year, stock number, then
            ''' site.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal stockNo As String, ByVal siteNo As String)
                Me.Dist = dist
                Me.WhNo = whNo
                Me.FY = fy
                Me.StockNo = stockNo
                Me.SiteNo = siteNo
            End Sub

            ''' <summary>
            ''' This binds the key to STOCK_SITERecord.
            ''' </summary>
            Public Overrides ReadOnly Property NewInstance() As MasterfileRecordBase
                Get
                    Return New STOCK_SITERecord
                End Get
            End Property

            ''' <summary>
            ''' 19 = 3 + 2 + 4 + stock 6 + site 4. Changing any width moves every field after it.
            ''' </summary>
            Public Const SIZE As Integer = 19
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    .Append(GetFixedLengthString(Me.WhNo, 2, "0"))
                    ' Zero-based offsets in this key are district 0, warehouse 3, year 5, stock 9
                    ' and site 15, ending at 19.
                    .Append(getFullYear(Me.FY))
                    .Append(GetFixedLengthString(Me.StockNo, 6, "0"))
                    .Append(GetFixedLengthString(Me.SiteNo, 4, "0"))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _FY As String
            Public Property FY() As String
                Get
                    Return _FY
                End Get
                Set(ByVal Value As String)
                    _FY = Value
                End Set
            End Property

            Private _siteNo As String
            Public Property SiteNo() As String
                Get
                    Return _siteNo
                End Get
                Set(ByVal Value As String)
                    _siteNo = Value
                End Set
            End Property

            Private _stockNo As String
            Public Property StockNo() As String
                Get
                    Return _stockNo
                End Get
                Set(ByVal Value As String)
                    _stockNo = Value
                End Set
            End Property

            Private _whNo As String
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' The vendor key is district plus a six-character vendor number, so vendors are not split
        ''' by warehouse or year.
        ''' </summary>
        Public Class VENDORGetParms
            Inherits MasterfileGetParms

            ''' <summary>
            ''' The vendor number is stored raw and zero-filled only when the key is built.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal vendorNo As String)
                Me.Dist = dist
                Me.VendorNo = vendorNo
            End Sub

            ''' <summary>
            ''' This binds the key to VENDORRecord.
            ''' </summary>
            Public Overrides ReadOnly Property NewInstance() As MasterfileRecordBase
                Get
                    Return New VENDORRecord
                End Get
            End Property

            ''' <summary>
            ''' 9 = district 3 + vendor 6.
            ''' </summary>
            Public Const SIZE As Integer = 9
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    ' The vendor number uses the same width and fill as the stock number fields in
                    ' this file.
                    .Append(GetFixedLengthString(Me.VendorNo, 6, "0"))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _vendorNo As String
            Public Property VendorNo() As String
                Get
                    Return _vendorNo
                End Get
                Set(ByVal Value As String)
                    _vendorNo = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' The stock key is a stock item within a warehouse and year.
        ''' </summary>
        Public Class STOCKGetParms
            Inherits MasterfileGetParms

            ''' <summary>
            ''' All four values are stored raw; ToString converts the year and pads the rest.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal stockNo As String)
                Me.Dist = dist
                Me.WhNo = whNo
                Me.FY = fy
                Me.StockNo = stockNo
            End Sub

            ''' <summary>
            ''' This binds the key to STOCKRecord.
            ''' </summary>
            Public Overrides ReadOnly Property NewInstance() As MasterfileRecordBase
                Get
                    Return New STOCKRecord
                End Get
            End Property

            ''' <summary>
            ''' 15 = 3 + 2 + 4 + stock 6. The layout is identical to STOCK_EXTGetParms, so only
            ''' NewInstance tells the two apart.
            ''' </summary>
            Public Const SIZE As Integer = 15
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    .Append(GetFixedLengthString(Me.WhNo, 2, "0"))
                    ' The stock number follows the year directly, starting at zero-based offset 9.
                    .Append(getFullYear(Me.FY))
                    .Append(GetFixedLengthString(Me.StockNo, 6, "0"))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _FY As String
            Public Property FY() As String
                Get
                    Return _FY
                End Get
                Set(ByVal Value As String)
                    _FY = Value
                End Set
            End Property

            Private _stockNo As String
            Public Property StockNo() As String
                Get
                    Return _stockNo
                End Get
                Set(ByVal Value As String)
                    _stockNo = Value
                End Set
            End Property

            Private _whNo As String
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' The extended stock key is built from the same four fields as STOCKGetParms.
        ''' </summary>
        Public Class STOCK_EXTGetParms
            Inherits MasterfileGetParms

            ''' <summary>
            ''' The parameters and their order are the same as in STOCKGetParms.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal stockNo As String)
                Me.Dist = dist
                Me.WhNo = whNo
                Me.FY = fy
                Me.StockNo = stockNo
            End Sub

            ''' <summary>
            ''' This binds the key to STOCK_EXTRecord. For the same inputs, this is the only thing
            ''' that differs from STOCKGetParms.
            ''' </summary>
            Public Overrides ReadOnly Property NewInstance() As MasterfileRecordBase
                Get
                    Return New STOCK_EXTRecord
                End Get
            End Property

            ''' <summary>
            ''' 15 = 3 + 2 + 4 + stock 6, the same as STOCKGetParms.
            ''' </summary>
            Public Const SIZE As Integer = 15
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    .Append(GetFixedLengthString(Me.WhNo, 2, "0"))
                    ' The year is converted by getFullYear exactly as in STOCKGetParms, so both
                    ' keys agree character for character.
                    .Append(getFullYear(Me.FY))
                    .Append(GetFixedLengthString(Me.StockNo, 6, "0"))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _FY As String
            Public Property FY() As String
                Get
                    Return _FY
                End Get
                Set(ByVal Value As String)
                    _FY = Value
                End Set
            End Property

            Private _stockNo As String
            Public Property StockNo() As String
                Get
                    Return _stockNo
                End Get
                Set(ByVal Value As String)
                    _stockNo = Value
                End Set
            End Property

            Private _whNo As String
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' The stock description key is district, warehouse and stock number.
        ''' </summary>
        Public Class STOCK_DESCGetParms
            Inherits MasterfileGetParms

            ''' <summary>
            ''' Because there is no year parameter, the same description key is built regardless of
            ''' fiscal year.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal stockNo As String)
                Me.Dist = dist
                Me.WhNo = whNo
                Me.StockNo = stockNo
            End Sub

            ''' <summary>
            ''' This binds the key to STOCK_DESCRecord.
            ''' </summary>
            Public Overrides ReadOnly Property NewInstance() As MasterfileRecordBase
                Get
                    Return New STOCK_DESCRecord
                End Get
            End Property

            ''' <summary>
            ''' 11 = 3 + 2 + stock 6. The description is keyed without a year.
            ''' </summary>
            Public Const SIZE As Integer = 11
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    .Append(GetFixedLengthString(Me.WhNo, 2, "0"))
                    ' The stock number starts at zero-based offset 5 here, not 9 as in the keys
                    ' that include a year.
                    .Append(GetFixedLengthString(Me.StockNo, 6, "0"))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _stockNo As String
            Public Property StockNo() As String
                Get
                    Return _stockNo
                End Get
                Set(ByVal Value As String)
                    _stockNo = Value
                End Set
            End Property

            Private _whNo As String
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' This class is nested here but does not inherit MasterfileGetParms, so it has no
        ''' NewInstance and its ToString overrides Object.ToString. The key is 15 characters: 3 + 2
        ''' + 4 + order 6.
        ''' </summary>
        Public Class OrderHeaderAndDetailGetParms
            ''' <summary>
            ''' All four values are stored as given. Padding and year conversion happen in ToString.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal orderNo As String)
                Me.Dist = dist
                Me.WhNo = whNo
                Me.FY = fy
                Me.OrderNo = orderNo
            End Sub

            ''' <summary>
            ''' The constant is 3 + 2 + 4 + 6 = 15 and is used only as the builder's starting
            ''' capacity.
            ''' </summary>
            Public Const SIZE As Integer = 15
            ''' <summary>
            ''' Because this is a true override, the key is returned even when the object is held as
            ''' Object, as in concatenation or string formatting.
            ''' </summary>
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    .Append(GetFixedLengthString(Me.WhNo, 2, "0"))
                    .Append(getFullYear(Me.FY))
                    ' The order number takes the last six places, with "0" as fill.
                    .Append(GetFixedLengthString(Me.OrderNo, 6, "0"))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _FY As String
            Public Property FY() As String
                Get
                    Return _FY
                End Get
                Set(ByVal Value As String)
                    _FY = Value
                End Set
            End Property

            Private _orderNo As String
            Public Property OrderNo() As String
                Get
                    Return _orderNo
                End Get
                Set(ByVal Value As String)
                    _orderNo = Value
                End Set
            End Property

            Private _whNo As String
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' This key addresses one receipt line: the order key layout followed by a four-character
        ''' line number, 3 + 2 + 4 + 6 + 4 = 19. Like the order and issue keys, it does not derive
        ''' from MasterfileGetParms.
        ''' </summary>
        Public Class ReceiptDetailsGetParms
            ''' <summary>
            ''' The parameters follow the key order, ending with the line number.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal orderNo As String,
                            ByVal lineNo As String)
                Me.Dist = dist
                Me.WhNo = whNo
                Me.FY = fy
                Me.OrderNo = orderNo
                Me.LineNo = lineNo
            End Sub

            Public Const SIZE As Integer = 19
            ''' <summary>
            ''' As an override of Object.ToString, this returns the key through any reference type.
            ''' </summary>
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    .Append(GetFixedLengthString(Me.WhNo, 2, "0"))
                    .Append(getFullYear(Me.FY))
                    .Append(GetFixedLengthString(Me.OrderNo, 6, "0"))
                    ' The line number comes last, so for the same district, warehouse, year and
                    ' order, every receipt line key begins with the same 15 characters that
                    ' OrderHeaderAndDetailGetParms builds.
                    .Append(GetFixedLengthString(Me.LineNo, 4, "0"))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _FY As String
            Public Property FY() As String
                Get
                    Return _FY
                End Get
                Set(ByVal Value As String)
                    _FY = Value
                End Set
            End Property

            Private _lineNo As String
            Public Property LineNo() As String
                Get
                    Return _lineNo
                End Get
                Set(ByVal Value As String)
                    _lineNo = Value
                End Set
            End Property

            Private _orderNo As String
            Public Property OrderNo() As String
                Get
                    Return _orderNo
                End Get
                Set(ByVal Value As String)
                    _orderNo = Value
                End Set
            End Property

            Private _whNo As String
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' This does not inherit MasterfileGetParms. It uses the same 15-character layout as the
        ''' order key, with the issue number in the last six places.
        ''' </summary>
        Public Class IssueHeaderAndDetailGetParms
            ''' <summary>
            ''' The values are stored raw. Only ToString converts the year and pads the district,
            ''' warehouse and issue number.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal whNo As String, ByVal fy As String, ByVal issueNo As String)
                Me.Dist = dist
                Me.WhNo = whNo
                Me.FY = fy
                Me.IssueNo = issueNo
            End Sub

            Public Const SIZE As Integer = 15
            ''' <summary>
            ''' This is an override of Object.ToString, so the key is returned through any reference
            ''' type.
            ''' </summary>
            Public Overrides Function ToString() As String
                Dim sb As StringBuilder = New StringBuilder(SIZE)
                With sb
                    .Append(GetFixedLengthString(Me.Dist, 3, "0"))
                    .Append(GetFixedLengthString(Me.WhNo, 2, "0"))
                    .Append(getFullYear(Me.FY))
                    ' The issue number uses the same width and fill as the order number, so only
                    ' the value tells an issue key from an order key.
                    .Append(GetFixedLengthString(Me.IssueNo, 6, "0"))
                End With
                Return sb.ToString()
            End Function

            Private _dist As String
            Public Property Dist() As String
                Get
                    Return _dist
                End Get
                Set(ByVal Value As String)
                    _dist = Value
                End Set
            End Property

            Private _FY As String
            Public Property FY() As String
                Get
                    Return _FY
                End Get
                Set(ByVal Value As String)
                    _FY = Value
                End Set
            End Property

            Private _issueNo As String
            Public Property IssueNo() As String
                Get
                    Return _issueNo
                End Get
                Set(ByVal Value As String)
                    _issueNo = Value
                End Set
            End Property

            Private _whNo As String
            Public Property WhNo() As String
                Get
                    Return _whNo
                End Get
                Set(ByVal Value As String)
                    _whNo = Value
                End Set
            End Property

        End Class

        Partial Public Class BackIssuesGetParms

            ''' <summary>
            ''' This is private, so a back-issue request always starts with district, both
            ''' warehouses and the logon year.
            ''' </summary>
            Private Sub New()
            End Sub

            ''' <summary>
            ''' The jobWH parameter follows logonFY, so the order of the arguments differs from the
            ''' order in which the warehouses are named.
            ''' </summary>
            Public Sub New(ByVal dist As String, ByVal logonWH As String, ByVal logonFY As String, ByVal jobWH As String)
                Me.Dist = dist
                Me.LogonWH = logonWH
                ' The logon year is stored as passed, with no getFullYear conversion at this
                ' point.
                Me.LogonFY = logonFY
                ' The year to process starts as the logon year.
                Me.FYToProcess = Me.LogonFY
                ' The job warehouse is kept separate from the logon warehouse, so the two can
                ' differ.
                Me.JobWH = jobWH
            End Sub

            ''' <summary>
            ''' Both dates hold the default Date value until they are set.
            ''' </summary>
            Private _fromDate As Date
            Private _toDate As Date

            ''' <summary>
            ''' The issue-number range and the line number are Nothing until set.
            ''' </summary>
            Private _issueNoFrom As String
            Private _issueNoTo As String
            Private _lineNo As String
            ''' <summary>
            ''' New String(9) gives ten slots, indices 0 to 9, all Nothing until set.
            ''' </summary>
            Private _skNos As String() = New String(9) {}
            ''' <summary>
            ''' This flag stays Nothing until assigned.
            ''' </summary>
            Private _siteFlag As String
            ''' <summary>
            ''' This also has ten slots, indices 0 to 9.
            ''' </summary>
            Private _siteNos As String() = New String(9) {}
            ''' <summary>
            ''' The sort flag stays Nothing until assigned.
            ''' </summary>
            Private _sortFlag As String

            ''' <summary>
            ''' The report flag stays Nothing until assigned.
            ''' </summary>
            Private _reportFlag As String

            ''' <summary>
            ''' This is Shared ReadOnly rather than Const like the other SIZE values. It is read at
            ''' run time and cannot be used where a constant expression is required, such as in
            ''' another Const.
            ''' </summary>
            Public Shared ReadOnly SIZE As Integer = 181

            ''' <summary>
            ''' Printing is on unless turned off.
            ''' </summary>
            Private _printBI As Boolean = True
            ''' <summary>
            ''' The report title stays Nothing until assigned.
            ''' </summary>
            Private _reportTitle As String

        End Class
    End Class

End Class

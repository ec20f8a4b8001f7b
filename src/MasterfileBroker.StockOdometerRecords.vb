' Wraps STRSYS records (stock, stock extension, stock description lines, odometers, program
' options and fiscal-year control) in MasterfileRecordBase subclasses. Each subclass names its
' database and record and builds a lookup key from the record's fields. Accessors read fields by
' casting the base Value to the record type, and setters change a local copy and write it back.
' Two collection classes group records. One holds the three odometers and four program options for
' a district and year, fills them from fixed-width reply strings and builds request strings. The
' other holds 96 stock description lines that can be sorted by key and joined into text.
Option Strict Off
Option Explicit On

Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.STRSYS

Partial Public Class MasterfileBroker

    Partial Public Class STOCKRecord
        Inherits MasterfileRecordBase
        ''' <summary>
        ''' Reads and writes the STOCK field MaxIbissue. The setter copies Value into a local,
        ''' changes it and assigns it back, so the change lands in Value even when the cast yields a
        ''' separate copy of the record.
        ''' </summary>
        Public Property MaxBackIssue() As Double
            Get
                Return CType(Value, STOCK).MaxIbissue
            End Get
            Set(value As Double)
                Dim sk As STOCK = CType(Me.Value, STOCK)
                sk.MaxIbissue = value
                Me.Value = sk
            End Set
        End Property
        ''' <summary>
        ''' Setting the year writes the same text to both YrNo and Year, so the two fields agree
        ''' after any set through this property; the getter reads only YrNo.
        ''' </summary>
        Public Property YrNo() As String
            Get
                Return CType(Value, STOCK).YrNo
            End Get
            Set(value As String)
                Dim sk As STOCK = CType(Me.Value, STOCK)
                sk.YrNo = value
                sk.Year = value
                Me.Value = sk
            End Set
        End Property
        ''' <summary>
        ''' Builds get parameters from the global district number plus the given warehouse, fiscal
        ''' year and stock number, and fetches through the shared socket proxy. Any non-Nothing
        ''' result counts as the stock existing.
        ''' </summary>
        Public Shared Function DoesStockExist(ByVal wh As String, ByVal fy As String, ByVal skNo As String) As Boolean
            Return GetStockRecord(EntryPoint._MySocketProxy, New MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, wh, fy, skNo)) IsNot Nothing
        End Function
    End Class
    Public Class STOCK_EXTRecord
        Inherits MasterfileRecordBase
#Region " Private Constants for Database and Recordnames "
        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "STOCK_EXT"
#End Region
        ''' <summary>
        ''' The no-argument form starts from a new empty STOCK_EXT, so the accessors below have a
        ''' value to cast.
        ''' </summary>
        Public Sub New()
            MyBase.New(New STOCK_EXT(Nothing))
        End Sub
        Public Sub New(ByVal val As STOCK_EXT)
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
        ''' The stock number alone is the key of an extension record.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Return CType(Value, STOCK_EXT).SkNo
            End Get
        End Property

        ''' <summary>
        ''' Any failure reading the value, such as Value not being a STOCK_EXT, is swallowed, and
        ''' the caption comes back as Nothing.
        ''' </summary>
        Public Overrides ReadOnly Property DisplayDesc As String
            Get
                Dim rStr As String = Nothing
                Try
                    rStr = CType(Value, STOCK_EXT).SkNo
                Catch ex As Exception
                End Try
                Return rStr
            End Get
        End Property

    End Class
    Public Class STOCK_DESCRecord
        Inherits MasterfileRecordBase
#Region " Private Constants for Database and Recordnames "
        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "STOCK_DESC"
#End Region
        Public Sub New()
            MyBase.New(New STOCK_DESC(Nothing))
        End Sub
        Public Sub New(ByVal val As STOCK_DESC)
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
        ''' Joins warehouse, stock number and sequence with no separator; for example, warehouse
        ''' "01", stock "A100" and sequence 3 give "01A1003". The cast sits outside the Try, so a
        ''' wrong value type still throws, while a failure during the join returns Nothing.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Dim sd As STOCK_DESC = CType(Value, STOCK_DESC)
                Dim kstr As String = Nothing
                Try
                    kstr = sd.WhNo & sd.SkNo & sd.SeqNo
                Catch ex As Exception
                End Try
                Return kstr
            End Get
        End Property

        ''' <summary>
        ''' Sequence number as an integer; STOCK_DESCRecords treats 0 as an unused slot when
        ''' counting and joining lines.
        ''' </summary>
        Public ReadOnly Property LineNo As Integer
            Get
                Return CType(Value, STOCK_DESC).SeqNo
            End Get
        End Property
        ''' <summary>
        ''' Caption is the stock number, " - ", then the description; it is Nothing if reading the
        ''' value fails.
        ''' </summary>
        Public Overrides ReadOnly Property DisplayDesc As String
            Get
                Dim rStr As String = Nothing


                Try
                    Dim sd As STOCK_DESC = CType(Value, STOCK_DESC)
                    rStr = sd.SkNo & " - " & sd.Desc
                Catch ex As Exception
                End Try
                Return rStr
            End Get
        End Property
        ''' <summary>
        ''' Description text alone, which STOCK_DESCRecords.ToDisplayString lays out as one
        ''' 30-character line per record.
        ''' </summary>
        Public ReadOnly Property MessageLine As String
            Get
                Dim rStr As String = Nothing


                Try
                    rStr = CType(Value, STOCK_DESC).Desc
                Catch ex As Exception
                End Try
                Return rStr
            End Get
        End Property

    End Class

    Public Class ODOMETERRecord
        Inherits MasterfileRecordBase
#Region " Private Constants for Database and Recordnames "
        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "ODOMETER"
#End Region
        Public Sub New()
            MyBase.New(New ODOMETER(Nothing))
        End Sub
        ''' <summary>
        ''' Fills the district from the user's district number and keeps two characters starting at
        ''' offset 2 of the full year, so a four-character year keeps its last two. It then sets
        ''' kind and next number, and Value is reassigned because the changes were made on a local.
        ''' </summary>
        Public Sub New(ByVal fy As String, ByVal type As String, ByVal nextNo As String)
            Me.New()
            Dim odo As ODOMETER = CType(Value, ODOMETER)
            odo.DiNo = TELTANORClass.UserDiNo
            odo.YrNo = getFullYear(fy).Substring(2, 2)
            odo.Kind = type
            odo.NextNo = nextNo
            Value = odo
        End Sub
        ''' <summary>
        ''' Leaves the next number as Nothing, which DisplayDesc shows as STR_NotOnFile.
        ''' </summary>
        Public Sub New(ByVal fy As String, ByVal type As String)
            Me.New(fy, type, Nothing)
        End Sub
        Public Sub New(ByVal val As ODOMETER)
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
        ''' District, two-digit year and kind are joined, identifying an odometer by all three.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Dim odo As ODOMETER = CType(Value, ODOMETER)
                Return odo.DiNo & odo.YrNo & odo.Kind
            End Get
        End Property

        ''' <summary>
        ''' NextNo is trimmed, and a blank value or one whose first character is NUL shows as
        ''' STR_NotOnFile. Kind "PL" with NextNo "  000045" shows "PL - 000045". Any failure returns
        ''' Nothing.
        ''' </summary>
        Public Overrides ReadOnly Property DisplayDesc As String
            Get
                Dim rStr As String = Nothing


                Try
                    Dim odo As ODOMETER = CType(Value, ODOMETER)
                    Dim sStr As String = Trim(odo.NextNo)
                    If String.IsNullOrEmpty(sStr) Then sStr = STR_NotOnFile
                    If Asc(sStr.Substring(0, 1)) = 0 Then
                        sStr = STR_NotOnFile
                    End If
                    rStr = odo.Kind & " - " & sStr
                Catch ex As Exception
                End Try
                Return rStr
            End Get
        End Property

        ''' <summary>
        ''' Kind of odometer, one of ODOMETER_TYPES when built by ODOMETERS_PROG_OPTIONSRecords.
        ''' </summary>
        Public ReadOnly Property OdometerType As String
            Get
                Return CType(Value, ODOMETER).Kind
            End Get
        End Property

        ''' <summary>
        ''' Raw next number, untrimmed and possibly Nothing.
        ''' </summary>
        Public ReadOnly Property Odometer As String
            Get
                Return CType(Value, ODOMETER).NextNo
            End Get
        End Property
    End Class
    Public Class PROGRAM_OPTIONRecord
        Inherits MasterfileRecordBase
#Region " Private Constants for Database and Recordnames "
        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "PROGRAM_OPTION"
#End Region

        Public Sub New()
            MyBase.New(New PROGRAM_OPTION(Nothing))
        End Sub

        Public Sub New(ByVal pgmName As String)
            Me.New(pgmName, Nothing)
        End Sub

        ''' <summary>
        ''' Same local-then-reassign pattern as the odometer constructor: district from the user's
        ''' district number, then program name and the raw parameter string.
        ''' </summary>
        Public Sub New(ByVal pgmName As String, ByVal parms As String)
            Me.New()
            Dim po As PROGRAM_OPTION = CType(Value, PROGRAM_OPTION)
            po.DiNo = TELTANORClass.UserDiNo
            po.PgName = pgmName
            po.Parms = parms
            Value = po
        End Sub

        Public Sub New(ByVal val As PROGRAM_OPTION)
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
        ''' District plus program name with no year, so one option record serves every year of a
        ''' district.
        ''' </summary>
        Public Overrides ReadOnly Property Key() As String
            Get
                Dim po As PROGRAM_OPTION = CType(Value, PROGRAM_OPTION)
                Return po.DiNo & po.PgName
            End Get
        End Property

        ''' <summary>
        ''' Shows the program name, or STR_NotOnFile if it is blank or begins with NUL, then " - "
        ''' and the raw parameters.
        ''' </summary>
        Public Overrides ReadOnly Property DisplayDesc As String
            Get
                Dim rStr As String = Nothing

                Try
                    Dim pobj As PROGRAM_OPTION = CType(Value, PROGRAM_OPTION)
                    Dim pname As String = Trim(pobj.PgName)
                    If String.IsNullOrEmpty(pname) Then pname = STR_NotOnFile
                    If Asc(pname.Substring(0, 1)) = 0 Then
                        pname = STR_NotOnFile
                    End If
                    rStr = pname & " - " & pobj.Parms
                Catch ex As Exception
                End Try
                Return rStr
            End Get
        End Property
        Public ReadOnly Property ProgName As String
            Get
                Return CType(Value, PROGRAM_OPTION).PgName
            End Get
        End Property

        ''' <summary>
        ''' First parameter character passed through HPYesNoToBoolean; missing parameters give
        ''' False.
        ''' </summary>
        Public ReadOnly Property DateFlag As Boolean
            Get
                Dim pobj As PROGRAM_OPTION = CType(Value, PROGRAM_OPTION)
                If String.IsNullOrEmpty(pobj.Parms) Then
                    Return False
                Else
                    Return HPYesNoToBoolean(pobj.Parms.Substring(0, 1))
                End If
            End Get
        End Property

        ''' <summary>
        ''' Second parameter character passed through HPYesNoToBoolean, so non-empty Parms must have
        ''' at least two characters; values from ParseProgOptionValues are 50 characters long.
        ''' </summary>
        Public ReadOnly Property AutoNumber As Boolean
            Get
                Dim pobj As PROGRAM_OPTION = CType(Value, PROGRAM_OPTION)
                If String.IsNullOrEmpty(pobj.Parms) Then
                    Return False
                Else
                    Return HPYesNoToBoolean(pobj.Parms.Substring(1, 1))
                End If
            End Get
        End Property

        Public ReadOnly Property Parms As String
            Get
                Return CType(Value, PROGRAM_OPTION).Parms
            End Get
        End Property

    End Class
    ''' <summary>
    ''' Holds the three odometers and four program options for one district and fiscal year, each
    ''' kept both in a fixed-order array and in a dictionary keyed by kind or program name.
    ''' </summary>
    Public Class ODOMETERS_PROG_OPTIONSRecords
        Implements ICloneable
        ''' <summary>
        ''' Positions match across lists: ODOMETER_TYPES(i) is Odometers(i) and PROGNAMES(i) is
        ''' Prog_options(i). The array upper bounds 2 and 3 below must stay in step with these
        ''' lists.
        ''' </summary>
        Public Shared ODOMETER_TYPES() As String = {"IS", "PL", "SO"}
        Public Shared PROGNAMES() As String = {"ISFICT", "ISUPDT", "PLUPDT", "SOUPDT"}

        Private _odometers(2) As ODOMETERRecord
        Private _prog_options(3) As PROGRAM_OPTIONRecord
        Private _odometersDic As New Dictionary(Of String, ODOMETERRecord)
        Private _progOptionsDic As New Dictionary(Of String, PROGRAM_OPTIONRecord)
        ''' <summary>
        ''' Replaced by the constructor's year; Parse methods and the odometer request string read
        ''' it.
        ''' </summary>
        Private _fy As String = TELTANORClass.UserYear
        Private _odometerExists As Boolean = False
        Private _progOptionExists As Boolean = False

        Public Sub New()
            Me.New(TELTANORClass.UserYear)
        End Sub

        ''' <summary>
        ''' One loop covers both lists. Indexes 0–2 create odometers, and all four indexes create
        ''' program options, each with an empty value. Add throws on a repeated key, so the names in
        ''' each list must stay distinct.
        ''' </summary>
        Public Sub New(ByVal fy As String)
            Me.Fy = fy
            For i As Integer = 0 To 3
                If i < 3 Then
                    Odometers(i) = New ODOMETERRecord(fy, ODOMETER_TYPES(i))
                    OdometersDic.Add(ODOMETER_TYPES(i), Odometers(i))
                End If
                Prog_options(i) = New PROGRAM_OPTIONRecord(PROGNAMES(i))
                ProgOptionsDic.Add(PROGNAMES(i), Prog_options(i))
            Next
        End Sub

        ''' <summary>
        ''' Read from the global district on every access rather than stored.
        ''' </summary>
        Public ReadOnly Property Dist As String
            Get
                Return __GlobalDistrict.DistNo
            End Get
        End Property

        ''' <summary>
        ''' Only stored here; nothing in this class sets it.
        ''' </summary>
        Public Property OdometerExists As Boolean
            Get
                Return _odometerExists
            End Get
            Set(ByVal value As Boolean)
                _odometerExists = value
            End Set
        End Property
        Public Property Fy As String
            Get
                Return _fy
            End Get
            Set(ByVal value As String)
                _fy = value
            End Set
        End Property
        Public Property Odometers As ODOMETERRecord()
            Get
                Return _odometers
            End Get
            Set(ByVal value As ODOMETERRecord())
                _odometers = value
            End Set
        End Property

        Public Property OdometersDic As Dictionary(Of String, ODOMETERRecord)
            Get
                Return _odometersDic
            End Get
            Private Set(ByVal value As Dictionary(Of String, ODOMETERRecord))
                _odometersDic = value
            End Set
        End Property

        Public Property Prog_options As PROGRAM_OPTIONRecord()
            Get
                Return _prog_options
            End Get
            Set(ByVal value As PROGRAM_OPTIONRecord())
                _prog_options = value
            End Set
        End Property

        ''' <summary>
        ''' Only stored here, like OdometerExists.
        ''' </summary>
        Public Property ProgOptionExists As Boolean
            Get
                Return _progOptionExists
            End Get
            Set(ByVal value As Boolean)
                _progOptionExists = value
            End Set
        End Property

        Public Property ProgOptionsDic As Dictionary(Of String, PROGRAM_OPTIONRecord)
            Get
                Return _progOptionsDic
            End Get
            Private Set(ByVal value As Dictionary(Of String, PROGRAM_OPTIONRecord))
                _progOptionsDic = value
            End Set
        End Property

        ''' <summary>
        ''' Returns Nothing for a null kind, checked first because Dictionary.ContainsKey throws on
        ''' a null key. It also returns Nothing for a kind not in ODOMETER_TYPES.
        ''' </summary>
        Public Function GetOdometer(ByVal type As String) As ODOMETERRecord
            If type Is Nothing Then
                Return Nothing
            Else
                If OdometersDic.ContainsKey(type) Then
                    Return OdometersDic.Item(type)
                Else
                    Return Nothing
                End If
            End If
        End Function

        ''' <summary>
        ''' Same lookup as GetOdometer, keyed by program name from PROGNAMES.
        ''' </summary>
        Public Function GetProgOption(ByVal type As String) As PROGRAM_OPTIONRecord
            If type Is Nothing Then
                Return Nothing
            Else
                If ProgOptionsDic.ContainsKey(type) Then
                    Return ProgOptionsDic.Item(type)
                Else
                    Return Nothing
                End If
            End If
        End Function

        ''' <summary>
        ''' The reply holds three 6-character next numbers in ODOMETER_TYPES order. Padding to 18
        ''' lets a short reply parse: "000123000045" gives IS "000123", PL "000045" and SO six
        ''' spaces, which DisplayDesc shows as STR_NotOnFile. Records are rebuilt with the current
        ''' Fy, and dictionary entries are replaced by index assignment. Null or empty input leaves
        ''' the current records.
        ''' </summary>
        Public Sub ParseOdometerValues(ByVal str As String)
            If Not (String.IsNullOrEmpty(str)) Then
                str = str.PadRight(18)
                Odometers(0) = New ODOMETERRecord(Fy, ODOMETER_TYPES(0), str.Substring(0, 6))
                Odometers(1) = New ODOMETERRecord(Fy, ODOMETER_TYPES(1), str.Substring(6, 6))
                Odometers(2) = New ODOMETERRecord(Fy, ODOMETER_TYPES(2), str.Substring(12, 6))
                For i As Integer = 0 To 2
                    OdometersDic(ODOMETER_TYPES(i)) = Odometers(i)
                Next
            End If
        End Sub

        ''' <summary>
        ''' Same scheme for four 50-character parameter blocks, padded to 200. A 60-character reply
        ''' fills ISFICT fully, gives ISUPDT its last 10 characters followed by spaces, and leaves
        ''' PLUPDT and SOUPDT blank.
        ''' </summary>
        Public Sub ParseProgOptionValues(ByVal str As String)
            If Not (String.IsNullOrEmpty(str)) Then
                str = str.PadRight(200)
                Prog_options(0) = New PROGRAM_OPTIONRecord(PROGNAMES(0), str.Substring(0, 50))
                Prog_options(1) = New PROGRAM_OPTIONRecord(PROGNAMES(1), str.Substring(50, 50))
                Prog_options(2) = New PROGRAM_OPTIONRecord(PROGNAMES(2), str.Substring(100, 50))
                Prog_options(3) = New PROGRAM_OPTIONRecord(PROGNAMES(3), str.Substring(150, 50))
                For i As Integer = 0 To 3
                    ProgOptionsDic(PROGNAMES(i)) = Prog_options(i)
                Next
            End If
        End Sub

        ''' <summary>
        ''' District forced to three characters with '0' fill, followed by the full year.
        ''' </summary>
        Public Function ToAllOdometersRequestString() As String
            Return CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False) & getFullYear(Fy)
        End Function

        ''' <summary>
        ''' District only, matching PROGRAM_OPTIONRecord keys, which carry no year.
        ''' </summary>
        Public Function ToAllProgOptionsRequestString() As String
            Return CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False)
        End Function

        ''' <summary>
        ''' Shallow copy: the clone shares the arrays and dictionaries, so parsing into either one
        ''' changes both.
        ''' </summary>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Return Me.MemberwiseClone
        End Function
    End Class
    Public Class STOCK_DESCRecords
        Implements ICloneable
        ''' <summary>
        ''' 96 slots, indexes 0–95, each given an empty record by the constructor so loops can read
        ''' LineNo without null checks.
        ''' </summary>
        Private _records(95) As STOCK_DESCRecord
        Public Sub New()
            For i As Integer = 0 To 95
                Records(i) = New STOCK_DESCRecord()
            Next
        End Sub
        ''' <summary>
        ''' Copies into slots from 0 in order, leaving the rest as empty records. recs must hold at
        ''' most 96 entries, and a Nothing element replaces its placeholder.
        ''' </summary>
        Public Sub New(ByVal recs() As STOCK_DESCRecord)
            Me.New()
            If recs Is Nothing Then Exit Sub

            Dim cnt As Integer = 0
            For Each r As STOCK_DESCRecord In recs
                Records(cnt) = r
                cnt += 1
            Next
        End Sub
        ''' <summary>
        ''' Works like the typed constructor, but each element is narrowed to STOCK_DESCRecord at
        ''' run time under Option Strict Off, so every element must actually be one.
        ''' </summary>
        Public Sub New(ByVal recs() As MasterfileRecordBase)
            Me.New()
            If recs Is Nothing Then Exit Sub
            Dim cnt As Integer = 0
            For Each r As MasterfileRecordBase In recs
                Records(cnt) = r
                cnt += 1
            Next
        End Sub
        ''' <summary>
        ''' Counts slots whose LineNo is non-zero, wherever they sit in the array.
        ''' </summary>
        Public ReadOnly Property NonEmptyRecords As Integer
            Get
                Dim nErecs As Integer = 0
                For i As Integer = 0 To 95
                    If Records(i).LineNo <> 0 Then
                        nErecs += 1
                    End If
                Next
                Return nErecs
            End Get
        End Property
        Public Property Records As STOCK_DESCRecord()
            Get
                Return _records
            End Get
            Set(ByVal value As STOCK_DESCRecord())
                _records = value
            End Set
        End Property

        ''' <summary>
        ''' Default property, so the collection can be indexed directly with 0–95.
        ''' </summary>
        Default Public Property Item(ByVal idx As Integer) As STOCK_DESCRecord
            Get
                Return Records(idx)
            End Get
            Set(ByVal value As STOCK_DESCRecord)
                Records(idx) = value
            End Set
        End Property
        Public Function Clone() As Object Implements System.ICloneable.Clone
            Return Me.MemberwiseClone
        End Function

        ''' <summary>
        ''' Orders records by Key using culture-aware String.Compare on the joined warehouse, stock
        ''' and sequence text.
        ''' </summary>
        Public Class StockDescSorter
            Implements IComparer(Of STOCK_DESCRecord)
            Public Function Compare(ByVal x As STOCK_DESCRecord, ByVal y As STOCK_DESCRecord) As Integer Implements System.Collections.Generic.IComparer(Of STOCK_DESCRecord).Compare
                Return String.Compare(x.Key, y.Key)
            End Function
        End Class
        ''' <summary>
        ''' Sorts the Records array in place; empty placeholders take part in the sort too.
        ''' </summary>
        Public Sub Sort()
            Array.Sort(Of STOCK_DESCRecord)(Records, New StockDescSorter)
        End Sub

        ''' <summary>
        ''' Joins ToString of every slot with non-zero LineNo in current array order, then trims
        ''' trailing whitespace.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New Text.StringBuilder
            With sb
                For i As Integer = 0 To 95
                    If Records(i).LineNo <> 0 Then
                        .Append(Records(i).ToString)
                    End If
                Next
            End With

            Dim str As String = sb.ToString
            If Not (String.IsNullOrEmpty(str)) Then
                str = RTrim(str)
            End If
            Return str
        End Function

        Public Function ToDisplayString() As String
            Dim sb As New Text.StringBuilder
            With sb
                For i As Integer = 0 To 95
                    If Records(i).LineNo <> 0 Then
                        ' Each description is fixed to 30 characters with space fill, so three
                        ' lines give 90 characters before RTrim removes the last line's trailing
                        ' spaces.
                        .Append(CoreRoutines.GetFixedLengthString(Records(i).MessageLine, 30, " "c, True))
                    End If
                Next
            End With

            Dim str As String = sb.ToString
            If Not (String.IsNullOrEmpty(str)) Then
                str = RTrim(str)
            End If
            Return str
        End Function


    End Class
    Partial Public Class FY_CONTROLRecord
        Inherits MasterfileRecordBase
#Region " Private Constants for Database and Recordnames "
        Private Const DBNAME As String = "STRSYS"
        Private Const RECNAME As String = "FY_CONTROL"
#End Region

        Public Sub New()
            MyBase.New(New FY_CONTROL(Nothing))
        End Sub

        Public Sub New(ByVal val As FY_CONTROL)
            MyBase.New(val)
        End Sub

        Public Sub New(ByVal imfr As IMasterfileRetriever)
            MyBase.New(imfr)
        End Sub

        ''' <summary>
        ''' Period end dates as held in the FY_CONTROL value.
        ''' </summary>
        Public ReadOnly Property EndDate As Date()
            Get
                Return CType(Value, FY_CONTROL).TrEndDate
            End Get
        End Property

        Public ReadOnly Property WHNo As String
            Get
                Return CType(Value, FY_CONTROL).WhNo
            End Get
        End Property

        Public ReadOnly Property YrNo As String
            Get
                Return CType(Value, FY_CONTROL).YrNo
            End Get
        End Property

    End Class

End Class

' Defines the request object sent for a BI1103 report and turns it into the fixed-width text
' record the report job reads. The form fills it through the public constructor. ToString lays the
' fields out in a fixed order and pads each to its width with CoreRoutines.GetFixedLengthString.
' It writes either dates or issue numbers according to ReportType, matching what GetData fills.
Option Explicit On
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmBI1103

#Region " Report output objects "
    Public Class BI1103RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' Initial capacity for the StringBuilder in ToString; a capacity only presizes the buffer
        ''' and does not cap the record length.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000
        ' We need th default constructor so the payload can instantiate the object
        Private Sub New()

        End Sub
        ''' <summary>
        ''' siteNumber defaults to "0000", the same value _siteNumber starts with, so both
        ''' constructors leave the same site number when none is given.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal wareHouse As String, ByVal fy As String, ByVal reptTitle As String, ByVal startDate As Date, ByVal endDate As Date, ByVal orderNoFrom As String, ByVal orderNoTo As String, ByVal reportType As String, ByVal sortBy As String, Optional ByVal siteNumber As String = "0000")
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            Me.ReportTitle = reptTitle
            Me.StartDate = startDate
            Me.EndDate = endDate
            Me.OrderNoFrom = orderNoFrom
            Me.OrderNoTo = orderNoTo
            Me.ReportType = reportType
            Me.SortBy = sortBy
            Me.SiteNumber = siteNumber

        End Sub

        ''' <summary>
        ''' Declared Overloads rather than Overrides, so it shadows Object.ToString. The record
        ''' comes back when called through this type or IReportRequestParms, but not through an
        ''' Object reference.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IReportRequestParms.ToString
            Dim sb As New System.Text.StringBuilder(SIZE)

            With sb
                .Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))            ' Dist
                ' FY is written twice: the full year here, and below only its third and fourth
                ' characters, e.g. "2024" then "24". The full-year text must have at least four
                ' characters, or Substring throws.
                .Append(getFullYear(FY))                                                    ' FY (1)
                .Append(SiteNumber)                                                         ' Site number
                .Append(CoreRoutines.GetFixedLengthString(StreamFile, 30, " "c, True))      ' Stream file
                .Append(CoreRoutines.GetFixedLengthString(WareHouse, 2, " "c, True))        ' Warehouse
                .Append(getFullYear(FY).Substring(2, 2))                                    ' FY (2)
                .Append(CoreRoutines.GetFixedLengthString(ReportTitle, 30, " "c, True))     ' Report title

                ' We include dates or issue to and from depending on the report type and sort by param
                If ReportType = "1" Then
                    .Append(getMMDDYYDateFromDate(StartDate))           ' Start date
                    .Append(getMMDDYYDateFromDate(EndDate))             ' End date
                Else
                    .Append(CoreRoutines.GetFixedLengthString(OrderNoFrom, 6, " "c, True)) ' Order no. from
                    .Append(CoreRoutines.GetFixedLengthString(OrderNoTo, 6, " "c, True))   ' Order no. to
                End If
                .Append(CoreRoutines.GetFixedLengthString(ReportType, 1, " "c, True))      ' Report type
                .Append(CoreRoutines.GetFixedLengthString(SortBy, 1, " "c, True))          ' Sort by
                ' With a four-character year and six-character dates, the fields before this come
                ' to 89 characters, and the 3911 spaces bring the record to 4000, the value of
                ' SIZE. The issue-number branch has the same 12-character width as the two dates.
                .Append(_rfu)                                                              ' Rest of field info
            End With

            Return sb.ToString

        End Function

        Public Property Dist As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property
        Public Property WareHouse As String
            Get
                Return _wareHouse
            End Get
            Set(ByVal value As String)
                _wareHouse = value
            End Set
        End Property
        Public Property SortBy As String
            Get
                Return _sortBy
            End Get
            Set(ByVal value As String)
                _sortBy = value
            End Set
        End Property
        Public Property EndDate As Date
            Get
                Return _endDate
            End Get
            Set(ByVal value As Date)
                _endDate = value
            End Set
        End Property
        Public Property FY As String
            Get
                Return _FY
            End Get
            Set(ByVal value As String)
                _FY = value
            End Set
        End Property
        Public Property ReportTitle As String
            Get
                Return _reportTitle
            End Get
            Set(ByVal value As String)
                _reportTitle = value
            End Set
        End Property
        Public Property StartDate As Date
            Get
                Return _startDate
            End Get
            Set(ByVal value As Date)
                _startDate = value
            End Set
        End Property
        Public Property OrderNoFrom As String
            Get
                Return _orderNoFrom
            End Get
            Set(ByVal value As String)
                _orderNoFrom = value
            End Set
        End Property
        Public Property OrderNoTo As String
            Get
                Return _orderNoTo
            End Get
            Set(ByVal value As String)
                _orderNoTo = value
            End Set
        End Property
        Public Property ReportType As String
            Get
                Return _reportType
            End Get
            Set(ByVal value As String)
                _reportType = value
            End Set
        End Property
        Public Property SiteNumber As String
            Get
                Return _siteNumber
            End Get
            Set(ByVal value As String)
                _siteNumber = value
            End Set
        End Property
        Public Property StreamFile As String
            Get
                Return _streamFile
            End Get
            Set(ByVal value As String)
                _streamFile = value
            End Set
        End Property

        ''' <summary>
        ''' These starting values remain when the private constructor builds the object: site
        ''' "0000", a fixed stream file name and ZERO_DATE for both dates.
        ''' </summary>
        Private _dist As String, _FY As String, _siteNumber As String = "0000"
        Private _streamFile As String = "BI1103ST.!PJSTR.!PACT"
        Private _wareHouse As String, _reportTitle As String = Nothing
        Private _startDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
        Private _endDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE, _orderNoFrom As String
        Private _orderNoTo As String, _reportType As String, _sortBy As String
        ''' <summary>
        ''' Filler appended after the last field of every record.
        ''' </summary>
        Private _rfu As String = Space(3911)
    End Class
#End Region

End Class

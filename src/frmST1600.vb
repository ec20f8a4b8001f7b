' Collects the parameters for the ST1600 report, validates them and submits them through
' ReportLauncher as one fixed-width text record. The user enters a warehouse, a fiscal year, a
' title, either a date range or an issue-number range, a sort choice and up to ten site codes.
' GetData copies those controls into the Curr* properties and builds an ST1600RequestParms, whose
' ToString lays the values out by column. Submission runs SubmitJob, then SaveData, then
' ValidateData, which calls GetData itself, so whenever a request is sent its object has just been
' rebuilt from the screen. Toolbar buttons and menu items share one click handler that dispatches
' on the item name, while presets are stored as tagged values under "ST1600" for the current user.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports System.Text

Public Class frmST1600
    Inherits VirtualReportForm

#Region "Nested Class or Structures"
    ''' <summary>
    ''' Holds one ST1600 request and serialises it into the fixed-width record passed to
    ''' ReportLauncher.RequestReport; the widths in ToString decide each column, not the lengths of
    ''' the property values.
    ''' </summary>
    Public Class ST1600RequestParms
        Implements IReportRequestParms

        Private _dist As String
        Private _FY As String
        ''' <summary>
        ''' Default site number written into the record header; the constructor overwrites it with
        ''' its optional argument, which also defaults to "0000".
        ''' </summary>
        Private _siteNumber As String = "0000"
        ''' <summary>
        ''' Default stream-file name for columns 1-30; the constructor never changes it, so only the
        ''' StreamFile setter can.
        ''' </summary>
        Private _streamFile As String = "ST1600ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _startDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _endDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _issueNoFrom As String
        Private _issueNoTo As String
        Private _reportType As String
        Private _sortBy As String

        ''' <summary>
        ''' Fixed at ten slots, matching the ten site boxes on the form; ToString writes four
        ''' characters per slot into columns 79-118, so a different array length would change the
        ''' record length.
        ''' </summary>
        Private _sites(0 To 9) As String ' 10 elements only

        ''' <summary>
        ''' Filler of 3871 spaces appended after column 118 so that the record reaches SIZE; see the
        ''' length sum in ToString.
        ''' </summary>
        Private _rfu As String = Space(3871)

        ''' <summary>
        ''' Used only as the StringBuilder's starting capacity; ToString does not pad or trim to it,
        ''' so the final length comes from the appended pieces alone.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

        ''' <summary>
        ''' Private parameterless constructor, so outside code must use the full constructor and
        ''' supply every field.
        ''' </summary>
        Private Sub New()

        End Sub

        ''' <summary>
        ''' Copies each argument into its property; Sites is not a parameter and keeps ten Nothing
        ''' entries until the caller fills it, as GetData does with Array.Copy.
        ''' </summary>
        Public Sub New( _
                ByVal dist As String, _
                ByVal wareHouse As String, _
                ByVal fy As String, _
                ByVal reptTitle As String, _
                ByVal startDate As Date, _
                ByVal endDate As Date, _
                ByVal issueNoFrom As String, _
                ByVal issueNoTo As String, _
                ByVal reportType As String, _
                ByVal sortBy As String, _
                Optional ByVal siteNumber As String = "0000")
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            ' The parameter is named reptTitle, so the bare ReportTitle here can only mean the
            ' property.
            ReportTitle = reptTitle
            Me.StartDate = startDate
            Me.EndDate = endDate
            Me.IssueNoFrom = issueNoFrom
            Me.IssueNoTo = issueNoTo
            Me.ReportType = reportType
            Me.SortBy = sortBy
            Me.SiteNumber = siteNumber
        End Sub

        ''' <summary>
        ''' Builds the record as a short header followed by the report body, whose column numbers
        ''' are given below. With a four-character year from getFullYear, the header is 3 + 4 + 4 =
        ''' 11 characters. The body is 30 + 2 + 2 + 30 + 12 + 1 + 1 + 40 = 118 characters, plus the
        ''' 3871-space filler, giving 11 + 118 + 3871 = 4000, equal to SIZE. Any width change here
        ''' has to be balanced in _rfu to keep that total.
        ''' </summary>
        Public Function ToString() As String Implements IReportRequestParms.ToString
            Dim res As New StringBuilder(SIZE)

#Region "Virtual form parameters"
            With res
                ' The district is padded with "0" to three characters, unlike the text fields
                ' below, which are padded with spaces.
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                ' The same full year also supplies columns 33-34 below, where Substring(2, 2)
                ' keeps its last two digits, so it needs at least four characters.
                .Append(getFullYear(FY))
                ' Appended as it is, with no width applied, so it has to be four characters for
                ' the header sum to hold.
                .Append(SiteNumber)
            End With
#End Region

#Region "Report specific"
            ' Column numbers below count from 1 within the body, after the header.
            With res
                ' 1-30
                .Append(GetFixedLengthString(StreamFile, 30, " "c, True))

                ' 31-32
                .Append(GetFixedLengthString(WareHouse, 2, " "c, True))

                ' 33-34
                .Append(getFullYear(FY).Substring(2, 2))

                ' 35-64
                .Append(GetFixedLengthString(ReportTitle, 30, " "c, True))

                ' 65-76
                If ReportType = "1" Then
                    ' Report type "1" fills columns 65-76 with two six-character dates, start then
                    ' end; any other type uses the same twelve columns for the issue-number range.
                    .Append(getMMDDYYDateFromDate(StartDate))
                    .Append(getMMDDYYDateFromDate(EndDate))
                Else
                    ' Issue numbers are space-padded to six characters each, the same width
                    ' ValidateData passes to ValidateNumericValues for these boxes.
                    .Append(GetFixedLengthString(IssueNoFrom, 6, " "c, True))
                    .Append(GetFixedLengthString(IssueNoTo, 6, " "c, True))
                End If

                ' 77
                .Append(GetFixedLengthString(ReportType, 1, " "c, True))

                ' 78
                .Append(GetFixedLengthString(SortBy, 1, " "c, True))

                ' 79-118
                For ii As Integer = 0 To Sites.Length - 1
                    ' One four-character slot per site, so ten slots fill columns 79-118; blank
                    ' site boxes still take their four columns.
                    .Append(GetFixedLengthString(Sites(ii), 4, " "c, True))
                Next

                ' The filler brings the total to SIZE.
                .Append(_rfu)
            End With
#End Region

            Return res.ToString
        End Function

        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property

        Public Property WareHouse() As String
            Get
                Return _wareHouse
            End Get
            Set(ByVal value As String)
                _wareHouse = value
            End Set
        End Property

        Public Property SortBy() As String
            Get
                Return _sortBy
            End Get
            Set(ByVal value As String)
                _sortBy = value
            End Set
        End Property

        Public Property EndDate() As Date
            Get
                Return _endDate
            End Get
            Set(ByVal value As Date)
                _endDate = value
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

        Public Property ReportTitle() As String
            Get
                Return _reportTitle
            End Get
            Set(ByVal value As String)
                _reportTitle = value
            End Set
        End Property

        Public Property StartDate() As Date
            Get
                Return _startDate
            End Get
            Set(ByVal value As Date)
                _startDate = value
            End Set
        End Property

        Public Property IssueNoFrom() As String
            Get
                Return _issueNoFrom
            End Get
            Set(ByVal value As String)
                _issueNoFrom = value
            End Set
        End Property

        Public Property IssueNoTo() As String
            Get
                Return _issueNoTo
            End Get
            Set(ByVal value As String)
                _issueNoTo = value
            End Set
        End Property

        ''' <summary>
        ''' Compared with "1" in ToString and in ValidateData; any other value is treated as the
        ''' issue-number report.
        ''' </summary>
        Public Property ReportType() As String
            Get
                Return _reportType
            End Get
            Set(ByVal value As String)
                _reportType = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the live array, not a copy, so GetData writes straight into the request's slots;
        ''' assigning a new array replaces the ten-slot one.
        ''' </summary>
        Public Property Sites() As String()
            Get
                Return _sites
            End Get
            Set(ByVal value As String())
                _sites = value
            End Set
        End Property

        Public Property SiteNumber() As String
            Get
                Return _siteNumber
            End Get
            Set(ByVal value As String)
                _siteNumber = value
            End Set
        End Property

        Public Property StreamFile() As String
            Get
                Return _streamFile
            End Get
            Set(ByVal value As String)
                _streamFile = value
            End Set
        End Property

    End Class
#End Region

#Region "New"
    ''' <summary>
    ''' Both constructors run the base setup, then InitializeComponent, then the startup chores,
    ''' which need the controls to exist already.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub

    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Order matters here. The status-strip manager is created before anything that reports status,
    ''' and both combos are filled before ClearForm selects index 0 in them. LoadPresets runs last,
    ''' so saved values replace the defaults ClearForm has just set, and it only runs when the
    ''' global preset save is active.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()
        _SSManager = New TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle.Slashed)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Message_Mode, TELTANOREnumerations.DATA_FORM_MODE.FIND_MODE)
        ClearDatesOnForm(Me)
        PopulateReportTypes()
        PopulateSortBy()
        ClearForm()
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            LoadPresets()
        End If
    End Sub
#End Region

#Region "Controls"
#Region "StartDate"
    ''' <summary>
    ''' Holds the start date read by GetData; ZERO_DATE means no date, which ValidateData rejects
    ''' for a date-range report through isZeroDate.
    ''' </summary>
    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE

    ''' <summary>
    ''' Only this form sets it; GetData writes it and ValidateData reads it for the date checks.
    ''' </summary>
    Public Property CurrStartDate() As Date
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal value As Date)
            _currStartDate = value
        End Set
    End Property
#End Region

#Region "EndDate"
    Private _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE

    Public Property CurrEndDate() As Date
        Get
            Return _currEndDate
        End Get
        Set(ByVal value As Date)
            _currEndDate = value
        End Set
    End Property
#End Region

#Region "Warehouse"
    Private _currWarehouse As String

    Public Property CurrWarehouse() As String
        Get
            Return _currWarehouse
        End Get
        Set(ByVal value As String)
            _currWarehouse = value
        End Set
    End Property
#End Region

#Region "FY"
    Private _currFY As String

    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property
#End Region

#Region "ReportTitle"
    Private _currReportTitle As String = Nothing

    Public Property CurrReportTitle() As String
        Get
            Return _currReportTitle
        End Get
        Set(ByVal value As String)
            _currReportTitle = value
        End Set
    End Property
#End Region

#Region "IssueNoFrom"
    Private _currIssueNoFrom As String

    Public Property CurrIssueNoFrom() As String
        Get
            Return _currIssueNoFrom
        End Get
        Set(ByVal value As String)
            _currIssueNoFrom = value
        End Set
    End Property
#End Region

#Region "IssueNoTo"
    Private _currIssueNoTo As String

    Public Property CurrIssueNoTo() As String
        Get
            Return _currIssueNoTo
        End Get
        Set(ByVal value As String)
            _currIssueNoTo = value
        End Set
    End Property
#End Region

#Region "ReportType"
    Private _currReportType As String

    Public Property CurrReportType() As String
        Get
            Return _currReportType
        End Get
        Set(ByVal value As String)
            _currReportType = value
        End Set
    End Property
#End Region

#Region "SortBy"
    Private _currSortBy As String

    Public Property CurrSortBy() As String
        Get
            Return _currSortBy
        End Get
        Set(ByVal value As String)
            _currSortBy = value
        End Set
    End Property
#End Region

#Region "Sites"
    ''' <summary>
    ''' GetData fills its ten slots from txtSite_1 to txtSite_10 at indices 0 to 9 and then copies
    ''' them into the request, so a shorter array assigned through CurrSites would make GetData
    ''' fail.
    ''' </summary>
    Private _currSites(0 To 9) As String

    Public Property CurrSites() As String()
        Get
            Return _currSites
        End Get
        Set(ByVal value As String())
            _currSites = value
        End Set
    End Property
#End Region

#Region "Caller"
    Private _caller As Object

    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property
#End Region

#Region "SSManager"
    Private _SSManager As TELTANORStatusStripManager

    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property
#End Region

#Region "CurrReportReqParms"
    ''' <summary>
    ''' Rebuilt by each GetData call; SaveData sends whatever ValidateData has left here.
    ''' </summary>
    Private _currReportReqParms As ST1600RequestParms

    Public Property CurrReportReqParms() As ST1600RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As ST1600RequestParms)
            _currReportReqParms = value
        End Set
    End Property
#End Region

#Region "CurrReportRequestResponse"
    ''' <summary>
    ''' Kept after submission so that the job-script menu item can show the last job; it stays
    ''' Nothing until the first request is sent.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse

    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
    End Property
#End Region
#End Region

#Region "Methods"

    ''' <summary>
    ''' GetData reads the tags "1" and "2", and ToString and ValidateData compare them. Index 0 is
    ''' the date report and index 1 the issue-number report, which LoadPresets relies on.
    ''' </summary>
    Private Sub PopulateReportTypes()
        With cmbReportType
            .Clear()
            .AddItem("1 - Date", "1")
            .AddItem("2 - Issue No", "2")
            ' Selecting an item fires cmbReportType_SelectedIndexChanged, which decides whether
            ' the date fields or the issue-number fields are visible.
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Tags "1" to "3" become the one-character sort field in column 78 of the request.
    ''' </summary>
    Private Sub PopulateSortBy()
        With cmbSortBy
            .Clear()
            .AddItem("1 - By date", "1")
            .AddItem("2 - Issue number", "2")
            .AddItem("3 - Stock number", "3")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Reads back the values SavePresets stored under the same system, "ST1600", user and "0001"
    ''' keys. On Error Resume Next makes any failing statement skip to the next one, so only a
    ''' failure of GetBulkTags itself is reported. Later errors, such as a stored cmbrt that is not
    ''' a number, are passed over without a message.
    ''' </summary>
    Private Sub LoadPresets()
        On Error Resume Next
        With __globalPreset
            Dim found As Boolean = .GetBulkTags(__globalPresetSystem, "ST1600", UserDiNo, "0001")
            If Err.Number <> 0 Then
                DisplayStatus("Unable to load report presets")
                Exit Sub
            End If
            If found Then
                txtWarehouse.Text = .BulkTagsValue("wh", __GlobalWarehouse.WhNo)
                txtFY.Text = .BulkTagsValue("fy", UserYear)
                txtReportTitle.Text = .BulkTagsValue("title")
                ' The report type is set before the range values because its change handler clears
                ' the issue-number boxes and switches the visible fields, which would wipe values
                ' loaded any earlier.
                cmbReportType.SelectedIndex = CInt(.BulkTagsValue("cmbrt", "0"))
                ' Index 1 is the issue-number report; any other index loads the stored date range
                ' instead.
                If cmbReportType.SelectedIndex = 1 Then
                    txtIssueNoFrom.Text = .BulkTagsValue("valfrom", "")
                    txtIssueNoTo.Text = .BulkTagsValue("valto", "")
                Else
                    ' SavePresets stores dates as CCYYMMDD text. Each picker is cleared first and
                    ' is only set when the parsed date is not a zero date.
                    Dim d As Date = getDateFromCCYYMMDDString(.BulkTagsValue("datefrom", ""))
                    qdtStartDate.ClearDate()
                    If Not isZeroDate(d) Then
                        If d = Date.Today Then
                            qdtStartDate.Value = GetTomorrow()
                        End If
                        qdtStartDate.Value = d
                    End If
                    d = getDateFromCCYYMMDDString(.BulkTagsValue("dateto", ""))
                    qdtEndDate.ClearDate()
                    If Not isZeroDate(d) Then
                        If d = Date.Today Then
                            qdtEndDate.Value = GetTomorrow()
                        End If
                        qdtEndDate.Value = d
                    End If
                End If
                cmbSortBy.SelectedIndex = CInt(.BulkTagsValue("cmbsb", "0"))
                ' Each site box is found by name, and its tag key drops the first three
                ' characters, so "txtSite_3" is read as "Site_3". The TypeOf test skips any name
                ' the group box does not contain, because the lookup then yields Nothing.
                For ii As Integer = 1 To 10
                    Dim var As Object = grpSites.Controls("txtSite_" & ii.ToString)
                    If TypeOf var Is TELTANORTextBox Then
                        With DirectCast(var, TELTANORTextBox)
                            ' Uses __globalPreset by name because the inner With now refers to the
                            ' text box.
                            .Text = __globalPreset.BulkTagsValue(.Name.Substring(3), "")
                        End With
                    End If
                Next
                txtReportTitle.Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Stores both dates and both issue numbers whatever the report type, and LoadPresets picks one
    ''' pair using the stored cmbrt index.
    ''' </summary>
    Private Sub SavePresets()
        With __globalPreset
            .AddBulkTagValue("wh", txtWarehouse.Text, True)
            .AddBulkTagValue("fy", txtFY.Text, False)
            .AddBulkTagValue("title", txtReportTitle.Text, False)
            .AddBulkTagValue("cmbrt", cmbReportType.SelectedIndex.ToString, False)
            .AddBulkTagValue("valfrom", txtIssueNoFrom.Text, False)
            .AddBulkTagValue("valto", txtIssueNoTo.Text, False)
            ' DateOnScreen is converted to CCYYMMDD, the form that getDateFromCCYYMMDDString reads
            ' back in LoadPresets.
            .AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(qdtStartDate.DateOnScreen), False)
            .AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(qdtEndDate.DateOnScreen), False)
            .AddBulkTagValue("cmbsb", cmbSortBy.SelectedIndex.ToString, False)
            For ii As Integer = 1 To 10
                ' Uses the same name-to-key rule as LoadPresets, so the keys "Site_1" to "Site_10"
                ' match on reload.
                Dim txt As TELTANORTextBox = grpSites.Controls("txtSite_" & ii.ToString)
                If txt IsNot Nothing Then
                    With txt
                        __globalPreset.AddBulkTagValue(.Name.Substring(3), .Text, False)
                    End With
                End If
            Next
            ' Written under the same four keys that LoadPresets reads.
            .SaveBulkTags(__globalPresetSystem, "ST1600", UserDiNo, "0001")
        End With
    End Sub

    Private Sub ClearPresets()

    End Sub

    ''' <summary>
    ''' The submit button is disabled while SaveData runs, to block a second submission, and its
    ''' EnabledChanged handler mirrors that onto the menu item. SaveData then replaces the status
    ''' text set here with a validation message or the launcher's response.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Only icons and tooltip text are set here; each toolbar button and its menu item use the same
    ''' icon name.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        '' Toolstrip setup first
        tsbSaveReportPreset.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"

        tsbRetrieveReportPreset.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
        tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"

        tsbPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen [F11]"

        tsbUndoChanges.Image = GetTELTANORIcon("icoUNDO24").ToBitmap
        tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"

        tsbReset.Image = GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"

        tsbSubmitJob.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        '' Strip Menu setup

        tsmSaveReportPreset.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        tsmRetrieveReportPreset.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
        tsmPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmUndoChanges.Image = GetTELTANORIcon("icoUNDO24").ToBitmap
        tsmReset.Image = GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmSubmitJob.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
    End Sub

    ''' <summary>
    ''' Resets the form to its defaults: the warehouse comes from the global warehouse key and the
    ''' fiscal year from UserYear. Everything else is blanked, with the date report and the first
    ''' sort order selected. The empty Catch means an error at any step, such as a missing site box,
    ''' stops the rest of the reset without a message.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = UserYear
            txtReportTitle.Clear()
            ClearDatesOnForm(Me)
            txtIssueNoFrom.Clear()
            txtIssueNoTo.Clear()
            cmbReportType.SelectedIndex = 0
            cmbSortBy.SelectedIndex = 0
            ' Site boxes txtSite_1 to txtSite_10 are looked up by name in grpSites.
            For ii As Integer = 1 To 10
                Dim txt As TELTANORTextBox = grpSites.Controls("txtSite_" & ii.ToString)
                With txt
                    .Clear()
                End With
            Next
            txtReportTitle.Focus()
        Catch
        End Try
    End Sub

    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub CloseForm(ByVal caller As Object)
        Me.Close()
    End Sub

    Public Overrides Function DeleteData() As Boolean
        'this procedure is not used in this form
    End Function

    Public Overrides Function DeleteData(ByVal data As Object) As Boolean
        'this procedure is not used in this form
    End Function

    Public Overrides Sub DisplayData()
        'this procedure is not used in this form
    End Sub

    Public Overrides Sub DisplayData(ByVal data As Object)
        'this procedure is not used in this form
    End Sub

    Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        'this procedure is not used in this form
    End Sub

    ''' <summary>
    ''' All status text goes through the status-strip manager, so this cannot work before
    ''' PeformStartupChores has created it.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Copies the screen into the Curr* properties and builds a fresh ST1600RequestParms from them.
    ''' Only the active range is kept. For report type "1" the issue numbers become Nothing;
    ''' otherwise both dates become Nothing, which for a Date is its default value.
    ''' </summary>
    Public Overrides Sub GetData()
        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text
        CurrReportType = GetSelectedListItemTag(cmbReportType)
        If CurrReportType = "1" Then
            CurrStartDate = qdtStartDate.DateOnScreen
            CurrEndDate = qdtEndDate.DateOnScreen
            CurrIssueNoFrom = Nothing
            CurrIssueNoTo = Nothing
        Else
            CurrStartDate = Nothing
            CurrEndDate = Nothing
            CurrIssueNoFrom = txtIssueNoFrom.Text
            CurrIssueNoTo = txtIssueNoTo.Text
        End If
        CurrSortBy = GetSelectedListItemTag(cmbSortBy)
        ' Box txtSite_n goes to index n - 1; for example, txtSite_10 fills CurrSites(9).
        For ii As Integer = 1 To 10
            Dim txt As TELTANORTextBox = grpSites.Controls("txtSite_" & ii.ToString)
            CurrSites(ii - 1) = txt.Text
        Next
        ' UserDiNo is passed as the district, and no site number is given, so the header gets the
        ' "0000" default.
        CurrReportReqParms = New ST1600RequestParms(UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle, CurrStartDate, CurrEndDate, CurrIssueNoFrom, CurrIssueNoTo, CurrReportType, CurrSortBy)
        With CurrReportReqParms
            ' Copies the ten site values into the request's own array, so later edits to CurrSites
            ' do not change the request already built.
            Array.Copy(CurrSites, .Sites, .Sites.Length)
        End With
    End Sub

    Public Overrides Sub GetData(ByVal parms As Object)
        GetData()
    End Sub

    Public Overrides Property HatchColor() As System.Drawing.Color
        Get
            'this procedure is not used in this form
        End Get
        Set(ByVal value As System.Drawing.Color)
            'this procedure is not used in this form
        End Set
    End Property

    ''' <summary>
    ''' ValidateData calls GetData before its final checks, so the request sent is built from the
    ''' screen at this moment. The launcher's response is kept for the job-script viewer and its
    ''' text is shown in the status strip; the result is the response's IsOK.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then Return False
        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)
        DisplayStatus(CurrReportRequestResponse.ToString)
        Return CurrReportRequestResponse.IsOK
    End Function

    Public Overrides Function SaveData(ByVal data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overrides Sub SetFormMode()
        'this procedure is not used in this form
    End Sub

    Public Overrides Sub SetFormMode(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        'this procedure is not used in this form
    End Sub

    ''' <summary>
    ''' Passes the numeric fields through ValidateNumericValues first, with the widths the record
    ''' uses: 2 for warehouse and year, 4 for sites and 6 for issue numbers. It then checks the
    ''' sites for duplicates, rebuilds the request and checks it field by field. The first failed
    ''' check shows a message, moves focus to the control concerned and returns False.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ValidateNumericValues(txtWarehouse, New EventArgs, 2)
        ValidateNumericValues(txtFY, New EventArgs, 2)
        For ii As Integer = 1 To 10
            Dim txt As TELTANORTextBox = grpSites.Controls("txtSite_" & ii.ToString)
            ValidateNumericValues(txt, New EventArgs, 4)
        Next
        ' ShuffleCodes runs over the ten site boxes before the duplicate check, using the same
        ' group, first box and count.
        ShuffleCodes(grpSites, txtSite_1, 10)
        If CheckDuplicateCodes(grpSites, txtSite_1, 10) Then
            DisplayStatus("Duplicate Site codes found")
            Return False
        End If
        ' The issue boxes are visible only in issue-number mode, so their values are only adjusted
        ' for that report type.
        If txtIssueNoFrom.Visible Then
            ValidateNumericValues(txtIssueNoFrom, New EventArgs, 6)
            ValidateNumericValues(txtIssueNoTo, New EventArgs, 6)
        End If
        ' Rebuilds CurrReportReqParms so that the checks below see the values just adjusted.
        GetData()
        With CurrReportReqParms
            If String.IsNullOrEmpty(Trim(.WareHouse)) Then
                DisplayStatus("Please enter the warehouse number")
                txtWarehouse.Focus()
                Return False
            End If
            If String.IsNullOrEmpty(Trim(.FY)) Then
                DisplayStatus("Please enter the Fiscal year")
                txtFY.Focus()
                Return False
            End If
            ' The date checks use CurrStartDate and CurrEndDate, which GetData took from the
            ' pickers; equal start and end dates pass.
            If .ReportType = "1" Then
                If isZeroDate(CurrStartDate) Then
                    DisplayStatus("Please enter the 'Starting date'")
                    qdtStartDate.MaskedTB.Focus()
                    Return False
                End If

                If isZeroDate(CurrEndDate) Then
                    DisplayStatus("Please enter the 'Ending date'")
                    qdtEndDate.MaskedTB.Focus()
                    Return False
                End If
                If CurrEndDate < CurrStartDate Then
                    DisplayStatus("'Ending date' can't be less than 'Starting date'")
                    qdtStartDate.MaskedTB.Focus()
                    Return False
                End If
            Else
                If String.IsNullOrEmpty(Trim(.IssueNoFrom)) Then
                    DisplayStatus("Please enter 'Issue number from'")
                    txtIssueNoFrom.Focus()
                    Return False
                End If
                If String.IsNullOrEmpty(Trim(.IssueNoTo)) Then
                    DisplayStatus("Please enter 'Issue number to'")
                    txtIssueNoTo.Focus()
                    Return False
                End If
                ' Val compares numbers, not text: a range from "99" to "100" passes because 99 is
                ' below 100, although as strings "100" sorts before "99". Equal numbers also pass.
                If Val(.IssueNoTo) < Val(.IssueNoFrom) Then
                    DisplayStatus("'Issue number from' should be less than 'Issue number to'")
                    txtIssueNoFrom.Focus()
                    Return False
                End If
            End If
        End With
        Return True
    End Function

    Public Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return ValidateData()
    End Function

    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        lblReportInfo.Text = str
    End Sub

#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Switches the form between the date report (index 0) and the issue-number report (any other
    ''' index). It shows one pair of fields and hides and clears the other, and Label2 is the
    ''' caption shared by both. A negative index means nothing is selected and is ignored.
    ''' </summary>
    Private Sub cmbReportType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReportType.SelectedIndexChanged
        With cmbReportType
            If .SelectedIndex < 0 Then Exit Sub
            If .SelectedIndex = 0 Then
                txtIssueNoFrom.Clear()
                txtIssueNoFrom.Visible = False
                txtIssueNoTo.Clear()
                txtIssueNoTo.Visible = False
                qdtStartDate.Visible = True
                qdtEndDate.Visible = True
                qdtStartDate.Style = TELTANOREnumerations.TELTANORDatePickerStyle.Slashed
                qdtEndDate.Style = TELTANOREnumerations.TELTANORDatePickerStyle.Slashed
                ' Blanks the date pickers again when the form returns to date mode.
                ClearDatesOnForm(Me)
                Label2.Text = "Date from:"
            Else
                txtIssueNoFrom.Clear()
                txtIssueNoFrom.Visible = True
                txtIssueNoTo.Clear()
                txtIssueNoTo.Visible = True
                qdtEndDate.Value = Date.Today
                qdtStartDate.Value = Date.Today
                qdtStartDate.ClearDate()
                qdtStartDate.Visible = False
                qdtEndDate.ClearDate()
                qdtEndDate.Visible = False
                Label2.Text = "Issue no from:"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Warehouse and fiscal year share this handler because both use width 2.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    Private Sub txtIssueNo_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIssueNoFrom.Validated, txtIssueNoTo.Validated
        ValidateNumericValues(sender, e, 6)
    End Sub

    Private Sub txtSites_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSite_1.Validated, _
                                                                                                        txtSite_10.Validated, _
                                                                                                        txtSite_2.Validated, _
                                                                                                        txtSite_3.Validated, _
                                                                                                        txtSite_4.Validated, _
                                                                                                        txtSite_5.Validated, _
                                                                                                        txtSite_6.Validated, _
                                                                                                        txtSite_7.Validated, _
                                                                                                        txtSite_8.Validated, _
                                                                                                        txtSite_9.Validated
        ' Each site edit is adjusted at width 4, and then ShuffleCodes runs over all ten site
        ' boxes.
        ValidateNumericValues(sender, e, 4)
        ShuffleCodes(grpSites, txtSite_1, 10)
    End Sub

    ''' <summary>
    ''' Moves focus onto the toolbar when the pointer enters it; any error from Focus is ignored.
    ''' </summary>
    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches every toolbar and menu click by the item's Name, so a button and its menu twin,
    ''' such as tsbSubmitJob and tsmSubmitJob, run the same branch. The tests are case-sensitive
    ''' substring matches taken in order, and the first match wins. "tsmSaveReportPreset" does not
    ''' match "Reset" because the "reset" in "Preset" has a lowercase r. Renaming an item can move
    ''' it into another branch.
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveReportPreset.Click, _
                                                                                                         tsbRetrieveReportPreset.Click, _
                                                                                                         tsbPrintScreen.Click, _
                                                                                                         tsbUndoChanges.Click, _
                                                                                                         tsbReset.Click, _
                                                                                                         tsbSubmitJob.Click, _
                                                                                                         tsmSaveReportPreset.Click, _
                                                                                                         tsmRetrieveReportPreset.Click, _
                                                                                                         tsmPrintScreen.Click, _
                                                                                                         tsmUndoChanges.Click, _
                                                                                                         tsmReset.Click, _
                                                                                                         tsmSubmitJob.Click, tsmShowStatus.Click, tsmViewJobScript.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, tsmClose.Click
        If sender IsNot Nothing Then
            ' Senders that are not ToolStripItems are ignored.
            Dim cSender As ToolStripItem = TryCast(sender, ToolStripItem)

            If cSender IsNot Nothing Then
                Dim itemName As String = cSender.Name
                If itemName.Contains("Submit") Then
                    SubmitJob(sender, e)
                ElseIf itemName.Contains("Status") Then
                    TELTANORGlobal.ShowStatus("Client server activity")
                ElseIf itemName.Contains("JobScript") Then
                    If CurrReportRequestResponse IsNot Nothing Then
                        frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                    Else
                        MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation + vbOKOnly, "No job")
                    End If
                ElseIf itemName.Contains("Retain") Then
                    ' Retain parameters and clear on exit act as opposite check marks: checking
                    ' one unchecks the other, while unchecking one leaves the other alone.
                    tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                    If tsmRetainParameters.Checked Then
                        tsmClearOnExit.Checked = False
                    End If
                ElseIf itemName.Contains("ClearOnExit") Then
                    tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                    If tsmClearOnExit.Checked Then
                        tsmRetainParameters.Checked = False
                    End If
                ElseIf itemName.Contains("SaveReportPreset") Then
                    ' Saving a preset also turns off clear on exit.
                    tsmClearOnExit.Checked = False
                    SavePresets()
                ElseIf itemName.Contains("RetrieveReportPreset") Then
                    LoadPresets()
                ElseIf itemName.Contains("Print") Then
                    TELTANORFormPrinter.PrintForm(Me, True, True)
                ElseIf itemName.Contains("Undo") Then
                    ClearForm()
                ElseIf itemName.Contains("Reset") Then
                    ClearForm()
                ElseIf itemName.Contains("Close") Then
                    CloseForm(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps each menu item's Enabled state in step with its toolbar button. The menu name is built
    ''' by swapping the first three characters, so "tsbSubmitJob" looks for "tsmSubmitJob" in the
    ''' drop-down of every top-level menu.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveReportPreset.EnabledChanged, _
                                                                                                                 tsbRetrieveReportPreset.EnabledChanged, _
                                                                                                                 tsbPrintScreen.EnabledChanged, _
                                                                                                                 tsbUndoChanges.EnabledChanged, _
                                                                                                                 tsbReset.EnabledChanged, _
                                                                                                                 tsbSubmitJob.EnabledChanged
        If sender IsNot Nothing Then
            Dim cSender As ToolStripButton = DirectCast(sender, ToolStripButton)

            Dim mn As String = "tsm" & cSender.Name.Substring(3)
            Dim tsm As ToolStripMenuItem = Nothing

            For ii As Integer = 0 To MenuStrip1.Items.Count - 1
                Try
                    ' A top-level item that is not a ToolStripMenuItem fails the cast and is
                    ' skipped, and a drop-down that lacks the name yields Nothing.
                    tsm = DirectCast(DirectCast(MenuStrip1.Items.Item(ii), ToolStripMenuItem).DropDownItems(mn), ToolStripMenuItem)
                Catch ex As Exception
                    Continue For
                End Try
                If tsm IsNot Nothing Then
                    tsm.Enabled = cSender.Enabled
                End If
            Next
        End If
    End Sub
#End Region

#Region "Old event handlers"
    ''' <summary>
    ''' Hides the undo command on both the toolbar and the menu as soon as the form loads.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch
        End Try
    End Sub

    Private Sub frmST1600_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Any key press that reaches the form clears the status message.
    ''' </summary>
    Private Sub frmST1600_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch
        End Try
    End Sub
#End Region

End Class

' Shows a report-request form. The user enters a warehouse, a fiscal year and a title, then either
' a date range or an issue-number range, and submits it as one fixed-width request record. On
' submit, ValidateData re-checks the numeric boxes and calls GetData, which copies the screen into
' the Curr* properties and builds a CR1100RequestParms. SaveData then passes that object to
' ReportLauncher.RequestReport and shows the response on the status strip. The report-type combo
' decides which inputs are visible, and both validation and the record layout depend on its tag.
' Presets are saved and reloaded as tagged values, and every toolbar and menu click goes through
' one handler that routes by item name.
Option Explicit On
Imports TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.DatabaseAccess
Imports TELTANORSystem.DatabaseAccessRoutines
Imports ConstantsAndRoutinesForModules
Imports System.Drawing.Printing
Imports TalveVo.ReportPresets

Public Class frmCR1100
    Inherits VirtualReportForm

#Region "Private Class"
    ''' <summary>
    ''' Holds one request's parameters and turns them into the fixed-width string that the report
    ''' request sends. Field order and widths in ToString are the record layout, so changing any
    ''' width moves every field that follows it.
    ''' </summary>
    Public Class CR1100RequestParms
        Implements IReportRequestParms

        Private _dist As String
        Private _FY As String
        ''' <summary>
        ''' The default keeps the site field at four characters. ToString appends this value without
        ''' padding, so a shorter or longer site number shifts all later fields.
        ''' </summary>
        Private _siteNumber As String = "0000"
        Private _streamFile As String = "CR1100ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _startDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _endDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _issueNoFrom As String
        Private _issueNoTo As String
        Private _reportType As String
        Private _sortBy As String
        ''' <summary>
        ''' Trailing filler appended at the end of the record. With a four-character full year, a
        ''' four-character site and twelve characters of range data, the fixed fields add up to 89
        ''' characters, and these 3911 spaces bring the total to 4000.
        ''' </summary>
        Private _rfu As String = Space(3911)
        ''' <summary>
        ''' Used as the StringBuilder's starting capacity. The length of the returned string comes
        ''' only from the fields appended in ToString, not from this value.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

        ''' <summary>
        ''' Private, so callers outside the class must go through the full constructor and supply
        ''' every field.
        ''' </summary>
        Private Sub New()
        End Sub

        Public Sub New(dist As String, wareHouse As String, fy As String, reptTitle As String,
                       startDate As DateTime, endDate As DateTime, issueNoFrom As String, issueNoTo As String,
                       reportType As String, sortBy As String, Optional siteNumber As String = "0000")
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy

            Me.ReportTitle = reptTitle
            Me.StartDate = startDate
            Me.EndDate = endDate
            Me.IssueNoFrom = issueNoFrom
            Me.IssueNoTo = issueNoTo
            Me.ReportType = reportType
            Me.SortBy = sortBy
            Me.SiteNumber = siteNumber
        End Sub

        ''' <summary>
        ''' Builds the record in a fixed order. Each text field is forced to its width with
        ''' GetFixedLengthString, so a value that is too short or too long still fills exactly its
        ''' slot.
        ''' </summary>
        Overloads Function ToString() As String Implements IReportRequestParms.ToString
            Dim sb As New StringBuilder(SIZE)
            With sb
                ' The dist value is zero-filled to three characters. The other text fields use
                ' spaces.
                .Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
                ' The full year goes here, and its characters 3 and 4 go again further down. The
                ' Substring call there needs getFullYear to return at least four characters, or it
                ' throws.
                .Append(getFullYear(FY))
                .Append(Me.SiteNumber)
                .Append(GetFixedLengthString(Me.StreamFile, 30, " "c, True))
                .Append(GetFixedLengthString(WareHouse, 2, " "c, True))
                ' Takes the two characters after the first two of the full year, i.e. the last two
                ' digits of a four-digit year.
                .Append(getFullYear(FY).Substring(2, 2))
                .Append(GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
                '
                If Me.ReportType = "1" Then
                    .Append(getMMDDYYDateFromDate(Me.StartDate))
                    .Append(getMMDDYYDateFromDate(Me.EndDate))
                Else
                    ' Issue numbers are padded or cut to six characters, the same width that
                    ' ValidateNumericValues is given for those boxes.
                    .Append(GetFixedLengthString(Me.IssueNoFrom, 6, " "c, True))
                    .Append(GetFixedLengthString(Me.IssueNoTo, 6, " "c, True))
                End If
                .Append(GetFixedLengthString(Me.ReportType, 1, " "c, True))
                .Append(GetFixedLengthString(Me.SortBy, 1, " "c, True))
                ' The filler is appended last, so the record ends with 3911 spaces after the
                ' report type and sort flags.
                .Append(_rfu)
            End With
            Return sb.ToString()

        End Function

        Public Property Dist As String
            Get
                Return _dist
            End Get
            Set(value As String)
                _dist = value
            End Set
        End Property
        Public Property WareHouse As String
            Get
                Return _wareHouse
            End Get
            Set(value As String)
                _wareHouse = value
            End Set
        End Property

        Public Property SortBy As String
            Get
                Return _sortBy
            End Get
            Set(value As String)
                _sortBy = value
            End Set
        End Property

        Public Property EndDate As Date
            Get
                Return _endDate
            End Get
            Set(value As Date)
                _endDate = value
            End Set
        End Property

        Public Property FY As String
            Get
                Return _FY
            End Get
            Set(value As String)
                _FY = value
            End Set
        End Property

        Public Property ReportTitle As String
            Get
                Return _reportTitle
            End Get
            Set(value As String)
                _reportTitle = value
            End Set
        End Property

        Public Property StartDate As Date
            Get
                Return _startDate
            End Get
            Set(value As Date)
                _startDate = value
            End Set
        End Property

        Public Property IssueNoFrom As String
            Get
                Return _issueNoFrom
            End Get
            Set(value As String)
                _issueNoFrom = value
            End Set
        End Property

        Public Property IssueNoTo As String
            Get
                Return _issueNoTo
            End Get
            Set(value As String)
                _issueNoTo = value
            End Set
        End Property

        Public Property ReportType As String
            Get
                Return _reportType
            End Get
            Set(value As String)
                _reportType = value
            End Set
        End Property

        Public Property SiteNumber As String
            Get
                Return _siteNumber
            End Get
            Set(value As String)
                _siteNumber = value
            End Set
        End Property

        Public Property StreamFile As String
            Get
                Return _streamFile
            End Get
            Set(value As String)
                _streamFile = value
            End Set
        End Property

    End Class
#End Region

    ' Private Data Members
    Private _caller As Object
    ''' <summary>
    ''' Rebuilt on each GetData call. SaveData sends whatever this holds, so it must be refreshed
    ''' first, which ValidateData does.
    ''' </summary>
    Private _currReportReqParms As CR1100RequestParms 'REPORT SPECIFIC
    ''' <summary>
    ''' Kept after a submit so the job-script viewer can show the last job's number and script.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse 'REPORT SPECIFIC
    Private _currWarehouse As String
    Private _currFY As String
    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currIssueNoFrom As String
    Private _currIssueNoTo As String
    Private _currReportTitle As String = Nothing
    Private _currReportType As String
    Private _currSortBy As String

    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Read only through CurrPresets, which ClearPresets uses.
    ''' </summary>
    Private ReadOnly _currPresets As CR1100Presets = DefaultWarrantPresets.CR1100
    ' Public Methods
    Public Sub New(caller As Object, referenceNode As LinkNode, reportReq As ReportRequest)
        ' Both constructors call InitializeComponent before PeformStartupChores, because the
        ' startup work sets properties on the designer-created controls.
        MyBase.New(caller, referenceNode, reportReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Perform any initialization after InitializeComponent() is called.
        PeformStartupChores()

    End Sub

    Public Sub New(caller As Object, reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Perform any initialization after InitializeComponent() is called.
        PeformStartupChores()

    End Sub
    ''' <summary>
    ''' Order matters here. The status strip manager must exist before anything calls DisplayStatus,
    ''' and LoadPresets does that on failure. The combos must be filled before ClearForm selects
    ''' index 0 in them. Presets are loaded last so they replace the defaults ClearForm sets.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()
        _SSManager = New TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.Horizontal)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True,
                                     TELTANORStatusStripMode.OnSaveReportPrintJob, DATA_FORM_MODE.OtherMode) 'REPORT SPECIFIC
        ClearDatesOnForm(Me)
        PopulateReportTypes()
        PopulateSortBy()
        ClearForm()
        If DefaultWarrantPresets.GlobalSaveActivated Then LoadPresets()
    End Sub

    ''' <summary>
    ''' The list position and the tag line up: index 0 has tag "1" (date) and index 1 has tag "2"
    ''' (issue number). LoadPresets and the SelectedIndexChanged handler use the index, while
    ''' GetData and ToString use the tag.
    ''' </summary>
    Private Sub PopulateReportTypes()
        With cmbReportType
            .Clear()
            .AddItem("1 - Date", "1")
            .AddItem("2 - Issue number", "2")
            .SelectedIndex = 0
        End With
    End Sub
    ''' <summary>
    ''' Sort choices use the same pattern of index and tag, and only the tag is sent in the record.
    ''' </summary>
    Private Sub PopulateSortBy()
        With cmbSortBy
            .Clear()
            .AddItem("1 - By date", "1")
            .AddItem("2 - By issue number", "2")
            .SelectedIndex = 0
        End With
    End Sub
    ''' <summary>
    ''' Reads the tagged values saved by SavePresets for this report key, user and "0001". If
    ''' GetBulkTags raises an error, the status strip reports it and the form is left unchanged.
    ''' Because On Error Resume Next is active, any later error in this method, for example a
    ''' non-numeric "cmbrt" value in CInt, is skipped silently and the next line runs.
    ''' </summary>
    Private Sub LoadPresets()
        On Error Resume Next
        ' The key arguments must match the ones used in SavePresets, or the saved values are never
        ' found.
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "CR1100", UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            ' The report type is set before any range values are filled in. Changing the index
            ' runs cmbReportType_SelectedIndexChanged, which clears the issue boxes and dates, so
            ' filling them first would get them wiped. A missing tag gives "0", which is date
            ' mode.
            cmbReportType.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrt", "0"))
            ' Index 1 is issue-number mode. Any other index restores the saved dates.
            If cmbReportType.SelectedIndex = 1 Then
                txtIssueNoFrom.Text = __globalPreset.BulkTagsValue("valfrom", "")
                txtIssueNoTo.Text = __globalPreset.BulkTagsValue("valto", "")

            Else
                ' Dates are stored as CCYYMMDD strings. A missing tag reads as "", and the date is
                ' only restored when the parsed value is not a zero date.
                Dim presetStartDate As DateTime = __globalPreset.BulkTagsValue("datefrom", "").getDateFromCCYYMMDDString
                qdtStartDate.ClearDate()
                If Not presetStartDate.isZeroDate Then
                    ' cannot use allowpastdate or allow futuredate on both dates
                    'since they are linked so same day selected so just do today
                    If presetStartDate = Date.Today Then
                        qdtStartDate.Value = GetTomorrow()
                    End If

                    qdtStartDate.Value = presetStartDate
                End If
                Dim presetEndDate As DateTime = __globalPreset.BulkTagsValue("dateto", "").getDateFromCCYYMMDDString
                qdtEndDate.ClearDate()
                If Not presetEndDate.isZeroDate Then
                    ' cannot use allowpastdate or allow futuredate on both dates
                    'since they are linked so same day selected so just do today
                    If presetEndDate = Date.Today Then
                        qdtEndDate.Value = GetTomorrow()
                    End If

                    qdtEndDate.Value = presetEndDate
                End If

            End If
            ' A missing sort tag falls back to index 0, which is by date.
            cmbSortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            txtReportTitle.Focus()
        End If


    End Sub

    ''' <summary>
    ''' Saves every field, including both kinds of range, whatever the current mode is. LoadPresets
    ''' then picks the set that matches the saved report type. Dates are written as CCYYMMDD strings
    ''' to match the parsing in LoadPresets.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue("cmbrt", cmbReportType.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("valfrom", txtIssueNoFrom.Text, False)
        __globalPreset.AddBulkTagValue("valto", txtIssueNoTo.Text, False)
        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(qdtStartDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(qdtEndDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("cmbsb", cmbSortBy.SelectedIndex.ToString, False)
        ' Uses the same report key, user and "0001" that LoadPresets reads from.
        __globalPreset.SaveBulkTags(__globalPresetSystem, "CR1100", UserDiNo, "0001")

    End Sub

    Private Sub ClearPresets()
        CurrPresets.ClearPreset()
    End Sub

    ''' <summary>
    ''' Disabling the button raises its EnabledChanged event, and CentralEnabledChangedHandler then
    ''' disables the matching menu item too. SaveData runs on this thread, so both stay disabled
    ''' until the request returns.
    ''' </summary>
    Private Sub SubmitJob(sender As Object, e As EventArgs)
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Toolbar buttons and their menu items get the same icons. Their names differ only in the tsb
    ''' or tsm prefix, and CentralEnabledChangedHandler relies on that to pair them.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        ' Sets up the toolbar
        tsbSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"
        tsbRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"

        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        tsbPrintScreen.ToolTipText = "Print screen [F11]"
        tsbUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap()
        tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"
        tsbReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap()
        tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"
        tsbSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap()
        tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        ' Sets up the menu
        tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap()
        tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap()
        tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap()
    End Sub           

    Friend ReadOnly Property CurrPresets As CR1100Presets
        Get
            Return _currPresets
        End Get
    End Property

    Public Property CurrReportRequestResponse As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
    End Property
    Public Property CurrSortBy() As String
        Get
            Return _currSortBy
        End Get
        Set(value As String)
            _currSortBy = value
        End Set
    End Property
    Public Property CurrWarehouse() As String
        Get
            Return _currWarehouse
        End Get
        Set(value As String)
            _currWarehouse = value
        End Set
    End Property
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(value As String)
            _currFY = value
        End Set
    End Property

    Public Property CurrReportTitle() As String
        Get
            Return _currReportTitle
        End Get
        Set(value As String)
            _currReportTitle = value
        End Set
    End Property

    Public Property CurrEndDate() As DateTime
        Get
            Return _currEndDate
        End Get
        Set(value As DateTime)
            _currEndDate = value
        End Set
    End Property

    ''' <summary>
    ''' The setter is private, so only GetData sets the start date.
    ''' </summary>
    Public Property CurrStartDate() As Date
        Get
            Return _currStartDate
        End Get
        Private Set(value As Date)
            _currStartDate = value
        End Set
    End Property
    Public Property CurrIssueNoFrom() As String
        Get
            Return _currIssueNoFrom
        End Get
        Set(value As String)
            _currIssueNoFrom = value
        End Set
    End Property

    Public Property CurrIssueNoTo() As String
        Get
            Return _currIssueNoTo
        End Get
        Set(value As String)
            _currIssueNoTo = value
        End Set
    End Property

    Public Property CurrReportType() As String
        Get
            Return _currReportType
        End Get
        Set(value As String)
            _currReportType = value
        End Set
    End Property


    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(value As Object)
            _caller = value
        End Set
    End Property

    Public ReadOnly Property SSManager As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    Public Property CurrReportReqParms As CR1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(value As CR1100RequestParms)
            _currReportReqParms = value
        End Set
    End Property

    ''' <summary>
    ''' Resets every input to its default: the global warehouse key, the user's year, an empty title
    ''' and issue numbers, and the first entry in both combos, which is date mode sorted by date.
    ''' Any exception is caught and ignored, so a partial reset can go unreported.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = UserYear
            txtReportTitle.Clear()
            qdtStartDate.Value = Date.Today
            qdtEndDate.Value = Date.Today
            ClearDatesOnForm(Me)
            txtIssueNoFrom.Clear()
            txtIssueNoTo.Clear()
            cmbReportType.SelectedIndex = 0
            cmbSortBy.SelectedIndex = 0
            txtReportTitle.Focus()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Both overloads just close the form. The caller argument is not used.
    ''' </summary>
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub CloseForm(ByVal caller As Object)
        Me.Close()
    End Sub

    Public Overrides Function DeleteData() As Boolean

    End Function

    Public Overrides Function DeleteData(ByVal data As Object) As Boolean

    End Function

    Public Overrides Sub DisplayData()


    End Sub

    Public Overrides Sub DisplayData(ByVal data As Object)


    End Sub

    Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)


    End Sub

    ''' <summary>
    ''' Passing Nothing, as the KeyPress handler does, is how the status message gets cleared.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.SetStatusMessage(msg)

    End Sub

    ''' <summary>
    ''' Copies the screen into the Curr* properties and builds a new CR1100RequestParms from them.
    ''' In date mode the issue numbers become Nothing. In issue mode the dates are set to Nothing,
    ''' which for a Date is its default value, not ZERO_DATE. The logged-in user's UserDiNo is
    ''' passed as the dist field.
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
        CurrReportReqParms = New CR1100RequestParms(UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle,
                                                    CurrStartDate, CurrEndDate, CurrIssueNoFrom, CurrIssueNoTo,
                                                    CurrReportType, CurrSortBy)
    End Sub

    Public Overrides Sub GetData(ByVal parms As Object)
        GetData()

    End Sub

    Public Overrides Property HatchColor() As System.Drawing.Color
        Get

        End Get
        Set(ByVal value As System.Drawing.Color)

        End Set
    End Property

    ''' <summary>
    ''' Relies on ValidateData to call GetData, so CurrReportReqParms reflects the screen before it
    ''' is sent. If validation fails, nothing is sent and the previous response stays in place.
    ''' Otherwise the response text is shown and its IsOK flag is returned.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Me.ValidateData() = False Then
            Return False
        End If

        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)

        DisplayStatus(CurrReportRequestResponse.ToString())
        Return CurrReportRequestResponse.IsOK

    End Function
    Public Overrides Function SaveData(ByVal data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overrides Sub SetFormMode()


    End Sub

    Public Overrides Sub SetFormMode(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)


    End Sub
    ''' <summary>
    ''' Runs the same numeric checks as the Validated handlers first, because clicking a toolbar
    ''' item may not move focus off a text box and so may never raise Validated. The issue boxes are
    ''' only checked while visible, which is issue-number mode. GetData then rebuilds the
    ''' parameters, and the checks below use that fresh object.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ValidateNumericValues(txtWarehouse, New EventArgs(), 2)
        ValidateNumericValues(txtFY, New EventArgs(), 2)
        If txtIssueNoFrom.Visible Then
            ValidateNumericValues(txtIssueNoFrom, New EventArgs(), 6)
            ValidateNumericValues(txtIssueNoTo, New EventArgs(), 6)
        End If
        Me.GetData() ' gets current report parms - so data is just current data on form 
        With CurrReportReqParms
            If String.IsNullOrEmpty(Trim(.WareHouse)) Then
                DisplayStatus("Please enter the warehouse number")
                txtWarehouse.Focus()
                Return False
            End If
            ' Date mode checks that the start date is set, then the end date, then that the end is
            ' not before the start. The first failure shows a message, focuses the matching date
            ' box and stops.
            If .ReportType = "1" Then
                ' must be selecting by date
                If CurrStartDate.isZeroDate Then
                    DisplayStatus("Please enter the 'Starting date'")
                    qdtStartDate.MaskedTB.Focus()
                    Return False
                ElseIf CurrEndDate.isZeroDate Then
                    DisplayStatus("Please enter the 'Ending date'")
                    qdtEndDate.MaskedTB.Focus()
                    Return False
                ElseIf CurrEndDate < CurrStartDate Then
                    DisplayStatus("'Ending date' can't be less than 'Starting date'")
                    qdtStartDate.MaskedTB.Focus()
                    Return False
                End If
            Else
                'Select by issue number
                If String.IsNullOrEmpty(Trim(.IssueNoFrom)) Then
                    DisplayStatus("Please enter 'Issue number from'")
                    txtIssueNoFrom.Focus()
                    Return False
                ElseIf String.IsNullOrEmpty(Trim(.IssueNoTo)) Then
                    DisplayStatus("Please enter 'Issue number to'")
                    txtIssueNoTo.Focus()
                    Return False
                ElseIf Val(.IssueNoTo) < Val(.IssueNoFrom) Then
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

    Public Overrides Sub DisplayReportInfo(str As String)
        lblReportInfo.Text = str
    End Sub

    ''' <summary>
    ''' Index -1, which a combo has while it is empty, is ignored. Index 0 shows the date pickers
    ''' and hides the issue boxes. Any other index does the reverse. Both branches clear the issue
    ''' boxes and call ClearDatesOnForm, so switching modes always starts with an empty range.
    ''' Label2 is shared by both modes and only its text changes.
    ''' </summary>
    Private Sub cmbReportType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbReportType.SelectedIndexChanged

        With cmbReportType
            If (.SelectedIndex < 0) Then Exit Sub
            If (.SelectedIndex = 0) Then
                txtIssueNoFrom.Clear()
                txtIssueNoFrom.Visible = False
                txtIssueNoTo.Clear()
                txtIssueNoTo.Visible = False
                qdtStartDate.Visible = True
                qdtEndDate.Visible = True
                qdtStartDate.Style = TELTANORDatePickerStyle.Horizontal
                qdtEndDate.Style = TELTANORDatePickerStyle.Horizontal
                ClearDatesOnForm(Me)
                Label2.Text = "Date from:"
            Else
                txtIssueNoFrom.Clear()
                txtIssueNoFrom.Visible = True
                txtIssueNoTo.Clear()
                txtIssueNoTo.Visible = True
                ClearDatesOnForm(Me)
                qdtStartDate.Visible = False
                qdtEndDate.Visible = False
                Label2.Text = "Issue no from:"
            End If
        End With

    End Sub

    ''' <summary>
    ''' Warehouse and fiscal year are both checked with a width of 2, the same width the warehouse
    ''' gets in the record.
    ''' </summary>
    Private Sub txtWarehouse_Validated(sender As Object, e As EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    ''' <summary>
    ''' Both issue-number boxes are checked with a width of 6, matching their slots in the record.
    ''' </summary>
    Private Sub txtOrderNoFrom_Validated(sender As Object, e As EventArgs) Handles txtIssueNoFrom.Validated, txtIssueNoTo.Validated
        ValidateNumericValues(sender, e, 6)
    End Sub

    ''' <summary>
    ''' Moves focus to the tool strip when the pointer enters it. A failed focus change is ignored.
    ''' </summary>
    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Routes each item by a substring of its name, and the first matching case wins. For example,
    ''' "tsbSaveReportPreset" fails every earlier test and lands on SaveReportPreset. A new item
    ''' whose name contains an earlier keyword, such as "Submit" or "Status", would be routed to
    ''' that case instead, so the order of the cases matters.
    ''' </summary>
    Private Sub CentralClickHandler(sender As Object, e As EventArgs) Handles tsmViewJobScript.Click, tsmShowStatus.Click, tsmRetainParameters.Click, tsmReset.Click, tsmRetrieveReportPreset.Click, tsmPrintScreen.Click, tsmSaveReportPreset.Click, tsmUndoChanges.Click, tsmSubmitJob.Click, tsmClose.Click, tsmClearOnExit.Click, tsbReset.Click, tsbRetrieveReportPreset.Click, tsbPrintScreen.Click, tsbSaveReportPreset.Click, tsbUndoChanges.Click, tsbSubmitJob.Click
        If sender Is Nothing Then Exit Sub
        Dim tsItem = TryCast(sender, ToolStripItem)
        If tsItem Is Nothing Then Exit Sub
        Dim tsItemName As String = tsItem.Name
        Select Case True
            Case tsItemName.Contains("Submit")
                SubmitJob(sender, e)
            Case tsItemName.Contains("Status")
                TELTANORGlobal.ShowStatus("Client server activity")
            Case tsItemName.Contains("JobScript")
                If CurrReportRequestResponse IsNot Nothing Then
                    My.Forms.frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber,
                                                        CurrReportRequestResponse.JobScriptInfo)
                Else
                    MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
                End If

            ' Retain and ClearOnExit are mutually exclusive. Checking either one unchecks the
            ' other, and unchecking leaves the other as it was.
            Case tsItemName.Contains("Retain")
                tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                If tsmRetainParameters.Checked Then tsmClearOnExit.Checked = False
            Case tsItemName.Contains("ClearOnExit")
                tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                If tsmClearOnExit.Checked Then tsmRetainParameters.Checked = False
            ' Saving a preset also turns off ClearOnExit before the values are written.
            Case tsItemName.Contains("SaveReportPreset")
                tsmClearOnExit.Checked = False
                SavePresets()
            Case tsItemName.Contains("RetrieveReportPreset")
                LoadPresets()
            Case tsItemName.Contains("Print")
                TELTANORFormPrinter.PrintForm(Me, True, True)
            ' Undo and Reset both just restore the ClearForm defaults. The Undo items are hidden
            ' in Form_Load.
            Case tsItemName.Contains("Undo")
                ClearForm()
            Case tsItemName.Contains("Reset")
                ClearForm()
            Case tsItemName.Contains("Close")
                CloseForm(Me)

        End Select
    End Sub
    ''' <summary>
    ''' Mirrors a toolbar button's Enabled state onto the menu item with the same name after the
    ''' prefix, e.g. tsbSubmitJob to tsmSubmitJob. It searches the drop-down of every top-level
    ''' menu. A top-level item that is not a ToolStripMenuItem throws in the cast and is skipped,
    ''' and a menu without that key gives Nothing and is skipped.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) Handles tsbReset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbSaveReportPreset.EnabledChanged, tsbUndoChanges.EnabledChanged, tsbSubmitJob.EnabledChanged
        If sender Is Nothing Then Exit Sub
        Dim tsItem = DirectCast(sender, ToolStripButton)
        Dim menuItemName As String = "tsm" & tsItem.Name.Substring(3)
        Dim tsmItem As ToolStripMenuItem = Nothing
        For i As Integer = 0 To MenuStrip1.Items.Count - 1
            Try
                tsmItem = CType(CType(MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(menuItemName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If tsmItem Is Nothing Then Continue For
            tsmItem.Enabled = tsItem.Enabled
        Next
    End Sub

    ''' <summary>
    ''' Hides both Undo entries at load time. Their click case still exists in CentralClickHandler.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmCR1100_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Clears the status message when the form gets a key press, so an old validation message goes
    ''' away once the user starts typing.
    ''' </summary>
    Private Sub frmCR1100_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception

        End Try
    End Sub
End Class

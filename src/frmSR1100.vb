' Collects the parameters for the SR1100 report: warehouse, fiscal year, title, either a date
' range or an order-number range, and a sort order. It validates them, packs them into a
' fixed-length request record and submits that record through ReportLauncher over the socket
' proxy. Submitting runs SubmitJob, then SaveData, then ValidateData, then GetData; GetData copies
' the controls into the Curr* properties and builds the SR1100RequestParms object whose ToString
' produces the record. The report-type combo decides which range inputs are visible, and that
' visibility in turn decides which fields ValidateData checks. Presets are stored and read back as
' bulk tags under the key "SR1100", the user's DiNo and "0001".
Imports System.Text
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Public Class frmSR1100
    Inherits VirtualReportForm

    ''' <summary>
    ''' Replaced on every GetData call, so SaveData always sends the object built from the values
    ''' that ValidateData has just checked.
    ''' </summary>
    Private _currReportReqParms As SR1100RequestParms

    ''' <summary>
    ''' Holds the response from the most recent submission and stays Nothing until the first one;
    ''' the job-script menu command tests it before use.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse

    Private _currWarehouse, _currFY As String

    ''' <summary>
    ''' ZERO_DATE marks "no date" here and in the request object; GetData puts both dates back to it
    ''' when the order-number report type is chosen.
    ''' </summary>
    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE

    Private _currOrderNoFrom, _currOrderNoTo As String

    Private _currReportTitle As String = Nothing

    Private _currReportType As String

    Private _currSortBy As String

    Private _caller As Object

    Private _SSManager As TELTANORStatusStripManager

    Private ReadOnly _currPresets As ReportPresets.SR1100Presets = ReportPresets.DefaultWarrantPresets.SR1100


    ''' <summary>
    ''' InitializeComponent has to run before PeformStartupChores, because the startup work sets up
    ''' the designer's controls; the constructor below follows the same sequence.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub

    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' The order matters here. The status strip manager must exist before anything calls
    ''' DisplayStatus, because LoadPresets reports its failures through it. Both combos must be
    ''' filled before ClearForm selects index 0 and before LoadPresets restores the saved indexes.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()
        _SSManager = New TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.GotFocus)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, _
        TELTANORStatusStripMode.BothStrips, DATA_FORM_MODE.ViewMode)
        ClearDatesOnForm(Me)
        PopulateReportTypes()
        PopulateSortBy()
        ClearForm()
        ' Stored presets are applied only when global preset saving is active, and they overwrite
        ' the defaults that ClearForm has just set.
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then LoadPresets()

    End Sub

    ''' <summary>
    ''' Each item carries a tag that GetData reads through GetSelectedListItemTag. Index 0 carries
    ''' tag "1" (date range) and index 1 carries tag "2" (order numbers). ValidateData tests the
    ''' index while GetData and ToString test the tag, so the two lists must keep the same order.
    ''' </summary>
    Private Sub PopulateReportTypes()
        With cmbReportType
            .Clear()

            .AddItem("1 - Date", "1")
            .AddItem("2 - Order No", "2")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' The selected tag, "1" or "2", goes unchanged into the one-character sort field of the
    ''' request record.
    ''' </summary>
    Private Sub PopulateSortBy()
        With cmbSortBy
            .Clear()

            .AddItem("1 - By date", "1")
            .AddItem("2 - By order number", "2")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Because of On Error Resume Next, only a failure of GetBulkTags itself is reported and stops
    ''' the load. An error in any later assignment, for example a non-numeric stored index passed to
    ''' CInt, is skipped and the next line runs. The second argument to each BulkTagsValue call is
    ''' the fallback value used when that tag is missing.
    ''' </summary>
    Private Sub LoadPresets()
        On Error Resume Next
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "SR1100", TELTANORClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORClass.UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            ' The report type is restored before the range fields. Changing it runs
            ' cmbReportType_SelectedIndexChanged, which clears the order boxes and the date
            ' pickers, so any value filled in earlier would be wiped.
            cmbReportType.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrt", "0"))
            If cmbReportType.SelectedIndex = 1 Then
                txtOrderNoFrom.Text = __globalPreset.BulkTagsValue("valfrom", "")
                txtOrderNoTo.Text = __globalPreset.BulkTagsValue("valto", "")
            Else
                ' Dates are stored as CCYYMMDD strings. A result that is a zero date leaves the
                ' picker cleared, because ClearDate has already run.
                Dim presetDate As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
                qdtStartDate.ClearDate()
                If Not isZeroDate(presetDate) Then
                    ' When the stored date is today, the picker is first set to tomorrow, so the
                    ' next assignment is always a change of value even if the picker already holds
                    ' today.
                    If presetDate = Date.Today Then qdtStartDate.Value = GetTomorrow()
                    qdtStartDate.Value = presetDate
                End If
                presetDate = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
                qdtEndDate.ClearDate()
                If Not isZeroDate(presetDate) Then
                    If presetDate = Date.Today Then qdtEndDate.Value = GetTomorrow()
                    qdtEndDate.Value = presetDate
                End If
            End If
            cmbSortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            txtReportTitle.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Every field is written whatever the report type, so a preset keeps both the order numbers
    ''' and the dates. Dates are taken from what is on screen and written as CCYYMMDD, the format
    ''' LoadPresets parses. The key passed to SaveBulkTags matches the one LoadPresets reads.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue("cmbrt", cmbReportType.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("valfrom", txtOrderNoFrom.Text, False)
        __globalPreset.AddBulkTagValue("valto", txtOrderNoTo.Text, False)
        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(qdtStartDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(qdtEndDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("cmbsb", cmbSortBy.SelectedIndex.ToString, False)
        __globalPreset.SaveBulkTags(__globalPresetSystem, "SR1100", TELTANORClass.UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()
    End Sub

    ''' <summary>
    ''' The submit button stays disabled for the whole synchronous SaveData call. Each change to
    ''' Enabled also reaches CentralEnabledChangedHandler, which copies the state to the matching
    ''' menu item.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As EventArgs)
        tsbSubmitJob.Enabled = False
        ' SaveData then overwrites this message, either with a validation prompt or with the text
        ' of the server's response.
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Each menu item uses the same icon as its toolbar twin. The shortcut keys appear only in the
    ''' tooltip text.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        tsbSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"

        tsbRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap()
        tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"

        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        tsbPrintScreen.ToolTipText = "Print screen [F11]"

        tsbUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap()
        tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"

        tsbReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap()
        tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"

        tsbSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap()
        tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap()
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap()
        tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap()
        tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap()
    End Sub

#Region " Properties "

    Friend ReadOnly Property CurrPresets() As ReportPresets.SR1100Presets
        Get
            Return _currPresets
        End Get
    End Property

    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
    End Property

    Public Property CurrSortBy() As String
        Get
            Return _currSortBy
        End Get
        Set(ByVal value As String)
            _currSortBy = value
        End Set
    End Property

    Public Property CurrWarehouse() As String
        Get
            Return _currWarehouse
        End Get
        Set(ByVal value As String)
            _currWarehouse = value
        End Set
    End Property

    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property

    Public Property CurrReportTitle() As String
        Get
            Return _currReportTitle
        End Get
        Set(ByVal value As String)
            _currReportTitle = value
        End Set
    End Property

    Public Property CurrEndDate() As Date
        Get
            Return _currEndDate
        End Get
        Set(ByVal value As Date)
            _currEndDate = value
        End Set
    End Property

    ''' <summary>
    ''' The setter is private, so the value changes only through GetData inside the form;
    ''' CurrReportReqParms follows the same rule.
    ''' </summary>
    Public Property CurrStartDate() As Date
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal value As Date)
            _currStartDate = value
        End Set
    End Property

    Public Property CurrOrderNoFrom() As String
        Get
            Return _currOrderNoFrom
        End Get
        Set(ByVal value As String)
            _currOrderNoFrom = value
        End Set
    End Property

    Public Property CurrOrderNoTo() As String
        Get
            Return _currOrderNoTo
        End Get
        Set(ByVal value As String)
            _currOrderNoTo = value
        End Set
    End Property

    Public Property CurrReportType() As String
        Get
            Return _currReportType
        End Get
        Set(ByVal value As String)
            _currReportType = value
        End Set
    End Property

    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property

    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    Public Property CurrReportReqParms() As SR1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As SR1100RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Holds the parameters of one SR1100 request and turns them into the fixed-length record the
    ''' report server receives. The private parameterless constructor means callers must supply
    ''' every field through the public constructor.
    ''' </summary>
    Public Class SR1100RequestParms
        Implements IReportRequestParms

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The site number defaults to "0000", and GetData always relies on that default.
        ''' StreamFile is not a parameter, so it keeps its field initializer unless it is set later.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal wareHouse As String, ByVal fy As String, ByVal reptTitle As String, _
                       ByVal startDate As Date, ByVal endDate As Date, ByVal orderNoFrom As String, ByVal orderNoTo As String, _
                       ByVal reportType As String, ByVal sortBy As String, Optional ByVal siteNumber As String = "0000")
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
        ''' Fields are appended in a fixed order. First come the district, the full year, the site
        ''' number, the stream file name (30), the warehouse (2), the two-digit year (2) and the
        ''' title (30). Then comes a 12-character range block, followed by the report type (1), the
        ''' sort order (1) and the 3911-space tail. With a four-character year, the default site
        ''' number and MMDDYY dates, the fixed part is 3+4+4+30+2+2+30+12+1+1 = 89 characters, and
        ''' 89 + 3911 = 4000 = SIZE.
        ''' </summary>
        Public Shadows Function ToString() As String Implements IReportRequestParms.ToString
            ' The builder starts with a capacity of SIZE, so a full record fits without the buffer
            ' growing.
            Dim sb As New StringBuilder(SIZE)
            With sb
                ' The district is fixed at three characters, using '0' as the fill character.
                .Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(getFullYear(FY))
                .Append(SiteNumber)
                .Append(CoreRoutines.GetFixedLengthString(StreamFile, 30, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(WareHouse, 2, " "c, True))
                .Append(getFullYear(FY).Substring(2, 2)) 'This RFU field acutally holds the YY for FY.
                .Append(CoreRoutines.GetFixedLengthString(ReportTitle, 30, " "c, True))
                ' Only tag "1" emits the two dates. Any other value, including Nothing, emits the
                ' two six-character order numbers instead. Whichever range is inactive never
                ' reaches the record, which is why GetData can blank it safely.
                If ReportType = "1" Then
                    .Append(getMMDDYYDateFromDate(StartDate))
                    .Append(getMMDDYYDateFromDate(EndDate))
                Else
                    .Append(CoreRoutines.GetFixedLengthString(OrderNoFrom, 6, " "c, True))
                    .Append(CoreRoutines.GetFixedLengthString(OrderNoTo, 6, " "c, True))
                End If
                .Append(CoreRoutines.GetFixedLengthString(ReportType, 1, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(SortBy, 1, " "c, True))

                .Append(_rfu)
            End With
            Return sb.ToString
        End Function

        Private _dist As String
        Private _FY As String
        Private _siteNumber As String = "0000"
        Private _streamFile As String = "SR1100ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _startDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _endDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _orderNoFrom As String
        Private _orderNoTo As String
        Private _reportType As String
        Private _sortBy As String
        ''' <summary>
        ''' The trailing spaces pad the record out to SIZE, as worked through in ToString.
        ''' </summary>
        Private _rfu As String = Space(3911)
        ''' <summary>
        ''' Sets the capacity of the string builder in ToString and equals the total record length
        ''' for the field widths shown above.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

#Region " Properties "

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

        Public Property OrderNoFrom() As String
            Get
                Return _orderNoFrom
            End Get
            Set(ByVal value As String)
                _orderNoFrom = value
            End Set
        End Property

        Public Property OrderNoTo() As String
            Get
                Return _orderNoTo
            End Get
            Set(ByVal value As String)
                _orderNoTo = value
            End Set
        End Property

        Public Property ReportType() As String
            Get
                Return _reportType
            End Get
            Set(ByVal value As String)
                _reportType = value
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
#End Region
    End Class


#Region " Base class abstract methods "
    ''' <summary>
    ''' Resets every input to its default. The warehouse comes from __GlobalWarehouse.Key, whereas
    ''' LoadPresets falls back to WhNo. Choosing index 0 puts the form back into date-range mode
    ''' through the change handler. Any exception is ignored, so a reset that fails part way leaves
    ''' the remaining controls as they were.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = TELTANORClass.UserYear
            txtReportTitle.Clear()
            qdtStartDate.Value = Date.Today
            qdtEndDate.Value = Date.Today
            ClearDatesOnForm(Me)
            txtOrderNoFrom.Clear()
            txtOrderNoTo.Clear()
            cmbReportType.SelectedIndex = 0
            cmbSortBy.SelectedIndex = 0
            txtReportTitle.Focus()
        Catch ex As Exception

        End Try
    End Sub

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
    ''' This needs _SSManager, which PeformStartupChores creates; a call made before then would
    ''' dereference Nothing.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Copies the screen into the Curr* properties and rebuilds the request object. For tag "1" the
    ''' order numbers become Nothing; for any other tag the dates become ZERO_DATE. This way only
    ''' the active range carries values. The district is always the logged-in user's DiNo, and the
    ''' site number is left at its default.
    ''' </summary>
    Public Overrides Sub GetData()
        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text
        CurrReportType = GetSelectedListItemTag(cmbReportType)
        If CurrReportType = "1" Then
            CurrStartDate = qdtStartDate.DateOnScreen
            CurrEndDate = qdtEndDate.DateOnScreen
            CurrOrderNoFrom = Nothing
            CurrOrderNoTo = Nothing
        Else
            CurrStartDate = TELTANORDateTimePicker.ZERO_DATE
            CurrEndDate = TELTANORDateTimePicker.ZERO_DATE
            CurrOrderNoFrom = txtOrderNoFrom.Text
            CurrOrderNoTo = txtOrderNoTo.Text
        End If
        CurrSortBy = GetSelectedListItemTag(cmbSortBy)
        CurrReportReqParms = New SR1100RequestParms(TELTANORClass.UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle, CurrStartDate, CurrEndDate, _
                                                    CurrOrderNoFrom, CurrOrderNoTo, CurrReportType, CurrSortBy)
    End Sub

    ''' <summary>
    ''' The argument is ignored; this overload just reads the screen the same way as GetData().
    ''' </summary>
    Public Overrides Sub GetData(ByVal parms As Object)
        GetData()
    End Sub

    Public Overrides Property HatchColor() As System.Drawing.Color
        Get

        End Get
        Set(ByVal Value As System.Drawing.Color)

        End Set
    End Property

    ''' <summary>
    ''' ValidateData calls GetData, so the request sent here matches the values that were just
    ''' checked. When validation fails, nothing is sent and the previous response stays in
    ''' CurrReportRequestResponse. The result is the response's IsOK flag.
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

    End Sub

    Public Overrides Sub SetFormMode(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' The numeric text boxes are normalized first: warehouse and fiscal year to two characters,
    ''' order numbers to six. Then the screen is read and the checks run in order. The first failure
    ''' shows a message, moves focus to the control at fault and returns False.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ValidateNumericValues(txtWarehouse, New EventArgs(), 2)
        ValidateNumericValues(txtFY, New EventArgs(), 2)
        ' The order-number boxes are visible only when the order-number type is chosen, so in date
        ' mode they are left as they are.
        If txtOrderNoFrom.Visible Then
            ValidateNumericValues(txtOrderNoFrom, New EventArgs(), 6)
            ValidateNumericValues(txtOrderNoTo, New EventArgs(), 6)
        End If
        GetData()

        If String.IsNullOrEmpty(Trim(CurrWarehouse)) Then
            DisplayStatus("Please enter the warehouse number")
            txtWarehouse.Focus()
            Return False
        End If

        If String.IsNullOrEmpty(Trim(CurrFY)) Then
            DisplayStatus("Please enter the Fiscal year")
            txtFY.Focus()
            Return False
        End If

        ' The index is tested here while GetData tested tag "1"; the two agree only while item 0
        ' carries tag "1".
        If cmbReportType.SelectedIndex = 0 Then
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
            ' Equal dates pass. A start and end both on the same day give a one-day range, while
            ' an end one day before the start is rejected.
            If CurrEndDate < CurrStartDate Then
                DisplayStatus("'Ending date' can't be less than 'Starting date'")
                qdtStartDate.MaskedTB.Focus()
                Return False
            End If
        Else
            If String.IsNullOrEmpty(Trim(CurrOrderNoFrom)) Then
                DisplayStatus("Please enter 'Order No from'")
                txtOrderNoFrom.Focus()
                Return False
            End If
            If String.IsNullOrEmpty(Trim(CurrOrderNoTo)) Then
                DisplayStatus("Please enter 'Order No to'")
                txtOrderNoTo.Focus()
                Return False
            End If
            ' Val compares the order numbers as numbers, not as text. From "120" to "99" is
            ' rejected because 99 < 120, although "99" sorts after "120" as a string. Equal values
            ' pass. Val stops at the first non-numeric character, so "12a" counts as 12.
            If Val(CurrOrderNoTo) < Val(CurrOrderNoFrom) Then
                DisplayStatus("'Order number from' should be less than 'Order number to'")
                txtOrderNoFrom.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    Public Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return ValidateData()
    End Function

    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        lblReportInfo.Text = str
    End Sub
#End Region


    ''' <summary>
    ''' A negative index, as after the combo is cleared, is ignored. Index 0 shows the date pickers
    ''' and hides the order boxes; any other index does the reverse. Both branches clear the new
    ''' mode's inputs as well, so switching types always discards what was typed. Label2 is shared
    ''' by both modes and is relabelled to match.
    ''' </summary>
    Private Sub cmbReportType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbReportType.SelectedIndexChanged
        With cmbReportType
            If .SelectedIndex < 0 Then Exit Sub
            If .SelectedIndex = 0 Then
                txtOrderNoFrom.Clear()
                txtOrderNoFrom.Visible = False

                txtOrderNoTo.Clear()
                txtOrderNoTo.Visible = False

                qdtStartDate.Visible = True
                qdtEndDate.Visible = True

                qdtStartDate.Style = TELTANORDatePickerStyle.GotFocus
                qdtEndDate.Style = TELTANORDatePickerStyle.GotFocus

                ' Each picker is set to today before being cleared, in both branches; the value
                ' set here is replaced by the cleared state that follows.
                qdtEndDate.Value = Date.Today
                qdtStartDate.Value = Date.Today

                qdtEndDate.ClearDate()
                qdtStartDate.ClearDate()

                Label2.Text = "Date from:"
            Else
                txtOrderNoFrom.Clear()
                txtOrderNoFrom.Visible = True

                txtOrderNoTo.Clear()
                txtOrderNoTo.Visible = True

                qdtEndDate.Value = Date.Today
                qdtStartDate.Value = Date.Today

                qdtStartDate.ClearDate()
                qdtStartDate.Visible = False

                qdtEndDate.ClearDate()
                qdtEndDate.Visible = False

                Label2.Text = "Order no from:"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Both two-digit fields, fiscal year and warehouse, share this handler; ValidateData runs the
    ''' same check again before reading them.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtFY.Validated, txtWarehouse.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    ''' <summary>
    ''' Both order-number boxes are normalized to a width of six, the same width they take in the
    ''' request record.
    ''' </summary>
    Private Sub txtOrderNoFrom_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtOrderNoFrom.Validated, txtOrderNoTo.Validated
        ValidateNumericValues(sender, e, 6)
    End Sub

    ''' <summary>
    ''' Focus moves to the toolbar as soon as the mouse enters it, taking focus away from whichever
    ''' input box held it. Any error from Focus is ignored.
    ''' </summary>
    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Routes every toolbar and menu command by testing the item's Name against keywords in a fixed
    ''' order, where the first match wins. For example, "tsbSubmitJob" matches "Submit" and
    ''' "tsmClearOnExit" matches "ClearOnExit" before "Close" is tested. Renaming an item, or giving
    ''' it a name that contains an earlier keyword, changes which branch it takes. A sender that is
    ''' not a ToolStripItem is ignored.
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As EventArgs) _
    Handles tsmPrintScreen.Click, tsbPrintScreen.Click, tsmClose.Click, _
    tsmShowStatus.Click, tsmSubmitJob.Click, tsbSubmitJob.Click, _
    tsmViewJobScript.Click, tsmReset.Click, tsmUndoChanges.Click, _
    tsbReset.Click, tsbUndoChanges.Click, tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click, _
    tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click, tsmClearOnExit.Click, tsmRetainParameters.Click
        If sender Is Nothing Then Exit Sub
        Dim item As ToolStripItem = TryCast(sender, ToolStripItem)
        If item Is Nothing Then Exit Sub
        Dim func As String = item.Name
        If func.Contains("Submit") Then
            SubmitJob(sender, e)
        ElseIf func.Contains("Status") Then
            TELTANORGlobal.ShowStatus("Client server activity")
        ElseIf func.Contains("JobScript") Then
            ' The response is Nothing until a job has been submitted from this form.
            If CurrReportRequestResponse IsNot Nothing Then
                frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
            Else
                MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
            End If
        ElseIf func.Contains("Retain") Then
            ' Retain parameters and clear on exit exclude each other: checking one unchecks the
            ' other, but both may be unchecked at once.
            tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
            If tsmRetainParameters.Checked Then tsmClearOnExit.Checked = False
        ElseIf func.Contains("ClearOnExit") Then
            tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
            If tsmClearOnExit.Checked Then tsmRetainParameters.Checked = False
        ElseIf func.Contains("SaveReportPreset") Then
            ' Saving a preset switches off clear-on-exit before the values are written.
            tsmClearOnExit.Checked = False
            SavePresets() 'Call the preset writer
        ElseIf func.Contains("RetrieveReportPreset") Then
            LoadPresets()        'Call your bulktag/preset reader
        ElseIf func.Contains("Print") Then
            TELTANORFormPrinter.PrintForm(Me, True, True)
        ElseIf func.Contains("Undo") Then
            ' Undo and Reset both perform a full ClearForm; the undo items are hidden when the
            ' form loads.
            ClearForm()
        ElseIf func.Contains("Reset") Then
            ClearForm()
        ElseIf func.Contains("Close") Then
            CloseForm(Me)
        End If
    End Sub

    ''' <summary>
    ''' Copies a toolbar button's Enabled state to the menu item with the same suffix, so
    ''' "tsbSubmitJob" updates "tsmSubmitJob". Every top-level menu is searched. A top-level item
    ''' that is not a ToolStripMenuItem fails the cast and is skipped. When a dropdown has no item
    ''' with that name, the lookup returns Nothing and nothing is changed.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As EventArgs) _
        Handles tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, _
             tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, _
             tsbPrintScreen.EnabledChanged, tsbSubmitJob.EnabledChanged

        If sender Is Nothing Then Exit Sub
        ' CType throws if the sender is not a ToolStripButton; every event wired to this handler
        ' comes from a tsb button.
        Dim tsb As ToolStripButton = CType(sender, ToolStripButton)
        Dim tsmName As String = "tsm" & tsb.Name.Substring(3)
        Dim tsm As ToolStripMenuItem = Nothing
        For i As Integer = 0 To MenuStrip1.Items.Count - 1
            Try
                tsm = CType(CType(MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(tsmName), ToolStripMenuItem)
            Catch ex As System.Exception
                Continue For
            End Try

            If tsm IsNot Nothing Then tsm.Enabled = tsb.Enabled
        Next
    End Sub

    ''' <summary>
    ''' Both undo entries are hidden as the form loads, so the undo command is not offered on the
    ''' toolbar or the menu; any error while hiding them is ignored.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            With tsmUndoChanges
                .Visible = False
            End With
            tsbUndoChanges.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmSR1100_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Any key press that reaches the form clears the status message, so an old error prompt
    ''' disappears once the user starts typing.
    ''' </summary>
    Private Sub frmSR1100_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception
        End Try
    End Sub

End Class

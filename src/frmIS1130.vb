' Collects the parameters for the IS1130 report (warehouse, fiscal year, title, a date range and
' up to ten site codes) and submits them as a fixed-width request record through ReportLauncher.
' Construction sets up toolbar icons, the status strip manager, the date picker style and cleared
' fields, then loads saved presets when global preset saving is on. On submit, ValidateData checks
' the fields and calls GetData, which copies the screen into the Curr properties and builds a
' fresh IS1130RequestParms. SaveData then passes that object to ReportLauncher.RequestReport and
' shows the response. Toolbar buttons and menu items share one click handler that dispatches on
' the item name, and a second handler keeps each menu item's Enabled state in step with its
' toolbar twin.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.Controls

''' <summary>
''' Inherits VirtualReportForm and overrides its data-form members; several of the overrides are
''' empty and return default values.
''' </summary>
Public Class frmIS1130
    Inherits VirtualReportForm


#Region "Public Classes"
    ''' <summary>
    ''' Holds one IS1130 request and turns it into a fixed-width string in ToString. The field order
    ''' and widths there form the record layout, so changing either changes the record that is sent.
    ''' </summary>
    Public Class IS1130RequestParms
        Implements IReportRequestParms
        ''' <summary>
        ''' Initial StringBuilder capacity for ToString. When getFullYear returns four characters,
        ''' each date six and SiteNumber the default four, the fields before the filler total
        ''' 3+4+4+30+2+2+30+6+6+40 = 127 characters, and 127 plus the 3873-space _rfu filler is
        ''' 4000.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

        ''' <summary>
        ''' Stops code outside the class from creating an instance without the required values.
        ''' </summary>
        Private Sub New()

        End Sub

        ''' <summary>
        ''' SiteNumber defaults to "0000". Sites is not set here and keeps its ten empty slots,
        ''' which the caller fills afterwards, as GetData does.
        ''' </summary>
        Public Sub New(ByVal dist As String, _
                       ByVal wareHouse As String, _
                       ByVal fy As String, _
                       ByVal reptTitle As String, _
                       ByVal startDate As Date, _
                       ByVal endDate As Date, _
                       Optional ByVal siteNumber As String = "0000")
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            ReportTitle = reptTitle
            Me.StartDate = startDate
            Me.EndDate = endDate
            Me.SiteNumber = siteNumber
        End Sub

        ''' <summary>
        ''' Declared with Shadows rather than Overrides, so the record is produced only when the
        ''' call goes through an IS1130RequestParms or IReportRequestParms reference. A call through
        ''' an Object reference gets Object.ToString instead.
        ''' </summary>
        Public Shadows Function ToString() As String Implements IReportRequestParms.ToString
            Dim sb As New System.Text.StringBuilder(SIZE)
            With sb
                ' Dist is fixed at three characters with '0' as the fill character, and WareHouse
                ' is fixed at two characters with spaces.
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(getFullYear(FY))
                ' SiteNumber is appended as it is, with no width fixing, so a value that is not
                ' four characters long shifts every later field.
                .Append(SiteNumber)
                .Append(GetFixedLengthString(StreamFile, 30, " "c, True))
                .Append(GetFixedLengthString(WareHouse, 2, " "c, True))
                ' Takes the two characters after the first two, which are the last two of a
                ' four-character year.
                .Append(getFullYear(FY).Substring(2, 2))
                .Append(GetFixedLengthString(ReportTitle, 30, " "c, True))
                .Append(getMMDDYYDateFromDate(StartDate))
                .Append(getMMDDYYDateFromDate(EndDate))
                Dim i As Integer
                ' Writes ten four-character site slots from Sites(0) to Sites(9), so any array
                ' assigned to Sites must hold at least ten elements.
                For i = 0 To 9
                    .Append(GetFixedLengthString(Sites(i), 4, " "c, True))
                Next
                .Append(_rfu)
            End With
            Return sb.ToString
        End Function

        Private _dist As String
        Private _FY As String
        Private _siteNumber As String = "0000"
        ''' <summary>
        ''' Default stream file name, written into a 30-character field by ToString. No constructor
        ''' parameter sets it.
        ''' </summary>
        Private _streamFile As String = "IS1130ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _startDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _endDate As Date = TELTANORDateTimePicker.ZERO_DATE
        ''' <summary>
        ''' Ten slots, indexes 0 to 9, matching txtSite_1 to txtSite_10 on the form.
        ''' </summary>
        Private _sites(9) As String
        Private _rfu As String = Space(3873)


#Region "Public Properties"
        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property
        ''' <summary>
        ''' The setter replaces the stored array with the one given, rather than copying values into
        ''' it.
        ''' </summary>
        Public Property Sites() As String()
            Get
                Return _sites
            End Get
            Set(ByVal value As String())
                _sites = value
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
#End Region
#Region "Construction"

    ''' <summary>
    ''' Both constructors run InitializeComponent before PeformStartupChores, because the startup
    ''' steps use the designer-created toolbar, date pickers and text boxes.
    ''' </summary>
    Public Sub New(ByVal caller As Object, _
                   ByVal referenceNode As LinkNode, _
                   ByVal reportReq As ReportRequest)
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
    ''' Creates the status strip manager before LoadPresets can report a failure through
    ''' DisplayStatus, which routes every message through SSManager.
    ''' </summary>
    Private Sub PeformStartupChores()

        ' Hook up all handlers and setup status strip manager
        SetupToolbarAndMenus()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me) 'to use StatusStripManager
        '* VERY IMPORTANT -- set the initial association with a date-time picker
        ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.TELTANORMaskEdit)

        ' Setup all status strips
        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANORStatusStripMode.ModeOne, DATA_FORM_MODE.NewRecord)

        ClearDatesOnForm(Me)

        ' Clear form
        Me.ClearForm()

        ' load report presets
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            ' Presets are loaded only when global preset saving is active. Otherwise the form
            ' starts from the ClearForm defaults.
            LoadPresets()
        End If

    End Sub

    ''' <summary>
    ''' Looks up bulk tags stored under report "IS1130", the user's UserDiNo and "0001" (the same
    ''' key SavePresets writes) and copies them onto the form. Each BulkTagsValue call supplies the
    ''' fallback used when a tag is absent.
    ''' </summary>
    Private Sub LoadPresets()
        ' On Error Resume Next stays in force for the whole method. After the lookup check, an
        ' error in any later step is skipped and the next line runs.
        On Error Resume Next
        ' lookup presets and load bulk tags
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "IS1130", UserDiNo, "0001")
        ' Only the lookup itself is checked; a failure there leaves the form untouched.
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then

            ' The warehouse falls back to __GlobalWarehouse.WhNo and the fiscal year to UserYear,
            ' while the title falls back to Nothing.
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            ' An absent date tag yields the empty string, which is parsed here. The picker is
            ' cleared first and is set only when the parsed date is not a zero date, so a missing
            ' date leaves the picker empty.
            Dim d As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
            qdtStartDate.ClearDate()
            If Not isZeroDate(d) Then
                ' clear date will make the control put 00/00/1970
                ' this hack fixes it to put TODAY's date
                If d = Date.Today Then
                    qdtStartDate.Value = GetTomorrow()
                End If
                qdtStartDate.Value = d
            End If
            d = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
            qdtEndDate.ClearDate()
            If Not isZeroDate(d) Then
                ' clear date will make the control put 00/00/1970
                ' this hack fixes it to put TODAY's date
                If d = Date.Today Then
                    qdtEndDate.Value = GetTomorrow()
                End If
                qdtEndDate.Value = d
            End If
            Dim i As Integer
            ' Site tags are keyed by the control name from its fourth character on, so txtSite_3
            ' reads tag "Site_3". A txtSite_n control that is not in grpSites is skipped.
            For i = 1 To 10
                Dim sPrefix As String = "txtSite_"
                Dim ctrl As TELTANORTextBox = grpSites.Controls(sPrefix & i.ToString)
                If Not ctrl Is Nothing Then
                    ctrl.Text = __globalPreset.BulkTagsValue(Mid(ctrl.Name, 4), "")
                End If
            Next
            txtReportTitle.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Writes every field as a bulk tag and stores the set under the key LoadPresets reads. Dates
    ''' are stored as CCYYMMDD strings, and site keys use the same Mid(ctrl.Name, 4) rule, so the
    ''' two methods must change together.
    ''' </summary>
    Private Sub SavePresets()
        ' save all fields
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(qdtStartDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(qdtEndDate.DateOnScreen), False)
        Dim i As Integer
        For i = 1 To 10
            Dim sPrefix As String = "txtSite_"
            Dim ctrl As TELTANORTextBox = grpSites.Controls(sPrefix & i.ToString)
            If Not ctrl Is Nothing Then
                __globalPreset.AddBulkTagValue(Mid(ctrl.Name, 4), ctrl.Text, False)
            End If
        Next
        __globalPreset.SaveBulkTags(__globalPresetSystem, "IS1130", UserDiNo, "0001")
    End Sub
    Private Sub ClearPresets()
    End Sub
    ''' <summary>
    ''' The submit button stays disabled while SaveData validates and sends the request, and is
    ''' re-enabled whatever the result. CentralEnabledChangedHandler mirrors each Enabled change
    ''' onto tsmSubmitJob.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As EventArgs)
        Me.tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub
    ''' <summary>
    ''' Gives each toolbar button and its matching menu item the same icon.
    ''' CentralEnabledChangedHandler relies on these tsb/tsm name pairs, deriving the menu name from
    ''' the button name.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()

        ' th first 2 buttons are different depending on context
        ' print preview does not get a save as preset options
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


        tsmSaveReportPreset.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        tsmRetrieveReportPreset.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
        tsmPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmUndoChanges.Image = GetTELTANORIcon("icoUNDO24").ToBitmap
        tsmReset.Image = GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmSubmitJob.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap


    End Sub
#End Region

#Region "Public Fields"

#End Region

#Region "Properties"
    Private _caller As Object
    ''' <summary>
    ''' Snapshot of the screen taken by GetData; ValidateData checks these values and SaveData sends
    ''' CurrReportReqParms.
    ''' </summary>
    Private _currReportReqParms As IS1130RequestParms
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Private _currWarehouse As String
    Private _currFY As String
    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currOrderNoFrom As String
    Private _currOrderNoTo As String
    Private _currReportTitle As String = Nothing
    Private _currReportType As String
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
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
    ''' The setter is private, so only this form sets the start date, which it does in GetData.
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
    Public ReadOnly Property SSManager() As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property
    ''' <summary>
    ''' Replaced with a new object on every GetData call, and Nothing until GetData first runs.
    ''' </summary>
    Public Property CurrReportReqParms() As IS1130RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As IS1130RequestParms)
            _currReportReqParms = value
        End Set
    End Property
#End Region


#Region "Public Methods"

    ''' <summary>
    ''' Resets the form to its defaults: warehouse from __GlobalWarehouse.Key, fiscal year from
    ''' UserYear, and an empty title, dates and site boxes. Any exception is swallowed, which also
    ''' skips the steps after the failing one, including the final focus.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            'clear form
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear
            txtReportTitle.Clear()
            ClearDatesOnForm(Me)

            Dim i As Integer
            For i = 1 To 10
                Dim sPrefix As String = "txtSite_"
                CType(grpSites.Controls(sPrefix & i.ToString), TELTANORTextBox).Clear()
            Next
            txtReportTitle.Focus()
        Catch ex As Exception
            'suppress
        End Try
    End Sub

    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub CloseForm(ByVal caller As Object)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Has no Return statement, so the function yields the default Boolean value, False.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean
        'nothing to delete
    End Function

    Public Overrides Function DeleteData(ByVal data As Object) As Boolean
        'nothing to delete
    End Function

    Public Overrides Sub DisplayData()

    End Sub

    Public Overrides Sub DisplayData(ByVal data As Object)

    End Sub

    Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As DATA_FORM_MODE)

    End Sub
    ''' <summary>
    ''' Every status message goes through the status strip manager created in PeformStartupChores.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Copies the screen into the Curr properties and builds a fresh request. Dist comes from
    ''' UserDiNo, and SiteNumber keeps its "0000" default.
    ''' </summary>
    Public Overrides Sub GetData()
        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text
        CurrStartDate = qdtStartDate.DateOnScreen
        CurrEndDate = qdtEndDate.DateOnScreen

        CurrReportReqParms = New IS1130RequestParms(UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle, CurrStartDate, CurrEndDate)
        With CurrReportReqParms
            Dim i As Integer
            For i = 1 To 10
                ' txtSite_i goes into Sites(i - 1); for example, txtSite_1 goes into Sites(0).
                .Sites(i - 1) = CType(grpSites.Controls("txtSite_" & i.ToString), TELTANORTextBox).Text
            Next
        End With
    End Sub

    Public Overrides Sub GetData(ByVal parms As Object)
        GetData()
    End Sub

    ''' <summary>
    ''' Both accessors are empty, so the getter returns the default Color value and the setter
    ''' discards its value.
    ''' </summary>
    Public Overrides Property HatchColor() As System.Drawing.Color
        Get

        End Get
        Set(ByVal value As System.Drawing.Color)

        End Set
    End Property

    ''' <summary>
    ''' ValidateData calls GetData, so CurrReportReqParms reflects the current screen by the time
    ''' RequestReport runs. When validation fails nothing is sent, and the earlier response is kept.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then Return False
        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)
        DisplayStatus(CurrReportRequestResponse.ToString)
        ' The response text is shown whatever the outcome, and the return value is its IsOK flag.
        Return CurrReportRequestResponse.IsOK
    End Function

    Public Overrides Function SaveData(ByVal data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overrides Sub SetFormMode()

    End Sub

    Public Overrides Sub SetFormMode(ByVal mode As DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' The steps run in a fixed order. Warehouse and fiscal year are checked as numeric with width
    ''' 2 and each site with width 4, then ShuffleCodes runs before the duplicate check, then
    ''' GetData, then the required-field checks. The first failing check sets the status message,
    ''' moves focus to the field concerned and returns False.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ValidateNumericValues(txtWarehouse, New EventArgs, 2)

        ValidateNumericValues(txtFY, New EventArgs, 2)

        Dim i As Integer
        For i = 1 To 10
            ValidateNumericValues(CType(grpSites.Controls("txtSite_" & i.ToString), TELTANORTextBox), New EventArgs, 4)
        Next

        ' Site codes are reordered before duplicates are searched for. A duplicate stops
        ' validation before GetData runs, so CurrReportReqParms keeps its previous contents.
        ShuffleCodes(grpSites, txtSite_1, 10)
        If CheckDuplicateCodes(grpSites, txtSite_1, 10) Then
            DisplayStatus("Duplicate Site codes found")
            Return False
        End If

        GetData()
        With CurrReportReqParms
            If String.IsNullOrEmpty(Trim(.WareHouse)) Then
                DisplayStatus("Please enter the warehouse number")
                txtWarehouse.Focus()
                Return False
            ElseIf String.IsNullOrEmpty(Trim(.FY)) Then
                DisplayStatus("Please enter the Fiscal year")
                txtFY.Focus()
                Return False
            ElseIf isZeroDate(CurrStartDate) Then
                DisplayStatus("Please enter the 'Starting date'")
                qdtStartDate.MaskedTB.Focus()
                Return False
            ElseIf isZeroDate(CurrEndDate) Then
                DisplayStatus("Please enter the 'Ending date'")
                qdtEndDate.MaskedTB.Focus()
                Return False
            ElseIf CurrEndDate < CurrStartDate Then
                DisplayStatus("'Ending date' can't be less than 'Starting date'")
                qdtStartDate.MaskedTB.Focus()
                Return False
            End If
        End With
        Return True
    End Function

    Public Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return ValidateData()
    End Function


    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        Me.lblReportInfo.Text = str
    End Sub
#End Region


    ''' <summary>
    ''' Handles both the warehouse and fiscal-year boxes, each validated with width 2.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    ''' <summary>
    ''' Validates the sender as numeric with width 6.
    ''' </summary>
    Private Sub txtOrderNoFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        ValidateNumericValues(sender, e, 6)
    End Sub

    ''' <summary>
    ''' Moves focus to the toolbar as soon as the mouse enters it; any exception is ignored.
    ''' </summary>
    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all ten site boxes. The edited box is checked with width 4, then
    ''' ShuffleCodes reorders the whole group, the same call ValidateData makes before its duplicate
    ''' check.
    ''' </summary>
    Private Sub txtSite_1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSite_1.Validated, txtSite_10.Validated, txtSite_9.Validated, txtSite_8.Validated, txtSite_7.Validated, txtSite_6.Validated, txtSite_5.Validated, txtSite_4.Validated, txtSite_3.Validated, txtSite_2.Validated
        ValidateNumericValues(sender, e, 4)
        ShuffleCodes(grpSites, txtSite_1, 10)
    End Sub

    ''' <summary>
    ''' Dispatches on a substring of the item name, so a toolbar button and its menu twin, such as
    ''' tsbSubmitJob and tsmSubmitJob, run the same branch. The first matching branch wins, so a new
    ''' item whose name contains an earlier keyword would take that branch. Senders that are not
    ''' ToolStripItems are ignored.
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveReportPreset.Click, tsmSaveReportPreset.Click, tsbPrintScreen.Click, tsmShowStatus.Click, tsmPrintScreen.Click, tsbUndoChanges.Click, tsmUndoChanges.Click, tsbSubmitJob.Click, tsmSubmitJob.Click, tsbRetrieveReportPreset.Click, tsmRetrieveReportPreset.Click, tsmViewJobScript.Click, tsbReset.Click, tsmReset.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, tsmClose.Click
        If sender Is Nothing Then Exit Sub
        Dim ctl As ToolStripItem = TryCast(sender, ToolStripItem)
        If ctl Is Nothing Then Exit Sub

        Dim name As String = ctl.Name
        If name.Contains("Submit") Then
            SubmitJob(sender, e)
        ElseIf name.Contains("Status") Then
            TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowStatus("Client server activity")
        ElseIf name.Contains("JobScript") Then
            If CurrReportRequestResponse IsNot Nothing Then
                My.Forms.frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, _
                    CurrReportRequestResponse.JobScriptInfo)
            Else
                MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
            End If
        ElseIf name.Contains("Retain") Then
            ' Retain and ClearOnExit are kept mutually exclusive: checking one unchecks the other,
            ' while unchecking one leaves the other alone.
            tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
            If tsmRetainParameters.Checked Then
                tsmClearOnExit.Checked = False
            End If
        ElseIf name.Contains("ClearOnExit") Then
            tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
            If tsmClearOnExit.Checked Then
                tsmRetainParameters.Checked = False
            End If
        ElseIf name.Contains("SaveReportPreset") Then
            ' Saving a preset also turns ClearOnExit off.
            tsmClearOnExit.Checked = False
            SavePresets()
        ElseIf name.Contains("RetrieveReportPreset") Then
            LoadPresets()
        ElseIf name.Contains("Print") Then
            TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
        ElseIf name.Contains("Undo") Then
            ClearForm()
        ElseIf name.Contains("Reset") Then
            ClearForm()
        ElseIf name.Contains("Close") Then
            CloseForm(Me)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors a toolbar button's Enabled state onto the menu item whose name swaps the tsb prefix
    ''' for tsm, such as tsbReset to tsmReset, searching the drop-down of every top-level menu.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbUndoChanges.EnabledChanged, tsbSubmitJob.EnabledChanged, tsbReset.EnabledChanged
        If sender Is Nothing Then Exit Sub
        Dim tsb As ToolStripButton = CType(sender, ToolStripButton)
        Dim sName As String = "tsm" & tsb.Name.Substring(3)
        Dim mnuItem As ToolStripMenuItem = Nothing
        Dim i As Integer
        For i = 0 To MenuStrip1.Items.Count - 1
            Try
                ' If a top-level item is not a ToolStripMenuItem, or the item found is of another
                ' type, the cast throws and that menu is skipped.
                mnuItem = CType(CType(MenuStrip1.Items.Item(i), ToolStripMenuItem).DropDownItems(sName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If Not mnuItem Is Nothing Then
                mnuItem.Enabled = tsb.Enabled
            End If
        Next
    End Sub
    ''' <summary>
    ''' Hides the Undo button and menu item on load; any exception while hiding them is ignored.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmIS1130_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Any key press reaching this handler clears the status message.
    ''' </summary>
    Private Sub frmIS1130_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception

        End Try
    End Sub
End Class

' Collects a warehouse, fiscal year, report title, date range and up to ten stock codes, then
' validates and normalizes them. It packs the values into a fixed-width request record and submits
' it through ReportLauncher. Startup sets up the toolbar, creates the status strip manager and
' clears the form, and when global presets are active it also restores the last saved values. A
' submit runs SubmitJob, then SaveData, then ValidateData, then GetData, so the request parameters
' are rebuilt from the screen on every submit and are sent only after every check passes. Toolbar
' and menu clicks share one dispatcher keyed on the item name, and each toolbar button's enabled
' state is copied onto its menu twin.
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetWCFServicesWrapper
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.Text
Imports System.ComponentModel

Imports TELTANORSystem.ConstantsAndStructures.QSSUDCs

''' <summary>
''' Report form for the ST1010 request, driven by the base class through the overridden data,
''' display and validation members. Several overloads simply forward to their parameterless form.
''' </summary>
Public Class frmST1010
    Inherits VirtualReportForm
#Region "Ctor"

    ''' <summary>
    ''' Takes a reference LinkNode. Both constructors run the same startup after the designer has
    ''' created the controls, which PeformStartupChores needs because it writes to them.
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
    ''' Order matters here. _SSManager must exist before LoadPresets, because LoadPresets reports a
    ''' load failure through DisplayStatus, which goes through SSManager. The date picker style is
    ''' set before the dates are cleared, ClearForm then sets the defaults, and any preset values
    ''' are laid over those defaults afterwards.
    ''' </summary>
    Private Sub PeformStartupChores()
        Call SetupToolbarAndMenus()

        _SSManager = New TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle.cboDatePicker)

        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, _
                                    TELTANOREnumerations.TELTANORStatusStripMode.TELTANOR_StatusMessages, _
                                    TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE)
        ClearDatesOnForm(Me)
        ClearForm()

        ''Initiate presets only if global save is activated
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then LoadPresets()
    End Sub

    Private Sub LoadPresets()
        ' With On Error Resume Next, an error in any statement moves execution to the next one.
        ' Only the GetBulkTags call is checked through Err, so a failure there stops the load with
        ' a status message, while a failure further down only leaves that one field unchanged.
        On Error Resume Next

        Dim tempDate As Date

        ' The system, "ST1010", user and "0001" keys must match those passed to SaveBulkTags, or
        ' saved presets are never found.
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "ST1010", TELTANORClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then

            ' The tag names wh, fy, title, datefrom, dateto and Stock_1 to Stock_10 are the same
            ' ones SavePresets writes.
            Me.txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)

            Me.txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORClass.UserYear)

            Me.txtReportTitle.Text = __globalPreset.BulkTagsValue("title")

            ' Dates are stored as CCYYMMDD strings. The picker is cleared first, so a stored value
            ' that converts to the zero date leaves it blank instead of keeping the previous date.
            tempDate = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
            Me.qdtStartDate.ClearDate()
            If Not isZeroDate(tempDate) Then
                If tempDate = System.DateTime.Today Then Me.qdtStartDate.Value = GetTomorrow()
                Me.qdtStartDate.Value = tempDate
            End If

            tempDate = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
            Me.qdtEndDate.ClearDate()
            If Not isZeroDate(tempDate) Then
                If tempDate = System.DateTime.Today Then Me.qdtEndDate.Value = GetTomorrow()
                Me.qdtEndDate.Value = tempDate
            End If

            Dim ctlTxt As TELTANORSystem.GUI.Controls.TELTANORTextBox
            Dim ctlName As String

            ' Walks txtStock_1 to txtStock_10 by name. The tag is the control name minus its first
            ' three characters, so txtStock_7 reads tag Stock_7, and a box missing from grpStock
            ' is skipped because the name lookup returns Nothing.
            For i As Integer = 1 To 10
                ctlName = "txtStock_"
                ctlTxt = CType(Me.grpStock.Controls(ctlName & i.ToString), GUI.Controls.TELTANORTextBox)
                If Not ctlTxt Is Nothing Then ctlTxt.Text = __globalPreset.BulkTagsValue(ctlTxt.Name.Substring(3), "")
            Next

            Me.txtReportTitle.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Writes the same tags LoadPresets reads, with the dates taken from what is on screen and
    ''' converted to CCYYMMDD. All of them are then persisted in one SaveBulkTags call under the
    ''' system, ST1010, user and 0001 keys.
    ''' </summary>
    Private Sub SavePresets()

        __globalPreset.AddBulkTagValue("wh", Me.txtWarehouse.Text, True)

        __globalPreset.AddBulkTagValue("fy", Me.txtFY.Text, False)

        __globalPreset.AddBulkTagValue("title", Me.txtReportTitle.Text, False)

        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(Me.qdtStartDate.DateOnScreen), False)

        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(Me.qdtEndDate.DateOnScreen), False)

        Dim ctlTxt As TELTANORSystem.GUI.Controls.TELTANORTextBox
        Dim ctlName As String

        ' Uses the same name-to-tag mapping as LoadPresets, so txtStock_3 is saved under Stock_3.
        For i As Integer = 1 To 10
            ctlName = "txtStock_"
            ctlTxt = CType(Me.grpStock.Controls(ctlName & i.ToString), GUI.Controls.TELTANORTextBox)
            If Not ctlTxt Is Nothing Then __globalPreset.AddBulkTagValue(ctlTxt.Name.Substring(3), ctlTxt.Text, False)
        Next

        __globalPreset.SaveBulkTags(__globalPresetSystem, "ST1010", TELTANORClass.UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()

    End Sub

    ''' <summary>
    ''' The submit button is disabled while SaveData runs. Its EnabledChanged event also disables
    ''' tsmSubmitJob through CentralEnabledChangedHandler, and both are enabled again once SaveData
    ''' returns, whatever its result.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        Call SaveData()
        Me.tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Gives each toolbar button and its menu counterpart the same icon. Only the toolbar buttons
    ''' get tooltip text naming the shortcut keys.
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

#End Region

#Region "Properties"

    ''' <summary>
    ''' GetData copies the screen values into these fields and also feeds them into
    ''' CurrReportReqParms; ValidateData then checks them.
    ''' </summary>
    Private _caller As Object
    Private _currReportReqParms As ST1010RequestParms
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Private _currWarehouse As String
    Private _currFY As String
    ''' <summary>
    ''' ZERO_DATE marks an unset date. ValidateData refuses to submit while isZeroDate is true for
    ''' either date.
    ''' </summary>
    Private _currStartDate As DateTime = GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As DateTime = GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
    Private _currReportTitle As String = Nothing
    Private _stockNumbers As String() = New String(9) {}
    Private _SSManager As TELTANORNetBase.TELTANORStatusStripManager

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

    Public Property CurrEndDate() As DateTime
        Get
            Return _currEndDate
        End Get
        Set(ByVal value As DateTime)
            _currEndDate = value
        End Set
    End Property

    ''' <summary>
    ''' The start date can be set only from inside the form, which happens in GetData.
    ''' </summary>
    Public Property CurrStartDate() As DateTime
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal value As DateTime)
            _currStartDate = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows the base Caller with a privately settable copy held in _caller.
    ''' </summary>
    Public Shadows Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property

    Public ReadOnly Property SSManager() As TELTANORNetBase.TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ''' <summary>
    ''' Replaced by a new instance on each GetData call, so it reflects the screen as of the last
    ''' GetData call.
    ''' </summary>
    Public Property CurrReportReqParms() As ST1010RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As ST1010RequestParms)
            _currReportReqParms = value
        End Set
    End Property

    ''' <summary>
    ''' Holds one request's parameters and serializes them into a fixed-position text record through
    ''' ToString. An instance is passed to ReportLauncher.RequestReport as an IReportRequestParms.
    ''' </summary>
    Public Class ST1010RequestParms
        Implements IReportRequestParms

        Private _dist As String
        Private _FY As String
        Private _siteNumber As String = "0000"
        Private _streamFile As String = "ST1010ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _startDate As DateTime = GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
        Private _endDate As DateTime = GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
        Private _stockNumbers As String() = New String(9) {}
        ''' <summary>
        ''' Trailing space filler appended after the stock codes.
        ''' </summary>
        Private _rfu As String = Space(3853)

        ''' <summary>
        ''' Used as the StringBuilder's starting capacity in ToString. The width adds up as follows
        ''' when getFullYear yields four characters, each MMDDYY date yields six and the site number
        ''' is four: the fields come to 147 characters, and with the 3853-space filler they total
        ''' exactly 4000.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

        ''' <summary>
        ''' Private, so instances can only be made through the full constructor.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' The ten StockNumbers slots are not set here; GetData fills them after construction.
        ''' siteNumber is 0000 when it is omitted.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal wareHouse As String, ByVal fy As String, ByVal reptTitle As String, ByVal startDate As DateTime, ByVal endDate As DateTime, Optional siteNumber As String = "0000")
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            Me.ReportTitle = reptTitle
            Me.StartDate = startDate
            Me.EndDate = endDate
            Me.SiteNumber = siteNumber
        End Sub

        ''' <summary>
        ''' The append order and widths define the record layout. It runs: Dist padded to 3 with
        ''' zeros, the full fiscal year, the site number as given, the stream file in 30, the
        ''' warehouse in 2, the last two characters of the full year, the title in 30, the start and
        ''' end dates as MMDDYY, ten stock codes of 6 each, and then the filler. This method
        ''' overloads rather than overrides Object.ToString, so a call through a plain Object
        ''' reference gets the default text, not this record.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IReportRequestParms.ToString
            Dim strBd As New StringBuilder(SIZE)
            With strBd
                .Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
                .Append(getFullYear(Me.FY))
                .Append(Me.SiteNumber)
                .Append(CoreRoutines.GetFixedLengthString(Me.StreamFile, 30, " "c, True)) 'stream file
                .Append(CoreRoutines.GetFixedLengthString(Me.WareHouse, 2, " "c, True))
                ' The year appears twice: once in full above, and here as the two characters after
                ' its first two.
                .Append(getFullYear(Me.FY).Substring(2, 2))
                .Append(CoreRoutines.GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
                .Append(getMMDDYYDateFromDate(Me.StartDate))
                .Append(getMMDDYYDateFromDate(Me.EndDate))
                ' Writes one 6-character slot per array element, so the array length decides how
                ' many slots appear. The default array has ten.
                For i As Integer = 0 To Me.StockNumbers.Length - 1
                    .Append(CoreRoutines.GetFixedLengthString(Me.StockNumbers(i), 6, " "c, True))
                Next
                .Append(Me._rfu)
            End With
            Return strBd.ToString()
        End Function

        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property

        Public Property StockNumbers() As String()
            Get
                Return _stockNumbers
            End Get
            Set(ByVal value As String())
                _stockNumbers = value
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

        Public Property EndDate() As DateTime
            Get
                Return _endDate
            End Get
            Set(ByVal value As DateTime)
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

        Public Property StartDate() As DateTime
            Get
                Return _startDate
            End Get
            Set(ByVal value As DateTime)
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
    End Class

#End Region

    ''' <summary>
    ''' Resets the form to defaults. The warehouse comes from the global warehouse key and the year
    ''' from the user year, while the title, dates and stock boxes are blanked. If a stock box is
    ''' missing, the cast yields Nothing and Clear throws; the Catch absorbs this, so the later
    ''' boxes keep their text and focus is not moved to the title.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            Me.txtWarehouse.Text = __GlobalWarehouse.Key
            Me.txtFY.Text = TELTANORClass.UserYear
            Me.txtReportTitle.Clear()
            ClearDatesOnForm(Me)

            For i As Integer = 1 To 10
                CType(Me.grpStock.Controls("txtStock_" & i.ToString), GUI.Controls.TELTANORTextBox).Clear()
            Next

            Me.txtReportTitle.Focus()
        Catch ex As Exception
            ' just in case if any of the controls is missing from screen...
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
    ''' All status messages go through SSManager, so it must be created before anything reaches
    ''' here.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub


    ''' <summary>
    ''' Copies the screen into the Curr properties and builds a fresh ST1010RequestParms with
    ''' UserDiNo as Dist. Stock codes are copied by position, from txtStock_1 into slot 0 up to
    ''' txtStock_10 into slot 9. Unlike LoadPresets, a missing box here raises an error.
    ''' </summary>
    Public Overrides Sub GetData()
        Me.CurrWarehouse = Me.txtWarehouse.Text
        Me.CurrFY = Me.txtFY.Text
        Me.CurrReportTitle = Me.txtReportTitle.Text
        Me.CurrStartDate = Me.qdtStartDate.DateOnScreen
        Me.CurrEndDate = Me.qdtEndDate.DateOnScreen
        Me.CurrReportReqParms = New ST1010RequestParms(TELTANORClass.UserDiNo, Me.CurrWarehouse, Me.CurrFY, Me.CurrReportTitle, Me.CurrStartDate, Me.CurrEndDate)
        With Me.CurrReportReqParms
            For i As Integer = 1 To 10
                .StockNumbers(i - 1) = CType(Me.grpStock.Controls("txtStock_" & i.ToString), GUI.Controls.TELTANORTextBox).Text
            Next
        End With
    End Sub


    Public Overrides Sub GetData(ByVal parms As Object)
        Call GetData()
    End Sub


    Public Overrides Property HatchColor() As System.Drawing.Color
        Get
        End Get
        Set(ByVal value As System.Drawing.Color)
        End Set
    End Property


    ''' <summary>
    ''' Requests the report only after ValidateData passes. That call also runs GetData, which
    ''' builds CurrReportReqParms, so the request is never sent with parameters left from an earlier
    ''' submit. The response is kept for the job script viewer and shown on the status line, and its
    ''' IsOK becomes the return value.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then
            Return False
        End If

        Me.CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, Me.CurrReportReqParms)
        DisplayStatus(Me.CurrReportRequestResponse.ToString)

        Return Me.CurrReportRequestResponse.IsOK
    End Function


    Public Overrides Function SaveData(ByVal data As Object) As Boolean
        Return SaveData()
    End Function


    Public Overrides Sub SetFormMode()
    End Sub


    Public Overrides Sub SetFormMode(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
    End Sub


    ''' <summary>
    ''' Cleans the inputs before checking them. The warehouse and year go through
    ''' ValidateNumericValues with 2. Each editable stock box is cleared if it is blank or
    ''' non-numeric, and otherwise reformatted by GetFormattedNumericValue using the box's
    ''' MaxLength. ShuffleCodes and CheckDuplicateCodes then run over the ten boxes of grpStock.
    ''' Only after that does GetData read the screen, so the checks below see the cleaned values.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ValidateNumericValues(txtWarehouse, New EventArgs, 2)
        ValidateNumericValues(txtFY, New EventArgs, 2)

        Dim currBox As GUI.Controls.TELTANORTextBox
        Dim currText As String

        For i As Integer = 1 To 10
            currBox = CType(Me.grpStock.Controls("txtStock_" & i.ToString), GUI.Controls.TELTANORTextBox)
            If (currBox.Editable) Then
                currText = Trim(currBox.Text)
                ' A box holding text such as 12A fails IsNumeric and is emptied rather than
                ' refused, so the submit goes on without that code.
                If String.IsNullOrEmpty(currText) OrElse Not IsNumeric(currText) Then
                    currBox.Clear()
                Else
                    currBox.Text = GetFormattedNumericValue(currText, 0, currBox.MaxLength, False)
                End If
            End If
        Next

        ShuffleCodes(Me.grpStock, Me.txtStock_1, 10)

        ' Duplicate codes stop the submit before GetData runs, so CurrReportReqParms keeps
        ' whatever it held from the previous call.
        If CheckDuplicateCodes(Me.grpStock, Me.txtStock_1, 10) Then
            DisplayStatus("Duplicate Stock codes found")
            Return False
        End If

        Me.GetData()


        If String.IsNullOrEmpty(Trim(Me.CurrWarehouse)) Then
            DisplayStatus("Please enter the warehouse number")
            Me.txtWarehouse.Focus()
            Return False
        End If

        If String.IsNullOrEmpty(Trim(Me.CurrFY)) Then
            DisplayStatus("Please enter the Fiscal year")
            Me.txtFY.Focus()
            Return False
        End If

        If isZeroDate(Me.CurrStartDate) Then
            DisplayStatus("Please enter the 'Starting date'")
            Me.qdtStartDate.MaskedTB.Focus()
            Return False
        End If

        If isZeroDate(Me.CurrEndDate) Then
            DisplayStatus("Please enter the 'Ending date'")
            Me.qdtEndDate.MaskedTB.Focus()
            Return False
        End If

        ' Equal dates pass. Only an end date strictly before the start is refused, for example a
        ' start on the 10th with an end on the 9th, and focus then goes to the start date.
        If Me.CurrEndDate < Me.CurrStartDate Then
            DisplayStatus("'Ending date' can't be less than 'Starting date'")
            Me.qdtStartDate.MaskedTB.Focus()
            Return False
        End If

        Return True
    End Function


    Public Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return Me.ValidateData
    End Function


    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        Me.lblReportInfo.Text = str
    End Sub

    ''' <summary>
    ''' Shared by the warehouse and year boxes; each is checked with ValidateNumericValues and 2
    ''' once it is validated.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    ''' <summary>
    ''' Runs for all ten stock boxes. It checks the edited box with 6, then runs ShuffleCodes over
    ''' the whole group after every edit.
    ''' </summary>
    Private Sub txtOrderNoFrom_Validated(sender As Object, e As EventArgs) Handles txtStock_1.Validated, txtStock_10.Validated, txtStock_2.Validated, txtStock_3.Validated, txtStock_4.Validated, txtStock_5.Validated, txtStock_6.Validated, txtStock_7.Validated, txtStock_8.Validated, txtStock_9.Validated
        ValidateNumericValues(sender, e, 6)
        ShuffleCodes(Me.grpStock, Me.txtStock_1, 10)
    End Sub

    ''' <summary>
    ''' Moves focus to the main tool strip as the pointer enters it; any failure is ignored.
    ''' </summary>
    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter
        Try
            Me.tsMain.Focus()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Routes every toolbar and menu click by testing substrings of the item's name in order, and
    ''' the first branch whose text appears in the name wins. Renaming an item, or adding one whose
    ''' name contains an earlier keyword, changes which action runs. A sender that is not a
    ''' ToolStripItem is ignored.
    ''' </summary>
    Private Sub CentralClickHandler(sender As Object, e As EventArgs) _
                                            Handles tsmShowStatus.Click, tsmViewJobScript.Click, _
                                                    tsmClearOnExit.Click, tsmRetainParameters.Click, _
                                                    tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click, _
                                                    tsmReset.Click, tsbReset.Click, tsmClose.Click, _
                                                    tsmPrintScreen.Click, tsbPrintScreen.Click, tsbSubmitJob.Click, _
                                                    tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click, _
                                                    tsmUndoChanges.Click, tsmSubmitJob.Click, tsbUndoChanges.Click
        If sender Is Nothing Then Exit Sub
        Dim clickedItem As ToolStripItem = TryCast(sender, ToolStripItem)
        If clickedItem Is Nothing Then Exit Sub
        Dim objectName As String = clickedItem.Name

        ' Both tsbSubmitJob and tsmSubmitJob land here; SubmitJob acts the same whichever one sent
        ' the click.
        If objectName.Contains("Submit") Then
            Me.SubmitJob(sender, e)

        ElseIf objectName.Contains("Status") Then
            TELTANORGlobal.ShowStatus("Client server activity")

        ElseIf objectName.Contains("JobScript") Then
            ' CurrReportRequestResponse is set only by SaveData, so the viewer has a job to show
            ' only after a submit has got past validation.
            If Not Me.CurrReportRequestResponse Is Nothing Then
                frmJobScriptViewer.DisplayJobScript(Me, Me.CurrReportRequestResponse.JobNumber, Me.CurrReportRequestResponse.JobScriptInfo)
            Else
                MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "No job")
            End If

        ElseIf objectName.Contains("Retain") Then
            ' Retain parameters and clear on exit exclude each other. Turning one on turns the
            ' other off, while both may be off at the same time.
            tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
            If tsmRetainParameters.Checked Then tsmClearOnExit.Checked = False

        ElseIf objectName.Contains("ClearOnExit") Then
            tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
            If tsmClearOnExit.Checked Then tsmRetainParameters.Checked = False

        ElseIf objectName.Contains("SaveReportPreset") Then
            ' Saving presets also turns off clear on exit.
            tsmClearOnExit.Checked = False
            Me.SavePresets()

        ElseIf objectName.Contains("RetrieveReportPreset") Then
            Me.LoadPresets()

        ElseIf objectName.Contains("Print") Then
            ' Reached by both tsbPrintScreen and tsmPrintScreen, since each name contains Print.
            TELTANORFormPrinter.PrintForm(Me, True, True)

        ElseIf objectName.Contains("Undo") Then
            ' Undo and Reset both just restore the form defaults through ClearForm.
            Me.ClearForm()

        ElseIf objectName.Contains("Reset") Then
            Me.ClearForm()

        ElseIf objectName.Contains("Close") Then
            Me.CloseForm(Me)
        End If
    End Sub


    ''' <summary>
    ''' Copies each toolbar button's Enabled value onto the menu item with the same name but tsm in
    ''' place of tsb, for example tsbSubmitJob to tsmSubmitJob. It searches the drop-down items of
    ''' every top-level menu.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, _
                                             e As EventArgs) _
                                         Handles tsbSaveReportPreset.EnabledChanged, _
                                                 tsbRetrieveReportPreset.EnabledChanged, _
                                                 tsbReset.EnabledChanged, _
                                                 tsbPrintScreen.EnabledChanged, _
                                                 tsbSubmitJob.EnabledChanged, tsbUndoChanges.EnabledChanged
        If sender Is Nothing Then Exit Sub

        Dim currentToolStripButton As ToolStripButton = CType(sender, ToolStripButton)

        Dim equivItemName As String = "tsm" & currentToolStripButton.Name.Substring(3)

        Dim equivMenuButton As ToolStripMenuItem = Nothing
        For i As Integer = 0 To Me.MenuStrip1.Items.Count - 1
            Try
                ' A top-level item that is not a ToolStripMenuItem makes the cast throw and is
                ' skipped. A menu without the item yields Nothing from the name lookup, so nothing
                ' is changed for that menu.
                equivMenuButton = CType(CType(Me.MenuStrip1.Items(i), System.Windows.Forms.ToolStripMenuItem).DropDownItems(equivItemName), System.Windows.Forms.ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try

            If Not equivMenuButton Is Nothing Then equivMenuButton.Enabled = currentToolStripButton.Enabled
        Next

    End Sub


    ''' <summary>
    ''' The undo commands are hidden on load, so Reset is the remaining command in the toolbar and
    ''' menus that restores defaults.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.tsmUndoChanges.Visible = False
            Me.tsbUndoChanges.Visible = False
        Catch
        End Try
    End Sub

    Private Sub frmST1010_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Any key press that reaches the form clears the status message; errors are ignored.
    ''' </summary>
    Private Sub frmST1010_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            Me.DisplayStatus(vbNullString)
        Catch
        End Try
    End Sub

End Class

' Builds and submits a report request: the user enters warehouse, fiscal year, title, report type,
' sort order and either a date range or an issue-number range, and the form sends them to the
' server as one fixed-width string. A submit click goes from CentralClickHandler to SubmitJob and
' then SaveData, which calls ValidateData. ValidateData first calls GetData, which copies the
' controls into the Curr* properties and builds a new BI1102RequestParms.
' ReportLauncher.RequestReport then sends that object's ToString text, and the response is kept
' for the job-script viewer. The report-type list's selection decides which range inputs are
' shown, which pair GetData captures, which checks ValidateData runs and which fields ToString
' writes. Presets are saved as tagged values under "BI1102" and reloaded at startup when global
' preset saving is active.
Imports QSSSystem.QSSNetBase
Imports QSSSystem.GUI.Controls
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations
Imports QSSSystem.GUI.DataControls
Imports QSSSystem.GUI.Forms
Imports System.Text

Public Class frmBI1102
    Inherits VirtualReportForm

#Region "Support classes"
    ' *********************************************************
    '   Printing request structure
    ' *********************************************************
    Public Class BI1102RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' Only the starting capacity of the StringBuilder in ToString. Capacity neither pads nor
        ''' truncates, so the output length is the sum of the appended fields plus the _rfu spaces.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

        Private _dist As String
        Private _FY As String
        ''' <summary>
        ''' Default site number; the constructor's optional siteNumber argument also defaults to
        ''' "0000" and always overwrites this value.
        ''' </summary>
        Private _siteNumber As String = "0000"
        Private _streamFile As String = "BI1102ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _startDate As Date = QSSDateTimePicker.ZERO_DATE
        Private _endDate As Date = QSSDateTimePicker.ZERO_DATE
        Private _orderNoFrom As String
        Private _orderNoTo As String
        Private _reportType As String
        Private _sortBy As String

        ' remaining space in request parms
        Private _rfu As String = Space(3911)

        ''' <summary>
        ''' Don't allow empty constructor
        ''' </summary>
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Allow access with parameters
        ''' </summary>
        ''' <param name="dist">Distribution</param>
        ''' <param name="wareHouse">Warehouse</param>
        ''' <param name="fy">Fiscal year</param>
        ''' <param name="reptTitle">Report's title</param>
        ''' <param name="startDate">Start date in range to be reported</param>
        ''' <param name="endDate">End date in range to be reported</param>
        ''' <param name="orderNoFrom">Starting order no. for printing</param>
        ''' <param name="orderNoTo">Ending order no. for printing</param>
        ''' <param name="reportType">Report type: 1, date... 2, issue no</param>
        ''' <param name="sortBy">1, date... 2, issue no</param>
        ''' <param name="siteNumber">Network's site number</param>
        Public Sub New(ByVal dist As String, ByVal wareHouse As String, ByVal fy As String, ByVal reptTitle As String, ByVal startDate As Date,
                       ByVal endDate As Date, ByVal orderNoFrom As String, ByVal orderNoTo As String, ByVal reportType As String, ByVal sortBy As String,
                       Optional ByVal siteNumber As String = "0000")

            ' Each property only stores into its backing field, so nothing is checked, trimmed or
            ' padded at construction; widths are applied only when ToString writes the record.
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
        ''' Writes the request as a positional record: distribution, full year, site, stream file,
        ''' warehouse, two-digit year, title, then either both dates or both issue numbers, then
        ''' type, sort and the trailing spaces. Moving or resizing any field shifts every field
        ''' written after it.
        ''' </summary>
        Public Function [ToString]() As String Implements IReportRequestParms.ToString
            Dim sb As New StringBuilder(SIZE)
            With sb
                ' Distribution is sized to 3 characters with '0' as the fill character.
                .Append(GetFixedLengthString(Dist, 3, "0"c, False))         '   Distribution
                ' The fiscal year is written twice: here in the form returned by getFullYear, and
                ' again at the warehouse field as its two characters from index 2.
                .Append(getFullYear(FY))                                    '   Year (2)
                .Append(SiteNumber)                                         '   Network's site number
                .Append(GetFixedLengthString(StreamFile, 30, " "c, True))   '   Stream file name
                .Append(GetFixedLengthString(WareHouse, 2, " "c, True))     '   Warehouse
                ' Substring(2, 2) keeps characters 3 and 4, so a full year such as "2024" gives
                ' "24". The full-year string must have at least four characters or Substring
                ' throws.
                .Append(getFullYear(FY).Substring(2, 2))                    '   FY (2)
                .Append(GetFixedLengthString(ReportTitle, 30, " "c, True))  '   Report title
                ' Only "1" selects the date layout. Any other value, including Nothing, writes the
                ' two issue numbers at 6 characters each, so the two layouts differ in which
                ' fields fill this slot.
                If ReportType = "1" Then                                    '   Date
                    .Append(getMMDDYYDateFromDate(StartDate))               '   StartDate
                    .Append(getMMDDYYDateFromDate(EndDate))                 '   EndDate                                        
                Else                                                        '   Issue number
                    .Append(GetFixedLengthString(OrderNoFrom, 6, " "c, True))   '   OrderNoFrom
                    .Append(GetFixedLengthString(OrderNoTo, 6, " "c, True))     '   OrderNoTo
                End If
                ' Type and sort are written after the range fields in both branches, one character
                ' each.
                .Append(GetFixedLengthString(ReportType, 1, " "c, True))    '   Report type
                .Append(GetFixedLengthString(SortBy, 1, " "c, True))        '   Sort by
                ' The fixed block of spaces always goes last, after whichever range fields were
                ' written.
                .Append(_rfu)                                               '   Remaining space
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
    End Class
#End Region


    '   Current data
    Private _caller As Object
    ''' <summary>
    ''' Replaced with a new object on every GetData call, so it always reflects the screen as of the
    ''' latest validation.
    ''' </summary>
    Private _currReportReqParms As BI1102RequestParms
    ''' <summary>
    ''' Holds the response from the latest submission whether or not it succeeded. It stays Nothing
    ''' until the first submission; the job-script menu item checks for that.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Private _currWarehouse As String
    Private _currFY As String
    Private _currStartDate As Date = QSSDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = QSSDateTimePicker.ZERO_DATE
    Private _currOrderNoFrom As String
    Private _currOrderNoTo As String
    Private _currReportTitle As String = Nothing
    Private _currReportType As String
    Private _currSortBy As String
    Private _SSManager As QSSStatusStripManager
    Private ReadOnly _currPresets As ReportPresets.BI1102Presets = ReportPresets.DefaultWarrantPresets.BI1102

#Region "Constructors"

    ''' <summary>
    ''' InitializeComponent must run before PeformStartupChores because the startup steps read and
    ''' set the designer-created controls.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()

    End Sub

    ''' <summary>
    ''' Same startup sequence as the other constructor; this base overload receives no reference
    ''' node.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()

    End Sub
    ''' <summary>
    ''' The order of steps matters. The status manager must exist before anything calls
    ''' DisplayStatus, the lists must be filled before ClearForm selects index 0, and presets load
    ''' last so they replace the defaults ClearForm writes.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()
        ' DisplayStatus dereferences SSManager, and LoadPresets can call DisplayStatus, so this
        ' object must be created first.
        _SSManager = New QSSStatusStripManager(Me)
        Call ChangeDatePickerStyle(Me, QSSDatePickerStyle.MM_DD_YY_MASKED_TEXTBOX)
        Call _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, QSSStatusStripMode.ORDINARY_MODE, DATA_FORM_MODE.VIEW_MODE)

        ' Runs after the date-picker style change, so the pickers are cleared in their
        ' masked-textbox style.
        Call ClearDatesOnForm(Me)

        ' Setting SelectedIndex inside these methods raises cmbReportType_SelectedIndexChanged,
        ' which puts the form in date mode before ClearForm runs.
        PopulateReportTypes()
        PopulateSortBy()

        ClearForm()

        ' Use default presets?
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            ' Overwrites the defaults ClearForm just set; if no preset is found, those defaults
            ' remain.
            LoadPresets()
        End If

    End Sub

#End Region


    ''' <summary>
    ''' Item order is significant. Index 0 carries tag "1" (dates) and index 1 carries tag "2"
    ''' (issue numbers). The change handler and presets work by index, while GetData and
    ''' BI1102RequestParms work by tag.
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
    ''' GetData passes the selected tag ("1" or "2") into the request; presets store the index
    ''' instead.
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
    ''' Restores the controls from the preset saved under "BI1102", the user's distribution and
    ''' "0001", using the same tag keys that SavePresets writes.
    ''' </summary>
    Private Sub LoadPresets()
        ' Errors on every following line are ignored and execution continues. Only the error state
        ' right after GetBulkTags is checked, so a failure further down leaves the remaining
        ' controls as they were without any message.
        On Error Resume Next
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "BI1102", UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            ' The second argument of each BulkTagsValue call is the value used when the tag is
            ' absent; here that is the current warehouse number and the user's year.
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            ' The report type is set before the range fields because the change handler clears the
            ' issue numbers and dates. Setting it afterwards would wipe the values just loaded.
            cmbReportType.SelectedIndex = __globalPreset.BulkTagsValue("cmbrt", "0")
            If cmbReportType.SelectedIndex = 1 Then     '   Issue number
                txtOrderNoFrom.Text = __globalPreset.BulkTagsValue("valfrom", "")
                txtOrderNoTo.Text = __globalPreset.BulkTagsValue("valto", "")
            Else                                        '   Date
                ' Dates are stored as CCYYMMDD strings. An empty or zero value leaves the picker
                ' cleared rather than showing a date.
                Dim dt As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
                qdtStartDate.ClearDate()
                If Not isZeroDate(dt) Then
                    If dt = Date.Today Then
                        qdtStartDate.Value = GetTomorrow()
                    End If
                    qdtStartDate.Value = dt
                End If

                dt = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
                qdtEndDate.ClearDate()
                If Not isZeroDate(dt) Then
                    If dt = Date.Today Then
                        qdtEndDate.Value = GetTomorrow()
                    End If
                    qdtEndDate.Value = dt
                End If

            End If
            ' Sort order is restored as an index, matching the SelectedIndex string written by
            ' SavePresets.
            cmbSortBy.SelectedIndex = __globalPreset.BulkTagsValue("cmbsb", "0")
            ' After a successful load, the title box gets focus.
            txtReportTitle.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Saves both the issue-number pair and both dates whatever the report type, so switching type
    ''' and saving keeps the inactive range's values too. The two list positions are saved as index
    ''' strings.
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
        __globalPreset.SaveBulkTags(__globalPresetSystem, "BI1102", UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()

    End Sub

    ''' <summary>
    ''' The button is disabled while SaveData runs synchronously. CentralEnabledChangedHandler
    ''' mirrors that state to the matching menu item. The button is re-enabled whether submission
    ''' succeeded, failed validation or was rejected.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As System.EventArgs)
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub
    ''' <summary>
    ''' Assigns icons and tooltips to the toolbar buttons, and the same icon keys to their menu
    ''' counterparts, so each button and menu item look alike.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        '   Toolbar
        With tsbSaveReportPreset
            .Image = QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap
            .ToolTipText = "Save report preset [Ctrl+A]"
        End With

        With tsbRetrieveReportPreset
            .Image = QSSGlobal.GetQSSIcon("icoOPEN24").ToBitmap
            .ToolTipText = "Retrieve report preset [Ctrl+T]"
        End With

        With tsbPrintScreen
            .Image = QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap
            .ToolTipText = "Print screen [F11]"
        End With

        With tsbUndoChanges
            .Image = QSSGlobal.GetQSSIcon("icoUNDO24").ToBitmap
            .ToolTipText = "Undo changes [Ctrl+U]"
        End With

        With tsbReset
            .Image = QSSGlobal.GetQSSIcon("icoGO2LEFTRETURN_24").ToBitmap
            .ToolTipText = "Reset back to defaults [Ctrl+R]"
        End With

        With tsbSubmitJob
            .Image = QSSGlobal.GetQSSIcon("icoEXECUTE24").ToBitmap
            .ToolTipText = "Submit job [Ctrl+S]"
        End With

        '   Menus
        With tsmSaveReportPreset
            .Image = QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap
        End With
        With tsmRetrieveReportPreset
            .Image = QSSGlobal.GetQSSIcon("icoOPEN24").ToBitmap
        End With
        With tsmPrintScreen
            .Image = QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        End With
        With tsmUndoChanges
            .Image = QSSGlobal.GetQSSIcon("icoUNDO24").ToBitmap
        End With
        With tsmReset
            .Image = QSSGlobal.GetQSSIcon("icoGO2LEFTRETURN_24").ToBitmap
        End With
        With tsmSubmitJob
            .Image = QSSGlobal.GetQSSIcon("icoEXECUTE24").ToBitmap
        End With

    End Sub

#Region "Class properties"
    Friend ReadOnly Property CurrPresets As ReportPresets.BI1102Presets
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
    Public Property CurrSortBy As String
        Get
            Return _currSortBy
        End Get
        Set(value As String)
            _currSortBy = value
        End Set
    End Property


    Public Property CurrWarehouse As String
        Get
            Return _currWarehouse
        End Get
        Set(value As String)
            _currWarehouse = value
        End Set
    End Property

    Public Property CurrFY As String
        Get
            Return _currFY
        End Get
        Set(value As String)
            _currFY = value
        End Set
    End Property

    Public Property CurrReportTitle As String
        Get
            Return _currReportTitle
        End Get
        Set(value As String)
            _currReportTitle = value
        End Set
    End Property

    Public Property CurrEndDate As Date
        Get
            Return _currEndDate
        End Get
        Set(value As Date)
            _currEndDate = value
        End Set
    End Property

    ''' <summary>
    ''' Only this form sets the start date, in GetData.
    ''' </summary>
    Public Property CurrStartDate As Date
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal value As Date)
            _currStartDate = value
        End Set
    End Property

    Public Property CurrOrderNoFrom As String
        Get
            Return _currOrderNoFrom
        End Get
        Set(value As String)
            _currOrderNoFrom = value
        End Set
    End Property

    Public Property CurrOrderNoTo As String
        Get
            Return _currOrderNoTo
        End Get
        Set(value As String)
            _currOrderNoTo = value
        End Set
    End Property

    Public Property CurrReportType As String
        Get
            Return _currReportType
        End Get
        Set(value As String)
            _currReportType = value
        End Set
    End Property

    Public Property Caller As Object
        Get
            Return _caller
        End Get
        Private Set(value As Object)
            _caller = value
        End Set
    End Property

    Public ReadOnly Property SSManager As QSSStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property
    ''' <summary>
    ''' Only GetData creates this object; outside code can read it but not replace it.
    ''' </summary>
    Public Property CurrReportReqParms() As BI1102RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(value As BI1102RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#End Region

#Region "Form interface"
    ''' <summary>
    ''' Restores the default state: the global warehouse, the user's year, an empty title and issue
    ''' range, cleared dates and the first entry of both lists. Any exception is swallowed, so a
    ''' failing step leaves the steps after it undone.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = UserYear
            txtReportTitle.Clear()
            qdtStartDate.Value = Today
            qdtEndDate.Value = Today
            Call ClearDatesOnForm(Me)
            txtOrderNoFrom.Clear()
            txtOrderNoTo.Clear()
            ' Index 0 is the date type, so resetting returns the form to date mode through the
            ' change handler.
            cmbReportType.SelectedIndex = 0
            cmbSortBy.SelectedIndex = 0
            txtReportTitle.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both overloads just close this form; the caller argument is not used.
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

    Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE)
    End Sub

    ''' <summary>
    ''' Needs SSManager, which PeformStartupChores creates; before that, this call would dereference
    ''' Nothing.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Copies the screen into the Curr* properties and then into a new request object. Only the
    ''' range pair for the selected type is captured; the other pair is set to Nothing.
    ''' </summary>
    Public Overrides Sub GetData()

        '   Data from text boxes
        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text

        '   From comboboxes
        CurrReportType = GetSelectedListItemTag(cmbReportType)
        ' Tag "1" means dates. Any other tag, including no selection, is handled as issue numbers,
        ' the same split that ToString and ValidateData use.
        If CurrReportType = "1" Then                    '   Date
            CurrStartDate = qdtStartDate.DateOnScreen
            CurrEndDate = qdtEndDate.DateOnScreen
            CurrOrderNoFrom = Nothing
            CurrOrderNoTo = Nothing
        Else
            ' Assigning Nothing to a Date gives Date.MinValue. These dates are not written to the
            ' request in issue-number mode, because ToString only writes dates for type "1".
            CurrStartDate = Nothing
            CurrEndDate = Nothing
            CurrOrderNoFrom = txtOrderNoFrom.Text           '   Issue number
            CurrOrderNoTo = txtOrderNoTo.Text
        End If
        ' The request object is then built with the user's distribution number as Dist and a fixed
        ' site number of "0000".
        CurrSortBy = GetSelectedListItemTag(cmbSortBy)

        '   Get data into request parms class
        CurrReportReqParms = New BI1102RequestParms(UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle, CurrStartDate, CurrEndDate, CurrOrderNoFrom, CurrOrderNoTo,
                                                    CurrReportType, CurrSortBy, "0000")
    End Sub

    ''' <summary>
    ''' The argument is ignored; the data always comes from the controls.
    ''' </summary>
    Public Overrides Sub GetData(ByVal parms As Object)
        GetData()
    End Sub

    Public Overrides Property HatchColor As Color
        Get
        End Get
        Set(value As Color)
        End Set
    End Property

    ''' <summary>
    ''' Validation runs GetData, so the request sent below always matches the current screen. The
    ''' status line shows the server response text, and the method returns that response's IsOK
    ''' flag.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        Dim result As Boolean
        If Not ValidateData() Then
            '   No data is saved in this process
            '   Interaction with the server happens in submission,
            '   not in data saving
            result = False
        Else
            '   Send report to be printed to the server
            CurrReportRequestResponse = ReportLauncher.RequestReport(_MySocketProxy, CurrReportReqParms)
            ' The response is kept in CurrReportRequestResponse even when IsOK is false, so the
            ' job-script viewer can still display it.
            DisplayStatus(CurrReportRequestResponse.ToString)
            result = CurrReportRequestResponse.IsOK
        End If
        Return result
    End Function

    Public Overrides Function SaveData(ByVal data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overrides Sub SetFormMode()
        ' Don't implement this method. A job does not change form mode.
    End Sub
    Public Overrides Sub SetFormMode(ByVal mode As QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE)
    End Sub

    ''' <summary>
    ''' Calls GetData first and then checks the result in a fixed order. At the first failure it
    ''' shows a message, moves focus to the offending control and returns False, so only one problem
    ''' is reported at a time.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        GetData()       '   Get data from form into variables. Ensure that these variables contain valid data

        With CurrReportReqParms
            ' Trim makes a warehouse of only spaces count as empty.
            If String.IsNullOrEmpty(Trim(.WareHouse)) Then
                DisplayStatus("Please enter the warehouse number")                                      '   Warehouse
                txtWarehouse.Focus()
                Return False
            ' Date mode requires both dates to be non-zero and the end date to be on or after the
            ' start date. Equal dates pass.
            ElseIf .ReportType = "1" Then       '   Date
                If isZeroDate(CurrStartDate) Then
                    DisplayStatus("Please enter the 'Starting date'")
                    qdtStartDate.MaskedTB.Focus()
                    Return False
                ElseIf isZeroDate(CurrEndDate) Then
                    DisplayStatus("Please enter the 'Ending date'")
                    qdtEndDate.MaskedTB.Focus()
                    Return False
                ElseIf Not (CurrEndDate >= CurrStartDate) Then
                    DisplayStatus("'Ending date' can't be less than 'Starting date'")
                    qdtStartDate.MaskedTB.Focus()
                    Return False
                End If
            Else                                '   Issue number
                If String.IsNullOrEmpty(Trim(.OrderNoFrom)) Then
                    DisplayStatus("Please enter 'Issue number from'")
                    txtOrderNoFrom.Focus()
                    Return False
                ElseIf String.IsNullOrEmpty(Trim(.OrderNoTo)) Then
                    DisplayStatus("Please enter 'Issue number to'")
                    txtOrderNoTo.Focus()
                    Return False
                ElseIf Val(.OrderNoTo) < Val(.OrderNoFrom) Then
                    DisplayStatus("'Issue number from' should be less than 'Issue number to'")
                    txtOrderNoFrom.Focus()
                    Return False
                End If
            End If
        End With

        ' Reached only when every check for the selected type passed.
        Return True
    End Function

    Public Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return ValidateData()
    End Function

    ''' <summary>
    ''' Called from outside this file to show report information in the form's label.
    ''' </summary>
    Public Overrides Sub DisplayReportInfo(str As String)
        lblReportInfo.Text = str

    End Sub

#End Region


    ''' <summary>
    ''' Switches the inputs between date mode (index 0) and issue-number mode (any other index).
    ''' Both branches clear the issue numbers and the dates, so changing the type discards any range
    ''' already entered.
    ''' </summary>
    Private Sub cmbReportType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReportType.SelectedIndexChanged
        With cmbReportType
            ' A negative index occurs while the list is cleared or has no selection; the controls
            ' are left unchanged.
            If .SelectedIndex < 0 Then Exit Sub
            If .SelectedIndex = 0 Then
                txtOrderNoFrom.Clear()
                txtOrderNoFrom.Visible = False
                txtOrderNoTo.Clear()
                txtOrderNoTo.Visible = False
                qdtStartDate.Visible = True
                qdtEndDate.Visible = True
                qdtStartDate.Style = QSSDatePickerStyle.MM_DD_YY_MASKED_TEXTBOX
                qdtEndDate.Style = QSSDatePickerStyle.MM_DD_YY_MASKED_TEXTBOX

                Call ClearDatesOnForm(Me)

                Label2.Text = "Date from:"
            Else
                txtOrderNoFrom.Clear()
                txtOrderNoFrom.Visible = True
                txtOrderNoTo.Clear()
                txtOrderNoTo.Visible = True
                Call ClearDatesOnForm(Me)
                qdtStartDate.Visible = False
                qdtEndDate.Visible = False
                Label2.Text = "Issue no from:"
            End If
        End With
    End Sub

    ''' <summary>
    ''' The warehouse box and the FY box share this handler with a limit of 2, which matches the
    ''' 2-character warehouse field in the request.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    ''' <summary>
    ''' A limit of 6 matches the width ToString uses for each issue number.
    ''' </summary>
    Private Sub txtOrderNoFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderNoFrom.Validated, txtOrderNoTo.Validated
        ValidateNumericValues(sender, e, 6)
    End Sub

    ''' <summary>
    ''' Gives the toolbar focus when the mouse enters it; any exception from taking focus is
    ''' ignored.
    ''' </summary>
    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sends every toolbar and menu click to an action by matching substrings of the item's Name.
    ''' The match is case-sensitive and the first matching branch wins, so renaming a control or
    ''' adding one whose name contains an earlier keyword changes which action runs.
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click,
        tsbUndoChanges.Click, tsbSubmitJob.Click, tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click, tsbPrintScreen.Click, tsmPrintScreen.Click,
        tsbReset.Click, tsmReset.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, tsmViewJobScript.Click, tsmUndoChanges.Click, tsmShowStatus.Click,
        tsmClose.Click, tsmSubmitJob.Click
        If sender Is Nothing Then Exit Sub
        Dim item As ToolStripItem = TryCast(sender, ToolStripItem)
        If item Is Nothing Then Exit Sub
        Dim itemName As String = item.Name
        If itemName.Contains("Submit") Then
            SubmitJob(sender, e)
        ElseIf itemName.Contains("Status") Then
            QSSGlobal.ShowStatus("Client server activity")
        ElseIf itemName.Contains("JobScript") Then
            ' The response exists only after at least one submission reached SaveData's request
            ' step; before that, a message box is shown instead.
            If CurrReportRequestResponse IsNot Nothing Then
                frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
            Else
                MsgBox("No jobs available to be evaluated", vbExclamation, "No job")
            End If
        ElseIf itemName.Contains("Retain") Then
            ' Retain and ClearOnExit are kept mutually exclusive only when checking an item.
            ' Checking one unchecks the other, while unchecking one leaves the other as it is.
            tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
            If tsmRetainParameters.Checked Then         '   impatient...
                tsmClearOnExit.Checked = Not tsmRetainParameters.Checked
            End If
        ElseIf itemName.Contains("ClearOnExit") Then
            tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
            If tsmClearOnExit.Checked Then      '   impatient...
                tsmRetainParameters.Checked = Not tsmClearOnExit.Checked
            End If
        ElseIf itemName.Contains("SaveReportPreset") Then          '   Presets
            ' Saving a preset also turns off ClearOnExit.
            tsmClearOnExit.Checked = False
            SavePresets()
        ElseIf itemName.Contains("RetrieveReportPreset") Then
            LoadPresets()
        ElseIf itemName.Contains("Print") Then     '   Print screen
            QSSFormPrinter.PrintForm(Me, True, True)
        ElseIf itemName.Contains("Undo") Then      '   Clear the form
            ' Undo and Reset do the same thing: both restore the defaults with ClearForm.
            ClearForm()
        ElseIf itemName.Contains("Reset") Then     '   Reset the form
            ClearForm()
        ElseIf itemName.Contains("Close") Then
            CloseForm(Me)
        End If
    End Sub

    ''' <summary>
    ''' Keeps each menu item's Enabled state equal to its toolbar button. The menu item's name is
    ''' found by swapping the button's three-character prefix for "tsm".
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged,
        tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbSubmitJob.EnabledChanged
        If sender Is Nothing Then Exit Sub
        Dim btn As ToolStripButton = DirectCast(sender, ToolStripButton)
        ' For example, "tsbSubmitJob" becomes "tsmSubmitJob". Every button wired to this handler
        ' follows that naming, and a button with no matching menu item is simply left unmatched.
        Dim miMenuName As String = "tsm" & btn.Name.Substring(3)
        Dim mi As ToolStripMenuItem = Nothing

        For i = 0 To Me.MenuStrip1.Items.Count - 1
            Try
                ' A top-level item that is not a ToolStripMenuItem makes DirectCast throw, and the
                ' loop skips it. Looking up a missing key in DropDownItems returns Nothing, so
                ' only menus containing the name are updated.
                mi = DirectCast(DirectCast(Me.MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(miMenuName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If Not mi Is Nothing Then mi.Enabled = btn.Enabled
        Next i


    End Sub

    ''' <summary>
    ''' Both undo controls are hidden when the form loads; exceptions are ignored.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmBI1102_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    ''' <summary>
    ''' Any key press that reaches the form clears the status message; errors are ignored.
    ''' </summary>
    Private Sub frmBI1102_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception
        End Try

    End Sub

End Class

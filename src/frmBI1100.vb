' A request form for the BI1100 report. The user picks a warehouse, fiscal year, title, a report
' type (a date range or an issue-number range) and a sort order, and submitting turns these into a
' fixed-width request record sent through ReportLauncher. Submission runs SubmitJob, then
' SaveData, then ValidateData, then GetData, which copies the controls into the Curr* properties
' and builds a fresh BI1100RequestParms whose ToString yields the record. The report-type combo
' decides which range inputs are visible, and its change handler clears both the issue-number
' boxes and the dates, so any code that fills those controls must set the type first. Form
' contents can be saved to and reloaded from the global preset store under tag names that
' SavePresets and LoadPresets share, and every toolbar button and menu item goes through one click
' handler keyed on item names.
Imports System.Windows.Forms
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports System.Text
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ReportRoutines
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Public Class frmBI1100
    Inherits VirtualReportForm

#Region "BI1100 Class structures"

    ''' <summary>
    ''' Holds one request's parameters and serializes them into the fixed-position text record
    ''' passed to the report launcher; GetData builds a new instance for every submission.
    ''' </summary>
    Public Class BI1100RequestParms
        Implements IReportRequestParms
        ''' <summary>
        ''' Private parameterless constructor, so instances can only be created with the full
        ''' parameter list.
        ''' </summary>
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Copies each argument into its property unchanged; padding happens only in ToString and
        ''' no checks happen here. siteNumber defaults to four zeros, and GetData passes that same
        ''' value explicitly.
        ''' </summary>
        Public Sub New(ByVal dist As String, ByVal wareHouse As String, ByVal fy As String, ByVal reptTitle As String, ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal orderNoFrom As String, _
                       ByVal orderNoTo As String, ByVal reportType As String, ByVal sortBy As String, Optional ByVal siteNumber As String = "0000")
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
        ''' Builds the record field by field in a fixed order, each field forced to a set width by
        ''' GetFixedLengthString so positions do not depend on value length. It is declared
        ''' Overloads rather than Overrides, so a call through an Object reference reaches
        ''' Object.ToString instead; this version runs only when called through this type or
        ''' IReportRequestParms.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IReportRequestParms.ToString
            ' SIZE only sets the StringBuilder's starting capacity; it neither limits nor pads the
            ' result.
            Dim result As StringBuilder = New StringBuilder(SIZE)
            With result
                ' The district is fixed to three characters with '0' as the fill character, unlike
                ' the text fields below, which use spaces.
                .Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
                .Append(getFullYear(Me.FY))
                ' Appended without padding, so a site number that is not exactly four characters
                ' long shifts every later field.
                .Append(Me.SiteNumber)
                .Append(GetFixedLengthString(Me.StreamFile, 30, " "c, True))
                .Append(GetFixedLengthString(Me.WareHouse, 2, " "c, True))
                .Append(GetFixedLengthString(Me.FY, 2, " "c, True))
                .Append(GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
                ' The slot after the title carries either the two dates (type "1") or the two
                ' six-character issue numbers (any other type); the other pair is left out
                ' entirely.
                If Me.ReportType = "1" Then
                    .Append(getMMDDYYDateFromDate(Me.StartDate))
                    .Append(getMMDDYYDateFromDate(Me.EndDate))
                Else
                    .Append(GetFixedLengthString(Me.OrderNoFrom, 6, " "c, True))
                    .Append(GetFixedLengthString(Me.OrderNoTo, 6, " "c, True))
                End If
                .Append(GetFixedLengthString(Me.ReportType, 1, " "c, True))
                .Append(GetFixedLengthString(Me.SortBy, 1, " "c, True))
                ' Trailing filler. In the issue-number branch the padded fields take 81 characters
                ' (3+30+2+2+30+6+6+1+1), which with these 3911 spaces gives 3992, so the record
                ' reaches SIZE only when the year and site number together add 8 more.
                .Append(_rfu)
            End With
            Return result.ToString
        End Function

        Public Property Dist() As String
            Get
                Return _dist
            End Get

            Set(ByVal Value As String)
                _dist = Value
            End Set
        End Property

        Public Property WareHouse() As String
            Get
                Return _wareHouse
            End Get

            Set(ByVal Value As String)
                _wareHouse = Value
            End Set
        End Property

        Public Property SortBy() As String
            Get
                Return _sortBy
            End Get

            Set(ByVal Value As String)
                _sortBy = Value
            End Set
        End Property

        Public Property EndDate() As Date
            Get
                Return _endDate
            End Get

            Set(ByVal Value As Date)
                _endDate = Value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return _FY
            End Get

            Set(ByVal Value As String)
                _FY = Value
            End Set
        End Property

        Public Property ReportTitle() As String
            Get
                Return _reportTitle
            End Get

            Set(ByVal Value As String)
                _reportTitle = Value
            End Set
        End Property

        Public Property StartDate() As Date
            Get
                Return _startDate
            End Get

            Set(ByVal Value As Date)
                _startDate = Value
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

            Set(ByVal Value As String)
                _reportType = Value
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

        Private _dist As String
        Private _FY As String
        Private _siteNumber As String = "0000"
        ''' <summary>
        ''' Default stream file name; no constructor argument sets it, so every record carries this
        ''' value unless StreamFile is assigned after construction.
        ''' </summary>
        Private _streamFile As String = "BI1100ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _startDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _endDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _orderNoFrom As String
        Private _orderNoTo As String
        Private _reportType As String
        Private _sortBy As String
        Private _rfu As String = Space(3911)

        Public Shared ReadOnly SIZE As Integer = 4000
    End Class
#End Region
#Region "Private or protected properties"
    Private _caller As Object
    ''' <summary>
    ''' Rebuilt by every GetData call; SaveData sends whichever instance the last validation built.
    ''' </summary>
    Private _currReportReqParms As BI1100RequestParms
    ''' <summary>
    ''' Result of the most recent submission; it stays Nothing until the first request, which the
    ''' job-script menu item checks before using it.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Private _currWarehouse As String
    Private _currFY As String
    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currOrderNoFrom As String
    Private _currOrderNoTo As String
    Private _currReportTitle As String = Nothing
    Private _currReportType As String
    Private _currSortBy As String
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Taken from the default warrant presets once, at construction; the retain and clear-on-exit
    ''' menu items write its RetainPresets flag.
    ''' </summary>
    Private ReadOnly _currPresets As ReportPresets.BI1100Presets = ReportPresets.DefaultWarrantPresets.BI1100
#End Region
#Region "Constructor"
    ''' <summary>
    ''' Both constructors run the designer setup and then the same startup steps; they differ only
    ''' in whether a reference node is passed to the base form.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        Me.PeformStartupChores()
    End Sub

    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        Me.PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Order matters here. The status-strip manager must exist before anything calls DisplayStatus,
    ''' the combos must be filled before ClearForm selects index 0, and presets load last so they
    ''' override the cleared defaults.
    ''' </summary>
    Private Sub PeformStartupChores()
        Me.SetupToolbarAndMenus()

        _SSManager = New TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.ReadOnly_Format)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANORStatusStripMode.AllFieldsAreStatic, DATA_FORM_MODE.ViewOnlyMode)
        ClearDatesOnForm(Me)
        Me.PopulateReportTypes()
        Me.PopulateSortBy()
        Me.ClearForm()

        ' Presets load automatically only when the global save flag is on; otherwise the form
        ' opens with ClearForm's defaults.
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then Me.LoadPresets()
    End Sub
#End Region
    ''' <summary>
    ''' The item tags "1" and "2" are what GetData and ToString compare against, while LoadPresets
    ''' and the change handler work with indexes 0 and 1, so the items must stay in this order.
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
    ''' Tags "1" and "2" become the one-character sort field of the record.
    ''' </summary>
    Private Sub PopulateSortBy()
        With cmbSortBy
            .Clear()
            .AddItem("1 - By date", "1")
            .AddItem("2 - By issue number", "2")
            .SelectedIndex = 0
        End With
    End Sub
#Region "Preset retrieval/saving routines"
    Private Sub LoadPresets()
        ' With Resume Next, a failing statement is skipped and execution goes on. Only a failed
        ' lookup is reported; for example, a non-numeric cmbrt value just leaves the report-type
        ' combo unchanged.
        On Error Resume Next

        ' Presets are keyed by system, the report name, the user's district number and a fixed
        ' "0001"; SavePresets uses the same key.
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "BI1100", UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            ' Each tag read supplies a fallback: the global warehouse number, the user's year, no
            ' title, or index "0".
            Me.txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            Me.txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
            Me.txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)

            ' The type is set before the range values because its change handler clears the
            ' issue-number boxes and the dates; setting it afterwards would erase what was just
            ' loaded. The handler runs only if the index actually changes.
            Me.cmbReportType.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrt", "0"))

            If Me.cmbReportType.SelectedIndex = 1 Then
                Me.txtOrderNoFrom.Text = __globalPreset.BulkTagsValue("valfrom", "")
                Me.txtOrderNoTo.Text = __globalPreset.BulkTagsValue("valto", "")
            Else
                ' Dates are stored as CCYYMMDD strings; an empty or missing tag is expected to
                ' give the zero date, which leaves the picker cleared.
                Dim date1 As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
                Me.qdtStartDate.ClearDate()
                If Not isZeroDate(date1) Then
                    ' Setting tomorrow first makes the next line's assignment of today always a
                    ' change of value, even if the picker already showed today.
                    If date1 = Date.Today Then Me.qdtStartDate.Value = GetTomorrow()
                    Me.qdtStartDate.Value = date1
                End If

                date1 = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
                Me.qdtEndDate.ClearDate()
                If Not isZeroDate(date1) Then
                    If date1 = Date.Today Then Me.qdtEndDate.Value = GetTomorrow()
                    Me.qdtEndDate.Value = date1
                End If
            End If

            Me.cmbSortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            Me.txtReportTitle.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Writes every field regardless of report type, so the stored preset keeps both the
    ''' issue-number range and the dates. Tag names and the key must stay in step with LoadPresets.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh", Me.txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", Me.txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", Me.txtReportTitle.Text, False)

        __globalPreset.AddBulkTagValue("cmbrt", Me.cmbReportType.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("valfrom", Me.txtOrderNoFrom.Text, False)
        __globalPreset.AddBulkTagValue("valto", Me.txtOrderNoTo.Text, False)
        ' The on-screen date is stored in CCYYMMDD form so that LoadPresets can parse it back.
        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(Me.qdtStartDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(Me.qdtEndDate.DateOnScreen), False)

        __globalPreset.AddBulkTagValue("cmbsb", Me.cmbSortBy.SelectedIndex.ToString, False)
        __globalPreset.SaveBulkTags(__globalPresetSystem, "BI1100", UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()
    End Sub
#End Region
    ''' <summary>
    ''' The submit button is disabled while SaveData runs, and CentralEnabledChangedHandler mirrors
    ''' that state onto the matching menu item.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.tsbSubmitJob.Enabled = False
        Me.DisplayStatus("Submitting report. Please wait...")
        SaveData()
        Me.tsbSubmitJob.Enabled = True
    End Sub
#Region "Progress Entry form functions and routein calls"
    ''' <summary>
    ''' Each toolbar button and its menu twin get the same icon; their names differ only in the
    ''' tsb/tsm prefix, which CentralEnabledChangedHandler relies on.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        Me.tsbSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        Me.tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"
        Me.tsbRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap()
        Me.tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"
        Me.tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        Me.tsbPrintScreen.ToolTipText = "Print screen [F11]"
        Me.tsbUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap()
        Me.tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"
        Me.tsbReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap()
        Me.tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"

        Me.tsbSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap()
        Me.tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        Me.tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        Me.tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap()
        Me.tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        Me.tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap()
        Me.tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap()
        Me.tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap()
    End Sub

#Region "Properties"
    Friend ReadOnly Property CurrPresets() As ReportPresets.BI1100Presets
        Get
            Return _currPresets
        End Get
    End Property
    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal Value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = Value
        End Set
    End Property
    Public Property CurrSortBy() As String
        Get
            Return _currSortBy
        End Get
        Set(ByVal Value As String)
            _currSortBy = Value
        End Set
    End Property
    Public Property CurrWarehouse() As String
        Get
            Return _currWarehouse
        End Get
        Set(ByVal Value As String)
            _currWarehouse = Value
        End Set
    End Property
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal Value As String)
            _currFY = Value
        End Set
    End Property
    Public Property CurrReportTitle() As String
        Get
            Return _currReportTitle
        End Get
        Set(ByVal Value As String)
            _currReportTitle = Value
        End Set
    End Property
    Public Property CurrEndDate() As Date
        Get
            Return _currEndDate
        End Get
        Set(ByVal Value As Date)
            _currEndDate = Value
        End Set
    End Property
    Public Property CurrStartDate() As Date
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal Value As Date)
            _currStartDate = Value
        End Set
    End Property
    Public Property CurrOrderNoFrom() As String
        Get
            Return _currOrderNoFrom
        End Get
        Set(ByVal Value As String)
            _currOrderNoFrom = Value
        End Set
    End Property
    Public Property CurrOrderNoTo() As String
        Get
            Return _currOrderNoTo
        End Get
        Set(ByVal Value As String)
            _currOrderNoTo = Value
        End Set
    End Property
    Public Property CurrReportType() As String
        Get
            Return _currReportType
        End Get
        Set(ByVal Value As String)
            _currReportType = Value
        End Set
    End Property

    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal Value As Object)
            _caller = Value
        End Set
    End Property
    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property
    Public Property CurrReportReqParms() As BI1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal Value As BI1100RequestParms)
            _currReportReqParms = Value
        End Set
    End Property
#End Region
#End Region
#Region "Overrides"
    ''' <summary>
    ''' Resets to defaults: the global warehouse key, the user's year, an empty title and empty
    ''' issue numbers, and the first report type and sort order. An exception stops the reset at
    ''' that point without being reported.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            Me.txtWarehouse.Text = __GlobalWarehouse.Key
            Me.txtFY.Text = UserYear
            Me.txtReportTitle.Clear()
            Me.qdtStartDate.Value = Date.Today
            Me.qdtEndDate.Value = Date.Today
            ClearDatesOnForm(Me)
            Me.txtOrderNoFrom.Clear()
            Me.txtOrderNoTo.Clear()
            ' If the index was not already 0, this fires the type handler, which shows the date
            ' pickers and hides the issue-number boxes.
            Me.cmbReportType.SelectedIndex = 0
            Me.cmbSortBy.SelectedIndex = 0
            Me.txtReportTitle.Focus()
        Catch xc As Exception

        End Try
    End Sub

    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub CloseForm(ByVal caller As Object)
        Me.Close()
    End Sub

    ''' <summary>
    ''' These empty overrides return the default Boolean, False, or do nothing; the form neither
    ''' deletes nor displays stored records.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean
    End Function

    Public Overrides Function DeleteData(ByVal data As Object) As Boolean
    End Function

    Public Overrides Sub DisplayData()
    End Sub

    Public Overrides Sub DisplayData(ByVal data As Object)
    End Sub

    Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
    End Sub

    ''' <summary>
    ''' Every status message goes through the status-strip manager, so this must not run before
    ''' PeformStartupChores creates it.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        Me.SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Copies the controls into the Curr* properties and builds a fresh request; the fields for the
    ''' unused range are blanked so their on-screen values do not reach the record.
    ''' </summary>
    Public Overrides Sub GetData()
        Me.CurrWarehouse = Me.txtWarehouse.Text
        Me.CurrFY = Me.txtFY.Text
        Me.CurrReportTitle = Me.txtReportTitle.Text
        ' Takes the selected item's tag, "1" or "2", not its display text.
        Me.CurrReportType = CStr(GetSelectedListItemTag(Me.cmbReportType))

        If Me.CurrReportType = "1" Then
            Me.CurrStartDate = Me.qdtStartDate.DateOnScreen
            Me.CurrEndDate = Me.qdtEndDate.DateOnScreen

            Me.CurrOrderNoFrom = Nothing
            Me.CurrOrderNoTo = Nothing
        Else
            ' Nothing assigned to a Date gives Date.MinValue; ToString does not write dates in
            ' this branch in any case.
            Me.CurrStartDate = Nothing
            Me.CurrEndDate = Nothing

            Me.CurrOrderNoFrom = Me.txtOrderNoFrom.Text
            Me.CurrOrderNoTo = Me.txtOrderNoTo.Text
        End If

        Me.CurrSortBy = CStr(GetSelectedListItemTag(Me.cmbSortBy))

        ' The district comes from the user's UserDiNo, not from the form, and the site number is
        ' fixed at four zeros.
        Me.CurrReportReqParms = New BI1100RequestParms( _
            UserDiNo, _
            Me.CurrWarehouse, _
            Me.CurrFY, _
            Me.CurrReportTitle, _
            Me.CurrStartDate, _
            Me.CurrEndDate, _
            Me.CurrOrderNoFrom, _
            Me.CurrOrderNoTo, _
            Me.CurrReportType, _
            Me.CurrSortBy, "0000")

        With Me.CurrReportReqParms
        End With
    End Sub

    Public Overrides Sub GetData(ByVal parms As Object)
        Me.GetData()
    End Sub

    ''' <summary>
    ''' The getter returns the default Color and the setter discards its value.
    ''' </summary>
    Public Overrides Property HatchColor() As System.Drawing.Color
        Get

        End Get
        Set

        End Set
    End Property

    ''' <summary>
    ''' Returns False without contacting the launcher when validation fails. Otherwise it sends the
    ''' parameters built by ValidateData's GetData call and shows the launcher's response text in
    ''' the status strip.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean

        If Not Me.ValidateData() Then Return False

        ' CurrReportReqParms is current only because ValidateData has just called GetData; sending
        ' without that step would send the previous request.
        Me.CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, Me.CurrReportReqParms)

        Me.DisplayStatus(Me.CurrReportRequestResponse.ToString)
        Return Me.CurrReportRequestResponse.IsOK
    End Function

    Public Overrides Function SaveData(ByVal data As Object) As Boolean
        Return Me.SaveData()
    End Function

    Public Overrides Sub SetFormMode()
    End Sub

    Public Overrides Sub SetFormMode(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
    End Sub

    ''' <summary>
    ''' Rebuilds the request from the controls, then checks the warehouse, then either the date
    ''' range or the issue-number range. At the first failure it shows a message, focuses the
    ''' control at fault and returns False.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean

        Me.GetData()

        With Me.CurrReportReqParms
            If String.IsNullOrEmpty(Trim(.WareHouse)) Then
                Me.DisplayStatus("Please enter the warehouse number")
                Me.txtWarehouse.Focus()
                Return False
            End If
            If .ReportType = "1" Then
                If isZeroDate(Me.CurrStartDate) Then
                    Me.DisplayStatus("Please enter the 'Starting date'")
                    Me.qdtStartDate.MaskedTB.Focus()
                    Return False
                End If

                If isZeroDate(Me.CurrEndDate) Then
                    Me.DisplayStatus("Please enter the 'Ending date'")
                    Me.qdtEndDate.MaskedTB.Focus()
                    Return False
                End If

                ' Equal dates pass, so a range of a single day is allowed.
                If Not (Me.CurrEndDate >= Me.CurrStartDate) Then
                    Me.DisplayStatus("'Ending date' can't be less than 'Starting date'")
                    Me.qdtStartDate.MaskedTB.Focus()
                    Return False
                End If
            Else
                If String.IsNullOrEmpty(Trim(.OrderNoFrom)) Then
                    Me.DisplayStatus("Please enter 'Issue number from'")
                    Me.txtOrderNoFrom.Focus()
                    Return False
                End If

                If String.IsNullOrEmpty(Trim(.OrderNoTo)) Then
                    Me.DisplayStatus("Please enter 'Issue number to'")
                    Me.txtOrderNoTo.Focus()
                    Return False
                End If

                ' The issue numbers are compared as numbers through Val, so "99" to "100" passes
                ' where a string comparison would reject it; text that does not start with digits
                ' counts as 0.
                If Val(.OrderNoTo) < Val(.OrderNoFrom) Then
                    Me.DisplayStatus("'Issue number from' should be less than 'Issue number to'")
                    Me.txtOrderNoFrom.Focus()
                    Return False
                End If
            End If
        End With

        Return True
    End Function

    Public Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return Me.ValidateData()
    End Function

#End Region
#Region "Display Report Info"
    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        Me.lblReportInfo.Text = str
    End Sub
#End Region
#Region "Control event handlers"
    ''' <summary>
    ''' Index 0 (date) shows the date pickers and hides the issue-number boxes; any other index does
    ''' the reverse. Both branches clear the issue-number boxes and the dates, so a type switch
    ''' always empties the range inputs. An index of -1 changes nothing.
    ''' </summary>
    Private Sub cmbReportType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReportType.SelectedIndexChanged
        With Me.cmbReportType
            If .SelectedIndex >= 0 Then
                If .SelectedIndex = 0 Then
                    Me.txtOrderNoFrom.Clear()
                    Me.txtOrderNoFrom.Visible = False
                    Me.txtOrderNoTo.Clear()
                    Me.txtOrderNoTo.Visible = False
                    Me.qdtStartDate.Visible = True
                    Me.qdtEndDate.Visible = True
                    Me.qdtStartDate.Style = TELTANORDatePickerStyle.ReadOnly_Format
                    Me.qdtEndDate.Style = TELTANORDatePickerStyle.ReadOnly_Format
                    ClearDatesOnForm(Me)
                    ' One label serves both modes; its text is switched here.
                    Me.Label2.Text = "Date from:"
                Else
                    Me.txtOrderNoFrom.Clear()
                    Me.txtOrderNoFrom.Visible = True
                    Me.txtOrderNoTo.Clear()
                    Me.txtOrderNoTo.Visible = True
                    ClearDatesOnForm(Me)
                    Me.qdtStartDate.Visible = False
                    Me.qdtEndDate.Visible = False
                    Me.Label2.Text = "Issue no from:"
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Warehouse and FY are checked as numbers of width 2 and the issue numbers as width 6,
    ''' matching their field widths in the request record.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub
    Private Sub txtOrderNoFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderNoFrom.Validated, txtOrderNoTo.Validated
        ValidateNumericValues(sender, e, 6)
    End Sub
    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            Me.tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on a substring of the clicked item's Name, testing keywords in this order. The
    ''' first match wins, so a new item whose name contains an earlier keyword such as "Submit"
    ''' would be routed there. Contains is case-sensitive, which keeps "ReportPreset" from matching
    ''' "Reset".
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tsmSaveReportPreset.Click, tsbSaveReportPreset.Click, _
        tsmSubmitJob.Click, tsbSubmitJob.Click, _
        tsmRetrieveReportPreset.Click, tsbRetrieveReportPreset.Click, _
        tsmUndoChanges.Click, tsbUndoChanges.Click, _
        tsmReset.Click, tsbReset.Click, _
        tsmPrintScreen.Click, tsbPrintScreen.Click, _
        tsmClose.Click, tsmShowStatus.Click, tsmViewJobScript.Click, tsmRetainParameters.Click, tsmClearOnExit.Click

        If sender Is Nothing Then Exit Sub
        ' A sender that is not a ToolStripItem is ignored.
        Dim tsItem As ToolStripItem = TryCast(sender, ToolStripItem)

        If tsItem Is Nothing Then Exit Sub
        Dim itemName As String = tsItem.Name
        If itemName.Contains("Submit") Then
            Me.SubmitJob(sender, e)
        ElseIf itemName.Contains("Status") Then
            TELTANORGlobal.ShowStatus("Client server activity")
        ElseIf itemName.Contains("JobScript") Then
            If Me.CurrReportRequestResponse IsNot Nothing Then
                frmJobScriptViewer.DisplayJobScript(Me, Me.CurrReportRequestResponse.JobNumber, Me.CurrReportRequestResponse.JobScriptInfo)
            Else
                MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "No job")
            End If
        ElseIf itemName.Contains("Retain") Then
            ' Retain and clear-on-exit exclude each other: checking either one unchecks the other,
            ' and RetainPresets always follows the retain item's state.
            Me.tsmRetainParameters.Checked = Not Me.tsmRetainParameters.Checked
            If Me.tsmRetainParameters.Checked Then Me.tsmClearOnExit.Checked = False
            Me.CurrPresets.RetainPresets = Me.tsmRetainParameters.Checked
        ElseIf itemName.Contains("ClearOnExit") Then
            Me.tsmClearOnExit.Checked = Not Me.tsmClearOnExit.Checked
            If Me.tsmClearOnExit.Checked Then Me.tsmRetainParameters.Checked = False
            Me.CurrPresets.RetainPresets = Me.tsmRetainParameters.Checked
        ElseIf itemName.Contains("SaveReportPreset") Then
            ' Saving a preset turns clear-on-exit off.
            Me.tsmClearOnExit.Checked = False
            Me.SavePresets()
        ElseIf itemName.Contains("RetrieveReportPreset") Then
            Me.LoadPresets()
        ElseIf itemName.Contains("Print") Then
            TELTANORFormPrinter.PrintForm(Me, True, True)
        ElseIf itemName.Contains("Undo") Then
            ' Undo and Reset both restore ClearForm's defaults; the undo items are hidden when the
            ' form loads.
            Me.ClearForm()
        ElseIf itemName.Contains("Reset") Then
            Me.ClearForm()
        ElseIf itemName.Contains("Close") Then
            Me.CloseForm(Me)
        End If
    End Sub

    ''' <summary>
    ''' Keeps menu items enabled in step with their toolbar buttons. The menu name is derived by
    ''' swapping the prefix, so "tsbSubmitJob" becomes "tsmSubmitJob", and every top-level menu's
    ''' drop-down is searched for that name.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles tsbSaveReportPreset.EnabledChanged, tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, tsbPrintScreen.EnabledChanged, _
        tsbSubmitJob.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged

        If sender Is Nothing Then Exit Sub
        Dim tsb As ToolStripButton = CType(sender, ToolStripButton)
        Dim tsmName As String = "tsm" & tsb.Name.Substring(3)

        Dim tsItem As ToolStripMenuItem = Nothing
        For ndx As Integer = 0 To Me.MenuStrip1.Items.Count - 1
            Try
                ' A top-level item that is not a ToolStripMenuItem makes the cast throw, and that
                ' menu is skipped; a name that is not in the drop-down gives Nothing.
                tsItem = CType(CType(Me.MenuStrip1.Items(ndx), ToolStripMenuItem).DropDownItems(tsmName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If tsItem IsNot Nothing Then tsItem.Enabled = tsb.Enabled
        Next
    End Sub
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Hides both undo entry points; Reset remains available for restoring the defaults.
            Me.tsmUndoChanges.Visible = False
            Me.tsbUndoChanges.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmBI1100_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    Private Sub frmBI1100_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            ' Any key press that reaches the form clears the status message.
            Me.DisplayStatus(Nothing)
        Catch ex As Exception

        End Try
    End Sub
#End Region
End Class

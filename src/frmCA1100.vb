' Collects the parameters for the CA1100 report job: a warehouse, a fiscal year, a title, a date
' range or an issue-number range, and a sort order. Toolbar buttons and their menu twins all go
' through one click handler, and the EnabledChanged handler copies each button's enabled state
' onto the matching menu item. SaveData calls ValidateData, which first calls GetData to copy the
' controls into the Curr properties and build a CA1100RequestParms. Only a request that passes
' validation reaches ReportLauncher. The nested CA1100RequestParms turns that request into one
' fixed-width text record, and presets save and reload the same fields under the "CA1100" key.
Option Strict On
Option Explicit On
Option Infer Off


Imports System.Drawing
Imports System.Runtime.InteropServices

Imports System.Text

Imports TELTANORSystem
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Controls.TeltanorButton
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter
Imports TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

Imports TELTANORSystem.GUI

Imports System.Runtime.InteropServices.Marshal


Public Class frmCA1100
    Inherits VirtualReportForm


#Region " Code for setting up the form "

    ''' <summary>
    ''' Both constructors call InitializeComponent before PeformStartupChores, because the startup
    ''' steps set up controls that must already exist.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub


    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.new(caller, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' The order matters here. The status strip manager is created before anything can call
    ''' DisplayStatus, which LoadPresets does on failure. The combos are filled before ClearForm
    ''' sets their SelectedIndex. Presets are loaded last so that their values replace the defaults
    ''' ClearForm has just put in.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()
        _SSManager = New TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.Mini)
        SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANORStatusStripMode.ClientServerStatus, DATA_FORM_MODE.MODIFY_MODE)
        ClearDatesOnForm(Me)

        PopulateReportTypes()
        PopulateSortBy()

        ClearForm()

        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            LoadPresets()
        End If
    End Sub

    ''' <summary>
    ''' Each combo entry pairs a caption with a tag. GetData sends the tag ("1" or "2"), while
    ''' presets store the zero-based index, so index 0 matches tag "1" and index 1 matches tag "2".
    ''' </summary>
    Private Sub PopulateReportTypes()
        With cmbReportType
            .Clear()
            .AddItem("1 - Date", "1")
            .AddItem("2 - Issue number", "2")
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub PopulateSortBy()
        With cmbSortBy
            .Clear()
            .AddItem("1 - By date", "1")
            .AddItem("2 - By issue number", "2")
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub LoadPresets()
        ' On Error Resume Next stays in effect for the whole method. Only a failure of GetBulkTags
        ' is reported. A later statement that fails, such as CInt on a bad stored index, is
        ' skipped, and the method carries on with the next statement.
        On Error Resume Next
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "CA1100", UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title")
            ' The report type is set before the range fields are filled. The SelectedIndexChanged
            ' handler clears the issue boxes and the dates, so filling them first would lose the
            ' loaded values.
            cmbReportType.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrt", "0"))
            ' Index 1 is the issue-number mode. Any other index restores the date range, which is
            ' stored as CCYYMMDD strings.
            If cmbReportType.SelectedIndex = 1 Then
                txtIssueNoFrom.Text = __globalPreset.BulkTagsValue("valfrom", "")
                txtIssueNoTo.Text = __globalPreset.BulkTagsValue("valto", "")
            Else
                Dim d As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))

                qdtStartDate.ClearDate()
                ' A zero date, such as one converted from an empty stored value, leaves the picker
                ' cleared.
                If Not isZeroDate(d) Then

                    If d = Date.Today Then
                        qdtStartDate.Value = GetTomorrow()
                    End If

                    qdtStartDate.Value = d
                End If

                d = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
                qdtEndDate.ClearDate()
                If Not isZeroDate(d) Then

                    If d = Date.Today Then
                        qdtEndDate.Value = GetTomorrow()
                    End If

                    qdtEndDate.Value = d
                End If
            End If
            ' Focus goes to the title after loading, the same way ClearForm leaves the form.
            cmbSortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            txtReportTitle.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Saves both the issue numbers and the dates no matter which report type is selected, so
    ''' switching the type after a reload still finds the other range. The report type and the sort
    ''' order are saved as indexes, which LoadPresets passes back to SelectedIndex.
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
        __globalPreset.SaveBulkTags(__globalPresetSystem, "CA1100", UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()
        CurrPresets.ClearPreset()
    End Sub

    ''' <summary>
    ''' The button is disabled while SaveData runs. Through CentralEnabledChangedHandler this also
    ''' disables the Submit menu item, so a second submit cannot start mid-request.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As System.EventArgs)
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub

    Friend ReadOnly Property CurrPresets() As ReportPresets.CA1100Presets
        Get
            Return _currPresets
        End Get
    End Property

    Private Sub SetupToolbarAndMenus()
        'Set the toolbar icons and the text 
        tsbSaveReportPreset.Image = GetTELTANORIcon("icoDISJ24").ToBitmap()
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


        'Set for menu 
        tsmSaveReportPreset.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        tsmRetrieveReportPreset.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
        tsmPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmUndoChanges.Image = GetTELTANORIcon("icoUNDO24").ToBitmap
        tsmReset.Image = GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmSubmitJob.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
    End Sub

#End Region

#Region " Public variables "
    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        Set(ByVal value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
        Get
            Return _currReportRequestResponse
        End Get
    End Property

    ''' <summary>
    ''' The response from the last submit. It stays Nothing until a job is submitted, and View Job
    ''' Script checks for that before using it.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Private _currWarehouse As String
    Private _currFY As String
    ''' <summary>
    ''' The dates start at ZERO_DATE so that isZeroDate sees them as not entered until GetData reads
    ''' the pickers.
    ''' </summary>
    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currIssueNoFrom As String
    Private _currIssueNoTo As String
    Private _currReportTitle As String = Nothing
    Private _currReportType As String
    Private _currSortBy As String
    Private _caller As Object
    Private _currReportReqParms As CA1100RequestParms
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Points to the shared CA1100 entry of the default presets. CurrPresets and ClearPresets act
    ''' on that object.
    ''' </summary>
    Private ReadOnly _currPresets As ReportPresets.CA1100Presets = ReportPresets.DefaultWarrantPresets.CA1100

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
    ''' The setter is private because only GetData fills the start date.
    ''' </summary>
    Public Property CurrStartDate() As Date
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal value As Date)
            _currStartDate = value
        End Set
    End Property

    Public Property CurrIssueNoFrom() As String
        Get
            Return _currIssueNoFrom
        End Get
        Set(ByVal value As String)
            _currIssueNoFrom = value
        End Set
    End Property

    Public Property CurrIssueNoTo() As String
        Get
            Return _currIssueNoTo
        End Get
        Set(ByVal value As String)
            _currIssueNoTo = value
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

    ''' <summary>
    ''' Built only by GetData. It holds the snapshot that ValidateData checks and SaveData sends.
    ''' </summary>
    Public Property CurrReportReqParms() As CA1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As CA1100RequestParms)
            _currReportReqParms = value
        End Set
    End Property
#End Region

#Region " Public members "

    ''' <summary>
    ''' Resets every field to the form's defaults: the current warehouse, the user's year, date mode
    ''' and the first sort order. Exceptions are swallowed, so a reset never stops the toolbar
    ''' action that called it.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = UserYear
            txtReportTitle.Clear()

            ClearDatesOnForm(Me)

            txtIssueNoFrom.Clear()
            txtIssueNoTo.Clear()
            ' Setting index 0 puts the form back into date mode through the SelectedIndexChanged
            ' handler, which shows the date pickers and hides the issue boxes.
            cmbReportType.SelectedIndex = 0
            cmbSortBy.SelectedIndex = 0
            txtReportTitle.Focus()
        Catch ex As Exception
            ' Do nothing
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

    Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
    End Sub

    ''' <summary>
    ''' Every status message goes through the status strip manager. KeyPress passes Nothing here to
    ''' clear the message.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Copies the controls into the Curr properties and builds a new CA1100RequestParms from them.
    ''' Only the range that matches the report type is kept. For type "1" the issue numbers become
    ''' Nothing. For type "2" the dates are set to Nothing, which for a Date is its default value.
    ''' </summary>
    Public Overrides Sub GetData()
        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text

        CurrReportType = CStr(GetSelectedListItemTag(cmbReportType))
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

        CurrSortBy = CStr(GetSelectedListItemTag(cmbSortBy))

        ' UserDiNo goes in as the dist value. The site number is left to the constructor's
        ' default, "0000".
        CurrReportReqParms = New CA1100RequestParms(UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle, CurrStartDate, _
                                                   CurrEndDate, CurrIssueNoFrom, CurrIssueNoTo, _
                                                   CurrReportType, CurrSortBy)
    End Sub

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
    ''' Returns False without contacting the server when validation fails. Otherwise the response's
    ''' own text goes to the status bar, and IsOK decides the result.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then
            Return False
        End If

        ' ReportLauncher serialises the parameters built during ValidateData and sends them over
        ' the shared socket proxy.
        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)
        DisplayStatus(CurrReportRequestResponse.ToString)
        Return CurrReportRequestResponse.IsOK
    End Function

    Public Overrides Function SaveData(ByVal data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overrides Sub SetFormMode()
    End Sub

    Public Overrides Sub SetFormMode(ByVal mode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
    End Sub

    ''' <summary>
    ''' GetData runs first, so the checks always apply to what is on screen now. The first failing
    ''' rule sets the status message, moves focus to the control at fault and returns False.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        GetData()

        With CurrReportReqParms
            If String.IsNullOrEmpty(Trim(.WareHouse)) Then
                DisplayStatus("Please enter the warehouse number")
                txtWarehouse.Focus()
                Return False
            End If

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

                ' An equal start and end date passes. Only an end date earlier than the start date
                ' is rejected.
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

                ' The comparison uses Val, so the values are compared as numbers. From "9" to "12"
                ' passes, because 12 is not less than 9, even though "12" sorts before "9" as
                ' text. Equal values pass.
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

    ''' <summary>
    ''' Holds one report request and produces the fixed-width record sent for the job. The private
    ''' parameterless constructor means callers must use the full constructor.
    ''' </summary>
    Public Class CA1100RequestParms
        Implements IReportRequestParms

        Private Sub New()
        End Sub

        Public Sub New(ByVal dist As String, ByVal wareHouse As String, ByVal fy As String, _
                                          ByVal reptTitle As String, ByVal startDate As Date, ByVal endDate As Date, _
                                          ByVal issueNoFrom As String, ByVal issueNoTo As String, _
                                          ByVal reportType As String, ByVal sortBy As String, Optional ByVal siteNumber As String = "0000")

            ' The site number defaults to "0000".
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
        ' The fields
        Public Shared ReadOnly SIZE As Integer = 4000

        Private _dist As String
        Private _FY As String
        Private _siteNumber As String = "0000"
        ''' <summary>
        ''' The stream file name, written into a 30-character slot in the record.
        ''' </summary>
        Private _streamFile As String = "CA1100ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _startDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _endDate As Date = TELTANORDateTimePicker.ZERO_DATE

        Private _issueNoFrom As String
        Private _issueNoTo As String

        Private _reportType As String
        Private _sortBy As String

        ''' <summary>
        ''' Reserved space of 3911 characters, added at the end of every record. In issue-number
        ''' mode the fixed-width fields come to 3 + 4 + 30 + 2 + 2 + 30 + 12 + 1 + 1 = 85 characters
        ''' with the default site number. Adding these 3911 gives 3996, which leaves four characters
        ''' for the full year to reach SIZE.
        ''' </summary>
        Private _rfu As String = Space(3911)


        ''' <summary>
        ''' Appends the fields in a fixed order, each at the width shown. The date range and the
        ''' issue-number range use the same place in the record, and ReportType decides which one is
        ''' written. SiteNumber is appended as given, so a value that is not four characters shifts
        ''' every field after it.
        ''' </summary>
        Public Function ToString() As String Implements IReportRequestParms.ToString
            Dim buff As New System.Text.StringBuilder(CA1100RequestParms.SIZE)

            With buff

                .Append(GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(getFullYear(FY))
                .Append(SiteNumber)
                .Append(GetFixedLengthString(StreamFile, 30, " "c, True))
                .Append(GetFixedLengthString(WareHouse, 2, " "c, True))
                .Append(GetFixedLengthString(FY, 2, " "c, True))
                .Append(GetFixedLengthString(ReportTitle, 30, " "c, True))

                ' Type "1" writes the two dates. Any other type writes the issue numbers, each
                ' fitted to six characters.
                If ReportType = "1" Then
                    .Append(getMMDDYYDateFromDate(StartDate))
                    .Append(getMMDDYYDateFromDate(EndDate))
                Else
                    .Append(GetFixedLengthString(IssueNoFrom, 6, " "c, True))
                    .Append(GetFixedLengthString(IssueNoTo, 6, " "c, True))
                End If

                .Append(GetFixedLengthString(ReportType, 1, " "c, True))
                .Append(GetFixedLengthString(SortBy, 1, " "c, True))
                .Append(_rfu)

            End With
            Return buff.ToString()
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

    End Class

#End Region

#Region " Control Event Handlers "

    ''' <summary>
    ''' The form has one label, Label2, for both modes, so its caption changes with the range type.
    ''' Index 0 shows the date pickers and index 1 shows the issue boxes. Both branches clear the
    ''' range fields so that values from the other mode are not left behind. An index of -1, as
    ''' after Clear, is ignored.
    ''' </summary>
    Private Sub cmbReportType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReportType.SelectedIndexChanged
        With cmbReportType
            If .SelectedIndex >= 0 Then
                If .SelectedIndex = 0 Then
                    txtIssueNoFrom.Clear()
                    txtIssueNoFrom.Visible = False
                    txtIssueNoTo.Clear()
                    txtIssueNoTo.Visible = False

                    qdtStartDate.Visible = True
                    qdtEndDate.Visible = True
                    qdtStartDate.Style = TELTANORDatePickerStyle.Mini
                    qdtEndDate.Style = TELTANORDatePickerStyle.Mini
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
            End If
        End With
    End Sub

    ''' <summary>
    ''' Warehouse and fiscal year are checked with a width of 2, the same width their fields take in
    ''' the request record.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    ''' <summary>
    ''' Both issue-number boxes are checked with a width of 6, the width of their slots in the
    ''' request record.
    ''' </summary>
    Private Sub txtOrderNoFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIssueNoFrom.Validated, txtIssueNoTo.Validated
        ValidateNumericValues(sender, e, 6)
    End Sub

#End Region

#Region " Handle toolbar and menu enabling and disabling "
    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        ' Any exception from Focus is swallowed, so hovering over the toolbar never shows an
        ' error.
        Try
            tsMain.Focus()
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Sends each toolbar button and menu item to its action by comparing the sender's Name. A
    ''' button and its menu twin share a case, so both do the same thing. Undo and Reset both call
    ''' ClearForm.
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        tsmShowStatus.Click, tsmViewJobScript.Click, tsmClose.Click, _
        tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click, _
        tsmRetainParameters.Click, tsmClearOnExit.Click, tsmPrintScreen.Click, tsmUndoChanges.Click, tsmReset.Click, tsmSubmitJob.Click, _
        tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click, _
        tsbPrintScreen.Click, tsbUndoChanges.Click, tsbReset.Click, tsbSubmitJob.Click

        If sender Is Nothing Then Exit Sub

        Dim tsItem As ToolStripItem = TryCast(sender, ToolStripItem)

        If tsItem Is Nothing Then Exit Sub

        Select Case tsItem.Name
            Case tsbSubmitJob.Name, tsmSubmitJob.Name
                SubmitJob(sender, e)

            Case tsmShowStatus.Name
                ShowStatus("Client server activity")

            Case tsmViewJobScript.Name
                If Not CurrReportRequestResponse Is Nothing Then
                    frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                Else
                    MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
                End If

            ' Retain Parameters and Clear On Exit work as a pair that excludes each other:
            ' checking one unchecks the other, and both can be unchecked.
            Case tsmRetainParameters.Name
                tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                If tsmRetainParameters.Checked Then
                    tsmClearOnExit.Checked = False
                End If

            Case tsmClearOnExit.Name
                tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                If tsmClearOnExit.Checked Then
                    tsmRetainParameters.Checked = False
                End If

            ' Saving a preset also unchecks Clear On Exit.
            Case tsmSaveReportPreset.Name, tsbSaveReportPreset.Name
                tsmClearOnExit.Checked = False
                SavePresets()

            Case tsmRetrieveReportPreset.Name, tsbRetrieveReportPreset.Name
                LoadPresets()

            Case tsmPrintScreen.Name, tsbPrintScreen.Name
                PrintForm(Me)

            Case tsmUndoChanges.Name, tsbUndoChanges.Name, tsmReset.Name, tsbReset.Name
                ClearForm()

            Case tsmClose.Name
                CloseForm(Me)

        End Select
    End Sub

    ''' <summary>
    ''' Keeps menu items in step with their toolbar buttons by name. For example, tsbSubmitJob
    ''' becomes tsmSubmitJob by putting "tsm" in place of the first three characters, and that name
    ''' is then looked up in each top-level menu's drop-down items.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, _
        tsbPrintScreen.EnabledChanged, tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, tsbSubmitJob.EnabledChanged

        If sender Is Nothing Then Exit Sub

        Dim tsbItem As ToolStripButton = DirectCast(sender, ToolStripButton)
        Dim tsmMenuName As String = "tsm" & tsbItem.Name.Substring(3)
        Dim tsmItem As ToolStripMenuItem = Nothing

        For i As Integer = 0 To MenuStrip1.Items.Count - 1
            Try
                ' A top-level item that is not a ToolStripMenuItem makes the cast throw. That
                ' exception is caught, and the loop moves on to the next menu.
                tsmItem = CType(CType(MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(tsmMenuName), ToolStripMenuItem)
            Catch ex As Exception
                'Do nothing
                Continue For
            End Try
            If Not tsmItem Is Nothing Then
                tsmItem.Enabled = tsbItem.Enabled
            End If
        Next

    End Sub

    ''' <summary>
    ''' Hides Undo on both the menu and the toolbar when the form loads. Reset still performs the
    ''' same ClearForm.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    Private Sub frmCA1100_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing


    End Sub

    ''' <summary>
    ''' Any key press that reaches the form clears the status message. Errors from doing so are
    ''' ignored.
    ''' </summary>
    Private Sub frmCA1100_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            DisplayStatus(Nothing)

        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

#End Region

End Class

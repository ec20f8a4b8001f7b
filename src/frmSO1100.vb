' A parameter form collects warehouse, fiscal year, title, report type, sort order and either a
' date range or an order-number range, then submits a report request. At startup the toolbar,
' status strip and combo lists are set up, the form is cleared to defaults, and saved presets are
' loaded over those defaults when global saving is on. Every toolbar button and menu item goes to
' one click handler that picks the action by the item's name. On submit, ValidateData calls
' GetData to copy the screen into the Curr* properties and build an SO1100RequestParms. SaveData
' then sends that request through ReportLauncher and keeps the response for the job-script viewer.
#Region "Imports statements"
Imports TELTANORSystem
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
#End Region

''' <summary>
''' Holds the on-screen values copied by GetData and the last request and response, so later actions
''' such as viewing the job script can reach them.
''' </summary>
Public Class frmSO1100
    Inherits TalveVo.VirtualReportForm

#Region "Class declarations"
    Private _caller As Object
    ''' <summary>
    ''' Rebuilt by each GetData call, so it always reflects the screen as of the most recent
    ''' validation.
    ''' </summary>
    Private _currReportReqParms As SO1100RequestParms
    ''' <summary>
    ''' Set only by SaveData; stays Nothing until a report has been submitted, and the job-script
    ''' menu action depends on that.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Private _currWarehouse As String
    Private _currFY As String
    ''' <summary>
    ''' ZERO_DATE is the "no date" marker that isZeroDate tests for in validation.
    ''' </summary>
    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currOrderNoFrom As String
    Private _currOrderNoTo As String
    Private _currReportTitle As String = Nothing
    Private _currReportType As String
    Private _currSortBy As String
    ''' <summary>
    ''' Created in PeformStartupChores; DisplayStatus goes through it, so no status message can be
    ''' shown before startup reaches that line.
    ''' </summary>
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    Private ReadOnly _currPresets As ReportPresets.SO1100Presets = ReportPresets.DefaultWarrantPresets.SO1100

#End Region

#Region "Constructors"
    ''' <summary>
    ''' Both constructors run InitializeComponent before PeformStartupChores, because the startup
    ''' steps work on the designer-created controls.
    ''' </summary>
    Public Sub New(ByVal caller As Object, _
                   ByVal referenceNode As LinkNode, _
                   ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub


    Public Sub New(ByVal caller As Object, _
                   ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub
#End Region

#Region "Form startup routines"
    ''' <summary>
    ''' The order of these steps matters: the status manager must exist before any DisplayStatus
    ''' call, and the combos must be filled before ClearForm sets their SelectedIndex. Presets load
    ''' last so that they overwrite the cleared defaults.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()

        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Masked)
        ' Status strip layout and initial mode are fixed here; the positional flags are passed
        ' straight to TELTANORStatusStripManager.
        _SSManager.SetUpStatusStrips(True, True, True, False, False, _
                                     False, True, True, True, _
                                     ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.ModelessEnterText, _
                                     ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.addModeActive)
        ClearDatesOnForm(Me)
        PopulateReportTypes()
        PopulateSortBy()
        ClearForm()
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            LoadPresets()
        End If

    End Sub

    ''' <summary>
    ''' Each item's tag is the code sent in the request: tag "1" is the date report and "2" is the
    ''' order-number report. GetData reads the tag, while ValidateData and the change handler test
    ''' the index, so index 0 must stay the "1" item.
    ''' </summary>
    Private Sub PopulateReportTypes()
        With cmbReportType
            .Clear()
            .AddItem("1 - Date", "1")
            .AddItem("2 - Order No", "2")
            ' Setting SelectedIndex raises SelectedIndexChanged, which shows the date pickers and
            ' hides the order-number boxes.
            .SelectedIndex = 0
        End With

    End Sub

    ''' <summary>
    ''' The tag is the one-character sort code written into the request record; index 0 is the
    ''' default in both ClearForm and LoadPresets.
    ''' </summary>
    Private Sub PopulateSortBy()
        With cmbSortBy
            .Clear()
            .AddItem("1 - Date entered, SO number", "1")
            .AddItem("2 - Date entered, vendor name", "2")
            .AddItem("3 - SO number", "3")
            .AddItem("4 - Vendor name", "4")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Reads the presets saved under this report and user. Under On Error Resume Next, only a
    ''' failure of the initial fetch is reported and ends the load; a later failing line is skipped
    ''' and the next one runs.
    ''' </summary>
    Private Sub LoadPresets()
        On Error Resume Next
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "SO1100", _
                                 UserDiNo, _
                                 "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        ' When nothing has been saved, the controls keep the defaults ClearForm set.
        If found Then
            ' Each key matches the one SavePresets writes; the second argument is the fallback
            ' used when the key is absent.
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", _
                                                         __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            ' Presets store the combo index rather than the tag. Setting it fires the change
            ' handler, which clears the order-number boxes, so the ranges below have to be
            ' restored after this line.
            cmbReportType.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrt", "0"))
            ' Index 1 is the order-number report; any other index restores the date range instead.
            If cmbReportType.SelectedIndex = 1 Then
                txtOrderNoFrom.Text = __globalPreset.BulkTagsValue("valfrom", "")
                txtOrderNoTo.Text = __globalPreset.BulkTagsValue("valto", "")
            Else
                ' Dates are stored as CCYYMMDD text. The picker is cleared first, so a stored zero
                ' date leaves it empty.
                Dim sd As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
                qdtStartDate.ClearDate()
                If Not isZeroDate(sd) Then
                    If sd = Date.Today Then
                        qdtStartDate.Value = GetTomorrow()
                    End If
                    qdtStartDate.Value = sd
                End If
                sd = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
                qdtEndDate.ClearDate()
                If Not isZeroDate(sd) Then
                    If sd = Date.Today Then
                        qdtEndDate.Value = GetTomorrow()
                    End If
                    qdtEndDate.Value = sd
                End If
            End If
            ' Restored by index, like the report type; reordering the PopulateSortBy items would
            ' change what an old preset selects.
            cmbSortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            txtReportTitle.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Writes every field, including both range kinds whichever report type is selected, so one
    ''' preset can restore either layout. The keys must match those read in LoadPresets.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue("cmbrt", cmbReportType.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("valfrom", txtOrderNoFrom.Text, False)
        __globalPreset.AddBulkTagValue("valto", txtOrderNoTo.Text, False)
        ' DateOnScreen is converted to CCYYMMDD text, the same format LoadPresets parses back.
        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(qdtStartDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(qdtEndDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("cmbsb", cmbSortBy.SelectedIndex.ToString, False)
        __globalPreset.SaveBulkTags(__globalPresetSystem, "SO1100", UserDiNo, "0001")

    End Sub

    Private Sub ClearPresets()
        Return
    End Sub

    ''' <summary>
    ''' The submit button is disabled while SaveData runs. Through CentralEnabledChangedHandler, the
    ''' matching menu item is disabled too. Both are re-enabled whether or not the submission
    ''' succeeded.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As System.EventArgs)
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")

        SaveData()
        tsbSubmitJob.Enabled = True

    End Sub
    ''' <summary>
    ''' Toolbar buttons and their menu counterparts get the same icons. The shortcut keys appear
    ''' only in the tooltip text.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        tsbSaveReportPreset.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"

        tsbRetrieveReportPreset.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"

        tsbPrintScreen.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen [F11]"

        tsbUndoChanges.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"

        tsbReset.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"

        tsbSubmitJob.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        tsmSaveReportPreset.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        tsmRetrieveReportPreset.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap

        tsmPrintScreen.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsmUndoChanges.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap

        tsmReset.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap

        tsmSubmitJob.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap

    End Sub
#End Region

#Region "Class properties"

    Friend ReadOnly Property CurrPresets As ReportPresets.SO1100Presets
        Get
            Return _currPresets
        End Get

    End Property
    Public Property CurrReportRequestResponse As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
    End Property
    Public Property CurrSortBy As String
        Get
            Return _currSortBy
        End Get
        Set(ByVal value As String)
            _currSortBy = value
        End Set
    End Property

    Public Property CurrWarehouse As String
        Get
            Return _currWarehouse
        End Get
        Set(ByVal value As String)
            _currWarehouse = value
        End Set
    End Property

    Public Property CurrFY As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property
    Public Property CurrReportTitle As String
        Get
            Return _currReportTitle
        End Get
        Set(ByVal value As String)
            _currReportTitle = value
        End Set
    End Property
    Public Property CurrEndDate As Date
        Get
            Return _currEndDate
        End Get
        Set(ByVal value As Date)
            _currEndDate = value
        End Set
    End Property
    ''' <summary>
    ''' The setter is private, so only this form's GetData changes the start date.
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
        Set(ByVal value As String)
            _currOrderNoFrom = value
        End Set
    End Property
    Public Property CurrOrderNoTo As String
        Get
            Return _currOrderNoTo
        End Get
        Set(ByVal value As String)
            _currOrderNoTo = value
        End Set
    End Property
    Public Property CurrReportType As String
        Get
            Return _currReportType
        End Get
        Set(ByVal value As String)
            _currReportType = value
        End Set
    End Property
    Public Property Caller As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property
    Public ReadOnly Property SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property
    Public Property CurrReportReqParms As SO1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As SO1100RequestParms)
            _currReportReqParms = value
        End Set
    End Property
#End Region

#Region "Form level procedures"
    ''' <summary>
    ''' Resets every control to defaults: warehouse from the global warehouse key, fiscal year from
    ''' the user's year, empty dates and ranges, and the first report type and sort order. Any
    ''' exception is swallowed, so a partial reset leaves no message.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = UserYear
            txtReportTitle.Clear()
            ' The pickers are given today's date and then cleared by ClearDatesOnForm, so both
            ' dates end up empty.
            qdtStartDate.Value = Date.Today
            qdtEndDate.Value = Date.Today
            ClearDatesOnForm(Me)
            txtOrderNoFrom.Clear()
            txtOrderNoTo.Clear()
            ' If the type was already index 0, no change event fires and the controls keep their
            ' current visibility.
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

    Public Overrides Sub DisplayData(ByVal data As Object, _
                                     ByVal mode As ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Delegates to the status strip manager; a Nothing message is passed as-is (the KeyPress
    ''' handler sends one).
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        _SSManager.setStatusMessage(msg)

    End Sub

    ''' <summary>
    ''' Copies the screen into the Curr* properties and builds the request. Only the range that
    ''' matches the report type is kept: tag "1" keeps the dates and sets the order numbers to
    ''' Nothing; any other tag keeps the order numbers and sets the dates to Nothing, which for a
    ''' Date is its default value.
    ''' </summary>
    Public Overrides Sub GetData()
        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text
        CurrReportType = CStr(GetSelectedListItemTag(cmbReportType))
        If CurrReportType = "1" Then
            CurrStartDate = qdtStartDate.DateOnScreen
            CurrEndDate = qdtEndDate.DateOnScreen
            CurrOrderNoFrom = Nothing
            CurrOrderNoTo = Nothing
        Else
            CurrStartDate = Nothing
            CurrEndDate = Nothing
            CurrOrderNoFrom = txtOrderNoFrom.Text
            CurrOrderNoTo = txtOrderNoTo.Text
        End If
        CurrSortBy = CStr(GetSelectedListItemTag(cmbSortBy))
        ' The site number "0000" is passed explicitly; it equals the constructor's default.
        CurrReportReqParms = New SO1100RequestParms(UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle, CurrStartDate, _
                                                                                                            CurrEndDate, CurrOrderNoFrom, _
                                                                                                            CurrOrderNoTo, _
                                                                                                            CurrReportType, _
                                                                                                            CurrSortBy, _
                                                                                                            "0000")

    End Sub

    Public Overrides Sub GetData(ByVal parms As Object)
        GetData()

    End Sub

    Public Overrides Property HatchColor As System.Drawing.Color

    ''' <summary>
    ''' Builds and submits the request only after ValidateData returns True. Because ValidateData
    ''' calls GetData, CurrReportReqParms matches the screen at this point. Returns the response's
    ''' IsOK flag and shows its text in the status strip.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then
            Return False
        End If
        '' The request is created and submitted here. 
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
    ''' Stops at the first problem: it shows a message, focuses the offending control and returns
    ''' False. The order of the checks sets which message the user sees first.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ' The order-number boxes are visible only for the order-number report, so the 6-digit
        ' check runs only then.
        If txtOrderNoFrom.Visible Then
            ValidateNumericValues(txtOrderNoFrom, New EventArgs, 6)
            ValidateNumericValues(txtOrderNoTo, New EventArgs, 6)
        End If

        ' Must run before the checks below, which read the Curr* properties rather than the
        ' controls.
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
        ' Index 0 corresponds to tag "1", the date report, which is the same case GetData tests by
        ' tag.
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
            ' A range such as start 03/10 and end 03/09 is rejected. Equal dates pass, giving a
            ' single-day report.
            If CurrEndDate < CurrStartDate Then
                DisplayStatus("'Ending date' can't be less than 'Starting date'")
                qdtStartDate.MaskedTB.Focus()
                Return False
            End If
        Else
            ' Only presence is checked here; the from and to order numbers are not compared with
            ' each other.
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

#Region "Class Events"

    ''' <summary>
    ''' Swaps the range inputs to match the report type and clears both kinds of range, so switching
    ''' type never carries old values into the request. A SelectedIndex of -1 (no selection) changes
    ''' nothing.
    ''' </summary>
    Private Sub cmbReportType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReportType.SelectedIndexChanged
        With cmbReportType

            If .SelectedIndex >= 0 Then
                If .SelectedIndex = 0 Then
                    txtOrderNoFrom.Clear()
                    txtOrderNoFrom.Visible = False
                    txtOrderNoTo.Clear()
                    txtOrderNoTo.Visible = False
                    qdtStartDate.Visible = True
                    qdtEndDate.Visible = True
                    ' The date pickers are put back in masked style each time they are shown
                    ' again.
                    qdtStartDate.Style = ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Masked
                    qdtEndDate.Style = ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Masked
                    qdtEndDate.Value = Date.Today
                    qdtStartDate.Value = Date.Today
                    qdtEndDate.ClearDate()
                    qdtStartDate.ClearDate()
                    ' Label2 serves both range kinds; only its caption changes.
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

            End If
        End With

    End Sub


    ''' <summary>
    ''' One handler serves both the warehouse and fiscal-year boxes, each limited to 2 digits, which
    ''' matches their 2-character fields in the request record.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)

    End Sub


    ''' <summary>
    ''' Order numbers are held to 6 digits, the width of their fields in the request record.
    ''' </summary>
    Private Sub txtOrderNoFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderNoFrom.Validated, _
                                           txtOrderNoTo.Validated
        ValidateNumericValues(sender, e, 6)

    End Sub

    ''' <summary>
    ''' Gives the toolstrip focus when the pointer enters it; any exception from Focus is ignored.
    ''' </summary>
    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter

        Try
            tsMain.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the action by substring tests on the item's name, so each toolbar button and its
    ''' menu twin run the same branch. The first matching test wins, so a new item whose name
    ''' contains an earlier keyword (for example "Submit") would be sent to that branch.
    ''' </summary>
    Private Sub CentralClickHandler(sender As Object, e As EventArgs) Handles tsmShowStatus.Click, _
        tsmViewJobScript.Click, _
        tsmRetainParameters.Click, _
        tsmClearOnExit.Click, _
        tsmSaveReportPreset.Click, _
        tsmRetrieveReportPreset.Click, _
        tsmPrintScreen.Click, _
        tsmUndoChanges.Click, _
        tsmReset.Click, _
        tsmSubmitJob.Click, _
        tsmClose.Click, _
         tsbSaveReportPreset.Click, _
        tsbRetrieveReportPreset.Click, _
        tsbPrintScreen.Click, _
        tsbUndoChanges.Click, _
        tsbReset.Click, _
        tsbSubmitJob.Click

        If sender Is Nothing Then
            Return
        End If

        ' Anything that is not a ToolStripItem is ignored.
        Dim ctl As ToolStripItem = TryCast(sender, ToolStripItem)
        If ctl Is Nothing Then
            Return
        End If
        Dim ctlName As String = ctl.Name
        If ctlName.Contains("Submit") Then
            SubmitJob(sender, e)
        ElseIf ctlName.Contains("Status") Then
            '' This is implemented in QSSglobal
            TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowStatus("Client server activity")
        ElseIf ctlName.Contains("JobScript") Then
            ' The response exists only after a submission, so before the first submit the user
            ' gets a message instead.
            If Me.CurrReportRequestResponse IsNot Nothing Then
                frmJobScriptViewer.DisplayJobScript(Me, Me.CurrReportRequestResponse.JobNumber, _
                                                CurrReportRequestResponse.JobScriptInfo)
            Else
                ' Message to user that this can only be started after a report is initiated
                MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "No job")
            End If
        ElseIf ctlName.Contains("Retain") Then
            ' Retain parameters and Clear on exit work as a pair of toggles: checking one unchecks
            ' the other, and both may be left unchecked.
            tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
            If tsmRetainParameters.Checked Then
                tsmClearOnExit.Checked = False
            End If

        ElseIf ctlName.Contains("ClearOnExit") Then
            tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
            If tsmClearOnExit.Checked Then
                tsmRetainParameters.Checked = False
            End If

        ElseIf ctlName.Contains("SaveReportPreset") Then
            ' Saving a preset also turns off Clear on exit.
            tsmClearOnExit.Checked = False
            SavePresets()
        ElseIf ctlName.Contains("RetrieveReportPreset") Then
            LoadPresets()
        ElseIf ctlName.Contains("Print") Then
            TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
        ElseIf ctlName.Contains("Undo") Then
            ' Undo and Reset both simply restore the defaults.
            ClearForm()
        ElseIf ctlName.Contains("Reset") Then
            ClearForm()
        ElseIf ctlName.Contains("Close") Then
            CloseForm(Me)
        End If

    End Sub

    ''' <summary>
    ''' Keeps each menu item's Enabled state in step with its toolbar button. The menu item's name
    ''' is derived from the button's name by replacing its 3-character prefix, e.g. "tsbSubmitJob"
    ''' becomes "tsmSubmitJob".
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) Handles tsbSaveReportPreset.EnabledChanged, _
        tsbRetrieveReportPreset.EnabledChanged, _
        tsbPrintScreen.EnabledChanged, _
        tsbUndoChanges.EnabledChanged, _
        tsbReset.EnabledChanged, _
        tsbSubmitJob.EnabledChanged

        If sender Is Nothing Then
            Return
        End If
        ' DirectCast assumes every handled sender is a ToolStripButton, which holds for the events
        ' listed.
        Dim tsb As ToolStripButton = DirectCast(sender, ToolStripButton)
        Dim menuItemName As String = "tsm" & tsb.Name.Substring(3)

        Dim tsm As ToolStripMenuItem = Nothing
        ' Searches the drop-down of each top-level menu. A menu that is not a ToolStripMenuItem,
        ' or whose cast fails, is skipped, and a menu without an item of that name yields Nothing.
        For i As Integer = 0 To MenuStrip1.Items.Count - 1
            Try
                tsm = DirectCast(DirectCast(MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(menuItemName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If tsm IsNot Nothing Then
                tsm.Enabled = tsb.Enabled
            End If
        Next

    End Sub

#End Region

#Region "Form level events"

    ''' <summary>
    ''' The Undo button and menu item are hidden when the form loads, so only Reset offers the
    ''' restore.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception
        End Try

    End Sub
    Private Sub frmSO1100_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Return

    End Sub


    ''' <summary>
    ''' Any key press clears the status message, removing a stale validation error once the user
    ''' starts typing.
    ''' </summary>
    Private Sub frmSO1100_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region "Private class objects"
    ''' <summary>
    ''' Carries one report request and turns it into the fixed-width text record that ReportLauncher
    ''' sends.
    ''' </summary>
    Public Class SO1100RequestParms
        Implements IReportRequestParms


        ''' <summary>
        ''' Being private, this constructor stops other code from creating a request without its
        ''' fields.
        ''' </summary>
        Private Sub New()
            Return
        End Sub
        Public Sub New(ByVal dist As String, _
                       ByVal wareHouse As String, _
                       ByVal fy As String, _
                       ByVal reptTitle As String, _
                       ByVal startDate As Date, _
                       ByVal endDate As Date, _
                       ByVal orderNoFrom As String, _
                       ByVal orderNoTo As String, _
                       ByVal reportType As String, _
                       ByVal sortBy As String, _
                    Optional ByVal siteNumber As String = "0000")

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
        ''' Appends each field at a fixed width, so changing any width or the order shifts every
        ''' later field in the record. Only the range for the report type is written: type "1"
        ''' writes two MMDDYY dates, any other type writes two 6-character order numbers, so the
        ''' range section is the same length either way.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IReportRequestParms.ToString
            Dim s As New Text.StringBuilder(SIZE)
            With s
                ' The district is fixed to 3 characters with '0' as the fill character.
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
                .Append(getFullYear(Me.FY))
                ' The site number is appended without being fixed to a width; the default "0000"
                ' takes 4 characters.
                .Append(Me.SiteNumber)
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.StreamFile, 30, " "c, True))
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.WareHouse, 2, " "c, True))
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.FY, 2, " "c, True))
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
                If Me.ReportType = "1" Then
                    .Append(getMMDDYYDateFromDate(Me.StartDate))
                    .Append(getMMDDYYDateFromDate(Me.EndDate))
                Else
                    .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.OrderNoFrom, 6, " "c, True))
                    .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.OrderNoTo, 6, " "c, True))
                End If
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(ReportType, 1, " "c, True))
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Me.SortBy, 1, " "c, True))
                ' The filler completes the record. Assuming a four-character year and
                ' six-character dates, the fields before it total 3+4+4+30+2+2+30+12+1+1 = 89
                ' characters, and 89 + 3911 = 4000, which equals SIZE.
                .Append(_rfu)

            End With
            Return s.ToString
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
        Public Property OrderNoFrom As String
            Get
                Return _orderNoFrom
            End Get
            Set(value As String)
                _orderNoFrom = value
            End Set
        End Property
        Public Property OrderNoTo As String
            Get
                Return _orderNoTo
            End Get
            Set(value As String)
                _orderNoTo = value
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
            Set(value As String)
                _siteNumber = value
            End Set
            Get
                Return _siteNumber
            End Get
        End Property

        Public Property StreamFile As String
            Get
                Return _streamFile
            End Get
            Set(value As String)
                _streamFile = value
            End Set
        End Property

        Private _dist As String
        Private _FY As String
        Private _siteNumber As String = "0000"
        ''' <summary>
        ''' The stream-file name goes into the record's 30-character stream-file field; no
        ''' constructor argument sets it.
        ''' </summary>
        Private _streamFile As String = "SO1100ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _startDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _endDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _orderNoFrom As String
        Private _orderNoTo As String
        Private _reportType As String
        Private _sortBy As String
        ''' <summary>
        ''' Filler after the last field; its length together with the field widths sets the total
        ''' record length.
        ''' </summary>
        Private _rfu As String = Space(3911)

        ''' <summary>
        ''' Used as the StringBuilder's starting capacity in ToString.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000



    End Class

#End Region


End Class

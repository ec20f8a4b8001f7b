' Collects options for one report on a form and submits them as a single fixed-width request
' record through ReportLauncher.RequestReport. The options are a warehouse, a fiscal year, a
' title, a date or requisition-number range, up to ten site codes, a sort order, a status and two
' flags. A submit from the toolbar or menu goes through CentralClickHandler and SubmitJob to
' SaveData, which runs ValidateData. ValidateData checks the controls, calls GetData to copy them
' into the Curr properties and a new IS1100RequestParms, and then checks that object. The nested
' IS1100RequestParms class turns those values into a 4000-character string. SavePresets and
' LoadPresets store and restore the same options in the global preset store under a shared set of
' tag keys.
Imports System.Text
Imports QSSSystem.GUI
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations
Imports QSSSystem.QSSNetBase
Imports QSSSystem.Attributes
Imports QSSSystem

''' <summary>
''' The Curr fields mirror the control values as they stood at the last GetData call. They are not
''' kept in step with the controls between calls.
''' </summary>
Public Class frmIS1100
    Inherits TalveVo.VirtualReportForm

    Private _caller As Object
    ''' <summary>
    ''' GetData rebuilds this on every call, so SaveData sends whatever the most recent ValidateData
    ''' left here.
    ''' </summary>
    Private _currReportReqParms As IS1100RequestParms
    ''' <summary>
    ''' Stays Nothing until the first submit. The job-script menu item checks for Nothing before it
    ''' opens the viewer.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Private _currWarehouse As String
    Private _currFY As String
    ''' <summary>
    ''' Both dates start at the picker's ZERO_DATE, the value ValidateData tests with isZeroDate to
    ''' mean that no date was entered.
    ''' </summary>
    Private _currStartDate As DateTime = QSSSystem.GUI.Controls.QSSDateTimePicker.ZERO_DATE
    Private _currEndDate As DateTime = QSSSystem.GUI.Controls.QSSDateTimePicker.ZERO_DATE
    Private _currReqNoFrom As String
    Private _currReqNoTo As String
    Private _currReportTitle As String = Nothing

    ''' <summary>
    ''' These hold the tag strings of the selected combo items ("1", "2", ...), not their indexes.
    ''' </summary>
    Private _currReportType As String
    Private _currSortBy As String
    Private _currStatus As String

    Private _SSManager As QSSStatusStripManager

    ''' <summary>
    ''' The presets object is fixed at construction and only exposed read-only through CurrPresets.
    ''' </summary>
    Private ReadOnly _currPresets As ReportPresets.IS1100Presets = ReportPresets.DefaultWarrantPresets.IS1100

    Public Sub New(caller As Object, referenceNode As LinkNode, reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub

    Public Sub New(caller As Object, reportReq As ReportRequest)
        MyBase.New(caller, reportReq)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' The order matters. The status strip manager must exist before anything calls DisplayStatus,
    ''' and LoadPresets can. The combos must be filled before ClearForm and LoadPresets set their
    ''' SelectedIndex.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()

        _SSManager = New QSSStatusStripManager(Me)

        ChangeDatePickerStyle(Me, QSSDatePickerStyle.Comboboxed)

        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, QSSStatusStripMode.TimeCentric, DATA_FORM_MODE.ViewMode)
        ClearDatesOnForm(Me)

        ' Setting SelectedIndex to 0 here raises cmbReportType_SelectedIndexChanged, so the date
        ' pickers are shown and the requisition boxes hidden from the start.
        PopulateReportTypes()
        PopulateSortBy()
        PopulateStatus()

        ClearForm()

        ' Saved presets are applied over the cleared defaults only when the global save switch is
        ' on.
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then LoadPresets()
    End Sub

    ''' <summary>
    ''' Tag "1" selects a date range and tag "2" a requisition-number range. GetData, ValidateData
    ''' and IS1100RequestParms.ToString all branch on the tag "1".
    ''' </summary>
    Private Sub PopulateReportTypes()
        With cmbReportType
            .Clear()
            .AddItem("1 - Issue date", "1")
            .AddItem("2 - Issue No", "2")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Only index 1 ("2 - Issue No") makes the page-break check box visible; see
    ''' cmbSortBy_SelectedIndexChanged.
    ''' </summary>
    Private Sub PopulateSortBy()
        With cmbSortBy
            .Clear()
            .AddItem("1 - Issue date", "1")
            .AddItem("2 - Issue No", "2")
            .AddItem("3 - Site, Issue date", "3")
            .AddItem("4 - Site, Issue No", "4")
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub PopulateStatus()
        With cmbStatus
            .Clear()
            .AddItem("1 - All", "1")
            .AddItem("2 - Open only (All items not issued)", "2")
            .AddItem("3 - Closed only (All items issued)", "3")

            .SelectedIndex = 0
        End With
    End Sub

    Private Sub PopulateSiteDropdowns()
        Dim siteCombo As String = Nothing
        Dim cmbSite As Controls.QSSComboBox = Nothing
        For i As Integer = 1 To 10 Step 1
            siteCombo = "cmbSite_" & i.ToString
            cmbSite = grpSites.Controls(siteCombo)
            If cmbSite IsNot Nothing Then MasterfileBroker.PopulateSitesInCombo(cmbSite, UserDiNo, True, True)
        Next i
    End Sub

    Private Sub LoadPresets()
        ' Once the error check below has passed, this handler stays active for the rest of the
        ' method. A failing statement, such as CInt on a stored value that is not a number, is
        ' skipped and loading continues with the next line.
        On Error Resume Next
        ' Looks up the stored tag set for this report, user and the "0001" slot. The same four
        ' values are used by SaveBulkTags in SavePresets.
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "IS1100", UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then

            ' The second argument of each BulkTagsValue call is the value used when the tag is
            ' missing. An absent warehouse falls back to the global warehouse number, and an
            ' absent fiscal year to UserYear.
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)

            ' Restoring the index raises the report-type handler, which clears and shows or hides
            ' the range controls. For that reason the range values are written only after this
            ' line.
            cmbReportType.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrt", "0"))

            ' Index 1 is the requisition-number type, so only the number range is restored.
            ' Otherwise the stored date range is restored.
            If cmbReportType.SelectedIndex = 1 Then
                txtOrderNoFrom.Text = __globalPreset.BulkTagsValue("valfrom", "")
                txtOrderNoTo.Text = __globalPreset.BulkTagsValue("valto", "")
            Else
                ' Dates are stored as CCYYMMDD strings. An empty or absent tag gives a value that
                ' isZeroDate treats as empty, and the picker is then left cleared.
                Dim dat As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
                qdtStartDate.ClearDate()
                If Not isZeroDate(dat) Then
                    If dat = Today Then
                        qdtStartDate.Value = GetTomorrow()
                    End If
                    qdtStartDate.Value = dat
                End If

                dat = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
                qdtEndDate.ClearDate()

                If Not isZeroDate(dat) Then
                    If dat = Today Then
                        qdtEndDate.Value = GetTomorrow()
                    End If
                    qdtEndDate.Value = dat
                End If
            End If

            ' Combo selections are stored as indexes, so reordering the items in the Populate
            ' methods would change what an older preset restores.
            cmbSortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            cmbStatus.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbst", "0"))
            ' A missing flag defaults to "Y", which turns the box on. ClearForm, by contrast,
            ' turns both boxes off.
            chkPageBreak.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkpb", "Y"))
            chkPrintSurcharge.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkps", "Y"))

            Dim ctlName As String = Nothing
            Dim tb As Controls.QSSTextBox = Nothing
            ' Each site box is keyed by its name without the "txt" prefix, so txtSite_3 uses the
            ' tag "Site_3". SavePresets must build the keys the same way.
            For i As Integer = 1 To 10 Step 1
                ctlName = "txtSite_"
                tb = grpSites.Controls.Item(ctlName & i.ToString)
                If tb IsNot Nothing Then tb.Text = __globalPreset.BulkTagsValue(tb.Name.Substring(3), "")
            Next i

            txtReportTitle.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Writes every option under the tag keys that LoadPresets reads, then saves them for this
    ''' report, user and the "0001" slot.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue("cmbrt", cmbReportType.SelectedIndex.ToString, False)
        ' Both the number range and the date range are saved whatever the report type. LoadPresets
        ' later restores only the pair that matches the saved type.
        __globalPreset.AddBulkTagValue("valfrom", txtOrderNoFrom.Text, False)
        __globalPreset.AddBulkTagValue("valto", txtOrderNoTo.Text, False)
        ' DateOnScreen is converted to CCYYMMDD text so that getDateFromCCYYMMDDString in
        ' LoadPresets can read it back.
        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(qdtStartDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(qdtEndDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("cmbsb", cmbSortBy.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbst", cmbStatus.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("chkpb", BooleanToHPYesNo(chkPageBreak.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkps", BooleanToHPYesNo(chkPrintSurcharge.Checked, False), False)

        Dim ctlName As String = Nothing
        Dim tb As Controls.QSSTextBox = Nothing
        For i As Integer = 1 To 10 Step 1
            ctlName = "txtSite_"
            tb = grpSites.Controls.Item(ctlName & i.ToString)
            If tb IsNot Nothing Then __globalPreset.AddBulkTagValue(tb.Name.Substring(3), tb.Text, False)
        Next i

        __globalPreset.SaveBulkTags(__globalPresetSystem, "IS1100", UserDiNo, "0001")

    End Sub

    Private Sub ClearPresets()
    End Sub

    ''' <summary>
    ''' The submit button is disabled while the request runs and enabled again whatever SaveData
    ''' returns. Its EnabledChanged event mirrors the state onto the matching menu item.
    ''' </summary>
    Private Sub SubmitJob(sender As Object, e As System.EventArgs)
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub

    Private Sub SetupToolbarAndMenus()
        tsbSaveReportPreset.Image = GetQSSIcon("icoDISJ24").ToBitmap
        tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"
        tsbRetrieveReportPreset.Image = GetQSSIcon("icoOPEN24").ToBitmap
        tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"
        tsbPrintScreen.Image = GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen [F11]"
        tsbUndoChanges.Image = GetQSSIcon("icoUNDO24").ToBitmap
        tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"
        tsbReset.Image = GetQSSIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"

        tsbSubmitJob.Image = GetQSSIcon("icoEXECUTE24").ToBitmap
        tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        tsmSaveReportPreset.Image = GetQSSIcon("icoDISJ24").ToBitmap
        tsmRetrieveReportPreset.Image = GetQSSIcon("icoOPEN24").ToBitmap
        tsmPrintScreen.Image = GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        tsmUndoChanges.Image = GetQSSIcon("icoUNDO24").ToBitmap
        tsmReset.Image = GetQSSIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmSubmitJob.Image = GetQSSIcon("icoEXECUTE24").ToBitmap
    End Sub

#Region "Properties"
    Friend ReadOnly Property CurrPresets As ReportPresets.IS1100Presets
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

    Public Property CurrStatus As String
        Get
            Return _currStatus
        End Get

        Set(ByVal value As String)
            _currStatus = value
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

    Public Property CurrEndDate As DateTime
        Get
            Return _currEndDate
        End Get

        Set(ByVal value As DateTime)
            _currEndDate = value
        End Set
    End Property


    Public Property CurrStartDate As DateTime
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal value As DateTime)
            _currStartDate = value
        End Set
    End Property

    Public Property CurrReqNoFrom As String
        Get
            Return _currReqNoFrom
        End Get

        Set(ByVal value As String)
            _currReqNoFrom = value
        End Set
    End Property

    Public Property CurrReqNoTo As String
        Get
            Return _currReqNoTo
        End Get

        Set(ByVal value As String)
            _currReqNoTo = value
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

    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property

    Public ReadOnly Property SSManager As QSSStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    Public Property CurrReportReqParms As IS1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As IS1100RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#End Region

#Region "IDataForm"

    ''' <summary>
    ''' Restores the defaults: the global warehouse key, UserYear, empty ranges and sites, the first
    ''' item in each combo and both flags off. An exception in any step skips the remaining steps
    ''' without a message.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = UserYear
            txtReportTitle.Clear()

            qdtStartDate.Value = Date.Today
            qdtEndDate.Value = Date.Today
            ClearDatesOnForm(Me)

            txtOrderNoFrom.Clear()
            txtOrderNoTo.Clear()

            ' Selecting index 0 raises the report-type handler, so the date pickers are shown
            ' again.
            cmbReportType.SelectedIndex = 0
            cmbSortBy.SelectedIndex = 0

            ' The cast expects all ten txtSite_ boxes inside grpSites. A missing box throws here,
            ' and the Catch below absorbs it.
            For i As Integer = 1 To 10 Step 1
                CType(grpSites.Controls.Item("txtSite_" & i.ToString), Controls.QSSTextBox).Clear()
            Next i

            chkPrintSurcharge.Checked = False
            chkPageBreak.Checked = False

            cmbStatus.SelectedIndex = 0

            txtReportTitle.Focus()
        Catch ex As Exception

        End Try

    End Sub

    Public Overrides Sub CloseForm()
        Close()
    End Sub

    Public Overrides Sub CloseForm(caller As Object)
        Close()
    End Sub

    Public Overrides Function DeleteData() As Boolean
        Return False
    End Function

    Public Overrides Function DeleteData(data As Object) As Boolean
        Return False
    End Function

    Public Overrides Sub DisplayData()

    End Sub

    Public Overrides Sub DisplayData(data As Object)

    End Sub

    Public Overrides Sub DisplayData(data As Object, mode As DATA_FORM_MODE)

    End Sub

    Public Overrides Sub DisplayStatus(msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Copies the controls into the Curr properties and builds a new IS1100RequestParms from them.
    ''' Only the range that matches the report type is kept; the other pair is cleared.
    ''' </summary>
    Public Overrides Sub GetData()
        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text

        CurrReportType = GetSelectedListItemTag(cmbReportType)
        If CurrReportType = "1" Then
            CurrStartDate = qdtStartDate.DateOnScreen
            CurrEndDate = qdtEndDate.DateOnScreen
            CurrReqNoFrom = Nothing
            CurrReqNoTo = Nothing

        Else
            ' Nothing assigned to a DateTime gives its default value, the minimum date. These
            ' dates are not used when the type is not "1", because ToString writes the requisition
            ' numbers instead.
            CurrStartDate = Nothing
            CurrEndDate = Nothing
            CurrReqNoFrom = txtOrderNoFrom.Text
            CurrReqNoTo = txtOrderNoTo.Text
        End If

        CurrSortBy = GetSelectedListItemTag(cmbSortBy)
        CurrStatus = GetSelectedListItemTag(cmbStatus)

        ' SiteNumber is not passed, so the request carries the constructor default "0000".
        CurrReportReqParms = New IS1100RequestParms(UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle, CurrStartDate, CurrEndDate, CurrReqNoFrom, CurrReqNoTo, CurrReportType, CurrSortBy)
        With CurrReportReqParms
            .PageBreak = chkPageBreak.Checked
            .PrintSurcharge = chkPrintSurcharge.Checked

            ' Site box N fills array slot N-1, so txtSite_1 to txtSite_10 map to Sites(0) to
            ' Sites(9).
            For i As Integer = 1 To 10 Step 1
                .Sites(i - 1) = CType(grpSites.Controls("txtSite_" & i.ToString), Controls.QSSTextBox).Text
            Next i
            .Status = CurrStatus
        End With
    End Sub

    Public Overrides Sub GetData(parms As Object)
        GetData()
    End Sub

    Public Overrides Property HatchColor As Color

    ''' <summary>
    ''' ValidateData must run first, because it calls GetData. Without it, CurrReportReqParms would
    ''' be Nothing or left over from an earlier call. The response is kept for the job-script
    ''' viewer, and its IsOK is returned.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then Return False
        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)
        DisplayStatus(CurrReportRequestResponse.ToString())
        Return CurrReportRequestResponse.IsOK
    End Function

    Public Overrides Function SaveData(data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overrides Sub SetFormMode()

    End Sub

    Public Overrides Sub SetFormMode(mode As DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Normalises the numeric boxes, rejects duplicate site codes, captures the form with GetData,
    ''' then checks the required fields in a fixed order. The first failure shows a message, focuses
    ''' its control and returns False.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ValidateNumericValues(txtWarehouse, New EventArgs, 2)
        ValidateNumericValues(txtFY, New EventArgs, 2)

        For i As Integer = 1 To 10 Step 1
            ValidateNumericValues(CType(grpSites.Controls("txtSite_" & i.ToString), Controls.QSSTextBox), New EventArgs, 4)
        Next i
        ' The site boxes are passed to ShuffleCodes before CheckDuplicateCodes looks for repeated
        ' codes among all ten.
        ShuffleCodes(grpSites, txtSite_1, 10)
        If CheckDuplicateCodes(grpSites, txtSite_1, 10) Then
            DisplayStatus("Duplicate Site codes found")
            Return False
        End If

        ' The number boxes are visible only for the requisition-number report type, so they are
        ' normalised only in that case.
        If txtOrderNoFrom.Visible Then
            ValidateNumericValues(txtOrderNoFrom, New EventArgs, 6)
            ValidateNumericValues(txtOrderNoTo, New EventArgs, 6)
        End If

        ' From here on the checks read the freshly built request object and the Curr properties,
        ' not the controls.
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

            ' For the date report both dates must be set, and an end date equal to the start date
            ' is accepted.
            ElseIf .ReportType = "1" Then
                If isZeroDate(CurrStartDate) Then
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

            Else
                If String.IsNullOrEmpty(Trim(.ReqNoFrom)) Then
                    DisplayStatus("Please enter 'Req number from'")
                    txtOrderNoFrom.Focus()
                    Return False

                ElseIf String.IsNullOrEmpty(Trim(.ReqNoTo)) Then
                    DisplayStatus("Please enter 'Req number to'")
                    txtOrderNoTo.Focus()
                    Return False

                ElseIf Val(.ReqNoTo) < Val(.ReqNoFrom) Then
                    DisplayStatus("'Req number from' should be less than 'Req number to'")
                    txtOrderNoFrom.Focus()
                    Return False
                End If
            End If
        End With

        Return True
    End Function

    Public Overrides Function ValidateData(data As Object) As Boolean
        Return ValidateData()
    End Function

#End Region

#Region "IReportForm"
    Public Overrides Sub DisplayReportInfo(str As String)
        lblReportInfo.Text = str
    End Sub

#End Region

#Region "Handlers"
    ''' <summary>
    ''' Index -1, which occurs while the combo is cleared and refilled, is ignored. Index 0 shows
    ''' the date pickers; any other index shows the requisition-number boxes. Both branches clear
    ''' the values of both range types.
    ''' </summary>
    Private Sub cmbReportType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbReportType.SelectedIndexChanged
        With cmbReportType
            If .SelectedIndex < 0 Then Exit Sub
            If .SelectedIndex = 0 Then
                txtOrderNoFrom.Clear()
                txtOrderNoFrom.Visible = False
                txtOrderNoTo.Clear()
                txtOrderNoTo.Visible = False
                qdtStartDate.Visible = True
                qdtEndDate.Visible = True
                qdtStartDate.Style = QSSDatePickerStyle.Comboboxed
                qdtEndDate.Style = QSSDatePickerStyle.Comboboxed
                ClearDatesOnForm(Me)
                ' The same label introduces either range, so its text is switched to match the
                ' visible controls.
                Label2.Text = "Date from:"

            Else
                txtOrderNoFrom.Clear()
                txtOrderNoFrom.Visible = True
                txtOrderNoTo.Clear()
                txtOrderNoTo.Visible = True
                ClearDatesOnForm(Me)
                qdtStartDate.Visible = False
                qdtEndDate.Visible = False
                Label2.Text = "Requisition no from:"
            End If
        End With
    End Sub

    Private Sub txtWarehouse_Validated(sender As Object, e As System.EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    ''' <summary>
    ''' One handler serves all ten site boxes. Each edit normalises that box and then passes the
    ''' whole group to ShuffleCodes again.
    ''' </summary>
    Private Sub txtSite_1_Validated(sender As Object, e As System.EventArgs) Handles txtSite_10.Validated, txtSite_9.Validated, txtSite_8.Validated, txtSite_7.Validated, txtSite_6.Validated, txtSite_5.Validated, txtSite_4.Validated, txtSite_3.Validated, txtSite_2.Validated, txtSite_1.Validated
        ValidateNumericValues(sender, e, 4)
        ShuffleCodes(grpSites, txtSite_1, 10)
    End Sub

    Private Sub txtOrderNoFrom_Validated(sender As Object, e As System.EventArgs) Handles txtOrderNoFrom.Validated, txtOrderNoTo.Validated
        ValidateNumericValues(sender, e, 6)
    End Sub

#End Region

#Region "Toolbar and menu items"
    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Menu items and toolbar buttons are matched by Name. A tsm item and its tsb twin therefore
    ''' share one case and run the same action.
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSubmitJob.Click, tsmShowStatus.Click, tsmViewJobScript.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click, tsmPrintScreen.Click, tsmUndoChanges.Click, tsmReset.Click, tsmClose.Click, tsbSubmitJob.Click, tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click, tsbPrintScreen.Click, tsbUndoChanges.Click, tsbReset.Click

        If sender Is Nothing Then Exit Sub

        Dim senderItem As ToolStripItem = TryCast(sender, ToolStripItem)
        If senderItem Is Nothing Then Exit Sub

        Select Case senderItem.Name
            Case tsmSubmitJob.Name, tsbSubmitJob.Name
                SubmitJob(sender, e)

            Case tsmShowStatus.Name
                QSSGlobal.ShowStatus("Client server activity")
            Case tsmViewJobScript.Name

                If CurrReportRequestResponse Is Nothing Then
                    MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
                Else
                    frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                End If


            Case tsmRetainParameters.Name
                ' Retain-parameters and clear-on-exit cannot both be checked: checking either one
                ' unchecks the other. Unchecking one leaves the other as it is.
                tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                If tsmRetainParameters.Checked Then tsmClearOnExit.Checked = False

            Case tsmClearOnExit.Name
                tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                If tsmClearOnExit.Checked Then tsmRetainParameters.Checked = False

            Case tsmSaveReportPreset.Name, tsbSaveReportPreset.Name
                ' Saving a preset also switches off clear-on-exit.
                tsmClearOnExit.Checked = False
                SavePresets()

            Case tsmRetrieveReportPreset.Name, tsbRetrieveReportPreset.Name
                LoadPresets()

            Case tsmPrintScreen.Name, tsbPrintScreen.Name
                QSSFormPrinter.PrintForm(Me, True, True)
            Case tsmUndoChanges.Name, tsbUndoChanges.Name
                ClearForm()
            Case tsmReset.Name, tsbReset.Name
                ClearForm()
            Case tsmClose.Name
                CloseForm(Me)

            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors a toolbar button's Enabled state onto the menu item with the same name after the
    ''' three-character prefix, so tsbSubmitJob drives tsmSubmitJob.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSubmitJob.EnabledChanged, tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged
        If sender Is Nothing Then Exit Sub
        Dim mnuItem As ToolStripMenuItem = Nothing

        Dim senderItem As ToolStripButton = CType(sender, ToolStripButton)

        Dim menuItemName As String = "tsm" & senderItem.Name.Substring(3)

        For i As Integer = 0 To MenuStrip1.Items.Count - 1 Step 1
            Try
                ' Every top-level menu's drop-down list is searched by name. A top-level entry
                ' that is not a ToolStripMenuItem makes the cast throw, and that entry is skipped.
                mnuItem = CType(CType(MenuStrip1.Items.Item(i), ToolStripMenuItem).DropDownItems.Item(menuItemName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try

            If mnuItem IsNot Nothing Then mnuItem.Enabled = senderItem.Enabled
        Next i


    End Sub


#End Region

    Private Sub cmbSortBy_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSortBy.SelectedIndexChanged
        ' The page-break option only applies when the "2 - Issue No" sort is selected. GetData
        ' still sends the box's value when it is hidden.
        chkPageBreak.Visible = cmbSortBy.SelectedIndex = 1
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmIS1100_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Any key press clears the status message by setting it to Nothing.
    ''' </summary>
    Private Sub frmIS1100_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception

        End Try
    End Sub

#Region "Request Parms class"
    ''' <summary>
    ''' Holds one request's parameters and serialises them in ToString into the fixed-width record
    ''' that ReportLauncher sends.
    ''' </summary>
    Public Class IS1100RequestParms
        Implements IReportRequestParms

        Private _dist As String
        Private _FY As String
        ''' <summary>
        ''' Each request gets "0000" as its site number unless the constructor is given another
        ''' value.
        ''' </summary>
        Private _siteNumber As String = "0000"

        Private _streamFile As String = "IS1100ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _startDate As DateTime = QSSSystem.GUI.Controls.QSSDateTimePicker.ZERO_DATE
        Private _endDate As DateTime = QSSSystem.GUI.Controls.QSSDateTimePicker.ZERO_DATE
        Private _reqNoFrom As String
        Private _reqNoTo As String
        Private _reportType As String
        Private _sortBy As String
        ''' <summary>
        ''' Ten slots, indexes 0 to 9, matching the ten site boxes on the form.
        ''' </summary>
        Private _sites(9) As String
        Private _pageBreak As Boolean
        Private _printSurcharge As Boolean
        Private _status As String


        ''' <summary>
        ''' Space padding that fills the record out to SIZE; see ToString.
        ''' </summary>
        Private _rfu As String = Space(3868)

        ''' <summary>
        ''' The full record length, also used as the StringBuilder capacity in ToString.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

        ''' <summary>
        ''' The private parameterless constructor forces callers to use the full constructor below.
        ''' </summary>
        Private Sub New()
        End Sub

        Public Sub New(dist As String,
                       wareHouse As String,
                       fy As String,
                       reptTitle As String,
                       startDate As DateTime,
                       endDate As DateTime,
                       orderNoFrom As String,
                       orderNoTo As String,
                       reportType As String,
                       sortBy As String,
                       Optional siteNumber As String = "0000")
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            Me.ReportTitle = reptTitle
            Me.StartDate = startDate
            Me.EndDate = endDate
            Me.ReqNoFrom = orderNoFrom
            Me.ReqNoTo = orderNoTo
            Me.ReportType = reportType
            Me.SortBy = sortBy
            Me.SiteNumber = siteNumber
        End Sub

        ''' <summary>
        ''' Shadows hides Object.ToString rather than overriding it. Calls made through an
        ''' Object-typed reference still get the base text, not this record. The fields are appended
        ''' in a fixed order and at fixed widths, so their offsets depend on every earlier field
        ''' keeping its width.
        ''' </summary>
        Public Shadows Function ToString() As String Implements IReportRequestParms.ToString 'Required By Iparms
            Dim sb As New StringBuilder(SIZE)
            With sb
                ' Dist is filled to three characters with "0" characters, while the text fields
                ' below are filled with spaces.
                .Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
                .Append(getFullYear(Me.FY))
                ' SiteNumber is appended without padding. It must already be four characters wide,
                ' like the default "0000", for later fields to keep their offsets.
                .Append(Me.SiteNumber)
                .Append(GetFixedLengthString(Me.StreamFile, 30, " "c, True))
                .Append(GetFixedLengthString(Me.WareHouse, 2, " "c, True))
                ' Takes the third and fourth characters of the year from getFullYear, so the value
                ' must be at least four characters long or Substring throws.
                .Append(getFullYear(Me.FY).Substring(2, 2))
                .Append(GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
                ' Both branches take the same width when each MMDDYY date is six characters, which
                ' matches the two six-character requisition numbers. Fields after this point then
                ' stay at the same offset whichever report type is chosen.
                If Me.ReportType = "1" Then
                    .Append(getMMDDYYDateFromDate(Me.StartDate))
                    .Append(getMMDDYYDateFromDate(Me.EndDate))
                Else
                    .Append(GetFixedLengthString(Me.ReqNoFrom, 6, " "c, True))
                    .Append(GetFixedLengthString(Me.ReqNoTo, 6, " "c, True))
                End If
                .Append(GetFixedLengthString(Me.ReportType, 1, " "c, True))
                ' Each of the ten sites takes four characters, 40 in all, and empty slots are
                ' filled with spaces.
                For j As Integer = 0 To 9 Step 1
                    .Append(GetFixedLengthString(Me.Sites(j), 4, " "c, True))
                Next j
                .Append(GetFixedLengthString(Me.SortBy, 1, " "c, True))
                .Append(BooleanToHPYesNo(Me.PageBreak, False))
                .Append(BooleanToHPYesNo(Me.PrintSurcharge, False))
                .Append(GetFixedLengthString(Me.Status, 1, " "c, True))
                ' The fields before _rfu add up to 132 characters when the year is four characters
                ' and each flag is one. Adding the 3868 spaces gives the 4000 of SIZE.
                .Append(_rfu)
            End With
            Return sb.ToString
        End Function

        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(value As String)
                _dist = value
            End Set
        End Property

        Public Property PageBreak() As Boolean
            Get
                Return _pageBreak
            End Get
            Set(value As Boolean)
                _pageBreak = value
            End Set
        End Property

        Public Property PrintSurcharge() As Boolean
            Get
                Return _printSurcharge
            End Get
            Set(value As Boolean)
                _printSurcharge = value
            End Set
        End Property

        Public Property Sites As String()
            Get
                Return _sites
            End Get
            Set(value As String())
                _sites = value
            End Set
        End Property

        Public Property Status As String
            Get
                Return _status
            End Get
            Set(value As String)
                _status = value
            End Set
        End Property

        Public Property WareHouse() As String
            Get
                Return _wareHouse
            End Get
            Set(value As String)
                _wareHouse = value
            End Set
        End Property

        Public Property SortBy() As String
            Get
                Return _sortBy
            End Get
            Set(value As String)
                _sortBy = value
            End Set
        End Property

        Public Property EndDate() As Date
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

        Public Property ReportTitle() As String
            Get
                Return _reportTitle
            End Get
            Set(value As String)
                _reportTitle = value
            End Set
        End Property

        Public Property StartDate() As DateTime
            Get
                Return _startDate
            End Get
            Set(value As DateTime)
                _startDate = value
            End Set
        End Property

        Public Property ReqNoFrom() As String
            Get
                Return _reqNoFrom
            End Get
            Set(value As String)
                _reqNoFrom = value
            End Set
        End Property


        Public Property ReqNoTo() As String
            Get
                Return _reqNoTo
            End Get
            Set(value As String)
                _reqNoTo = value
            End Set
        End Property

        Public Property ReportType() As String
            Get
                Return _reportType
            End Get
            Set(value As String)
                _reportType = value
            End Set
        End Property

        Public Property SiteNumber() As String
            Get
                Return _siteNumber
            End Get
            Set(value As String)
                _siteNumber = value
            End Set
        End Property

        Public Property StreamFile() As String
            Get
                Return _streamFile
            End Get
            Set(value As String)
                _streamFile = value
            End Set
        End Property

    End Class
#End Region

End Class

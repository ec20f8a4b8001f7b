''' <summary>
''' A report-parameter form that collects a warehouse, fiscal year, title and sort order, checks
''' them, and sends them as one fixed-width request through ReportLauncher. SaveData calls
''' ValidateData, which calls GetData, which rebuilds CurrReportReqParms from the controls, so every
''' submit sends what is on screen at that moment. The nested SK1300RequestParms class serialises
''' those values into the request string. Most toolbar buttons and menu items share one click
''' handler that dispatches on the item's name. A second handler copies each button's Enabled state
''' to the menu item of the same suffix. Presets are stored and read under the key "SK1300" with
''' UserDiNo and "0001".
''' </summary>
Public Class frmSK1300
    Inherits VirtualReportForm

#Region " Private variables "

    Private _caller As Object
    ''' <summary>
    ''' Holds nothing until GetData runs. After that it is replaced on every GetData call, so it
    ''' always reflects the last read of the controls.
    ''' </summary>
    Private _currReportReqParms As SK1300RequestParms
    ''' <summary>
    ''' Assigned by SaveData after each request. It stays Nothing until the first submit, and the
    ''' JobScript menu checks for that before it opens the viewer.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse

    Private _currStartDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE

    Private _currWarehouse As String
    Private _currFY As String
    Private _currOrderNoFrom As String
    Private _currOrderNoTo As String

    Private _currReportTitle As String = Nothing
    Private _currSortBy As String
    ''' <summary>
    ''' Created in PeformStartupChores before anything that reports status. DisplayStatus goes
    ''' through this object, so status calls made before its creation would find Nothing.
    ''' </summary>
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    ''' <summary>
    ''' Taken once from the shared default presets and only exposed through CurrPresets. The load
    ''' and save routines below use the global bulk-tag store instead.
    ''' </summary>
    Private ReadOnly _currPresets As ReportPresets.SK1300Presets = ReportPresets.DefaultWarrantPresets.SK1300

#End Region

#Region " Constructors and destructors "

    ''' <summary>
    ''' Calls the base constructor, then InitializeComponent so the controls exist, then the startup
    ''' routine, which touches those controls.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Follows the same order as the other constructor, but without a reference node.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub

#End Region

#Region " Private routines "

    ''' <summary>
    ''' The order matters here. The status strip manager must exist before LoadPresets can report a
    ''' failure. PopulateReportTypes must fill the sort list before ClearForm sets SelectedIndex to
    ''' 0. LoadPresets runs last, so its saved values overwrite the defaults that ClearForm just
    ''' set.
    ''' </summary>
    Private Sub PeformStartupChores()

        SetupToolbarAndMenus()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.Standard)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.Normal, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.VIEW_MODE)
        ClearDatesOnForm(Me)
        PopulateReportTypes()
        ClearForm()

        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            LoadPresets()
        End If

    End Sub

    ''' <summary>
    ''' The tags "1" and "2" are what GetData reads back as SortBy, and they become the
    ''' one-character sort field in the request string. Index 0 maps to tag "1".
    ''' </summary>
    Private Sub PopulateReportTypes()

        With cmbSortBy
            .Clear()
            .AddItem("1 - Stock No", "1")
            .AddItem("2 - Stock Desc", "2")
            .SelectedIndex = 0

        End With
    End Sub

    ''' <summary>
    ''' On Error Resume Next stays active for the whole routine. After the Err check, any later
    ''' failing line is skipped silently, for example CInt on a non-numeric "cmbsb" value, and the
    ''' remaining fields still load. If no presets are found, the controls keep their current
    ''' values. A stored "cmbsb" of "1" selects "2 - Stock Desc".
    ''' </summary>
    Private Sub LoadPresets()
        On Error Resume Next
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "SK1300", TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            cmbSortBy.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            txtReportTitle.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The sort choice is stored as the combo index, not the tag, which matches how LoadPresets
    ''' restores it. The key arguments are the same as in LoadPresets, so a save followed by a
    ''' retrieve round-trips all four values.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue("cmbsb", cmbSortBy.SelectedIndex.ToString, False)
        __globalPreset.SaveBulkTags(__globalPresetSystem, "SK1300", TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()
    End Sub

    ''' <summary>
    ''' The submit button is disabled while the request runs. CentralEnabledChangedHandler mirrors
    ''' that to tsmSubmitJob. The button is re-enabled whatever SaveData returns, including when
    ''' validation fails.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As System.EventArgs)

        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True

    End Sub

    ''' <summary>
    ''' Menu items get the same icons as their matching toolbar buttons. Only the buttons get
    ''' tooltips.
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

#Region " Properties "

    Friend ReadOnly Property CurrPresets() As ReportPresets.SK1300Presets
        Get
            Return _currPresets
        End Get
    End Property

    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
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

    Public Property CurrSortBy() As String
        Get
            Return _currSortBy
        End Get
        Set(value As String)
            _currSortBy = value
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
    ''' Only GetData assigns this, so outside code can read the last built request but cannot
    ''' replace it.
    ''' </summary>
    Public Property CurrReportReqParms() As SK1300RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As SK1300RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#End Region

#Region " Overrides "

    ''' <summary>
    ''' Resets the warehouse to __GlobalWarehouse.Key, the FY to UserYear, the title to empty and
    ''' the sort order to the first entry. Any exception is swallowed, so a failure partway through
    ''' leaves the later controls unchanged. Both Undo and Reset route here.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear
            txtReportTitle.Clear()
            ClearDatesOnForm(Me)
            cmbSortBy.SelectedIndex = 0

            txtReportTitle.Focus()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Both CloseForm overloads just close this form. The caller argument of the other overload is
    ''' ignored.
    ''' </summary>
    Public Overrides Sub CloseForm()
        Close()
    End Sub

    Public Overloads Overrides Sub CloseForm(ByVal caller As Object)
        Close()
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
    ''' All status text passes through the status strip manager. The KeyPress handler passes Nothing
    ''' here to clear the message.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Copies the controls into the Curr* properties and builds a new request object from them. The
    ''' site number is fixed at "0000" and Dist comes from the logged-in UserDiNo. SortBy is the tag
    ''' of the selected combo item, not its display text.
    ''' </summary>
    Public Overrides Sub GetData()

        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text
        CurrSortBy = GetSelectedListItemTag(Me.cmbSortBy)
        CurrReportReqParms = New SK1300RequestParms(Dist:=TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo _
                                                   , WareHouse:=CurrWarehouse _
                                                  , FY:=CurrFY _
                                                  , reptTitle:=CurrReportTitle _
                                                  , SortBy:=CurrSortBy _
                                                  , SiteNumber:="0000")

    End Sub

    Public Overloads Overrides Sub GetData(ByVal parms As Object)
        GetData()
    End Sub

    Public Overrides Property HatchColor() As System.Drawing.Color
        Get
        End Get
        Set(ByVal value As System.Drawing.Color)
        End Set
    End Property

    ''' <summary>
    ''' ValidateData runs first and rebuilds the request from the controls. On failure it returns
    ''' False without contacting the server. Otherwise the response's ToString goes to the status
    ''' strip, and IsOK becomes the result.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then Return False

        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)
        DisplayStatus(CurrReportRequestResponse.ToString)
        Return CurrReportRequestResponse.IsOK
    End Function

    Public Overloads Overrides Function SaveData(ByVal data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overrides Sub SetFormMode()
    End Sub

    Public Overrides Sub SetFormMode(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
    End Sub

    ''' <summary>
    ''' Only the warehouse and fiscal year are required; the title and sort order are not checked. A
    ''' warehouse of "  " trims to "" and fails, which shows the message and focuses txtWarehouse.
    ''' The warehouse is checked first, so the FY message only appears once a warehouse is present.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        GetData()

        If String.IsNullOrEmpty(Trim(CurrWarehouse)) Then
            DisplayStatus("Please enter the warehouse number")
            txtWarehouse.Focus()
            Return False
        ElseIf String.IsNullOrEmpty(Trim(CurrFY)) Then
            DisplayStatus("Please enter the Fiscal year")
            txtFY.Focus()
            Return False
        End If

        Return True
    End Function

    Public Overloads Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return ValidateData()
    End Function

    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        lblReportInfo.Text = str
    End Sub

#End Region

#Region " Event handlers"

    ''' <summary>
    ''' One handler serves both boxes. Both values end up in two-character slots of the request
    ''' string.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.Validated, txtWarehouse.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    Private Sub txtOrderNoFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        ValidateNumericValues(sender, e, 6)
    End Sub

    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Select Case True takes the first Case whose substring appears in the item name, so the order
    ''' of the Cases decides ties. A name containing both "Submit" and "Status" would submit.
    ''' "tsbSaveReportPreset" matches "SaveReportPreset" before the "Print" or "Reset" checks are
    ''' reached. Contains is case-sensitive, so "Preset" does not match "Reset". Retain and
    ''' ClearOnExit behave as an exclusive pair. Checking one unchecks the other, but unchecking one
    ''' leaves the other as it was.
    ''' </summary>
    Private Sub CentralClickHandler(sender As Object, e As EventArgs) Handles tsbUndoChanges.Click _
                                             , tsmUndoChanges.Click _
                                             , tsbSaveReportPreset.Click _
                                             , tsmSaveReportPreset.Click _
                                             , tsbRetrieveReportPreset.Click _
                                             , tsmRetrieveReportPreset.Click _
                                             , tsbPrintScreen.Click _
                                             , tsmPrintScreen.Click _
                                             , tsbReset.Click _
                                             , tsmReset.Click _
                                             , tsmClearOnExit.Click _
                                             , tsmRetainParameters.Click _
                                             , tsmClose.Click _
                                             , tsmViewJobScript.Click _
                                             , tsmShowStatus.Click _
                                             , tsmSubmitJob.Click _
                                             , tsbSubmitJob.Click
        If sender Is Nothing Then Exit Sub
        Dim tsmi As ToolStripItem = TryCast(sender, ToolStripItem)
        If tsmi IsNot Nothing Then
            Dim itemName As String = tsmi.Name
            Select Case True
                Case itemName.Contains("Submit")
                    SubmitJob(sender, e)
                Case itemName.Contains("Status")
                    TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowStatus("Client server activity")
                Case itemName.Contains("JobScript")
                    If CurrReportRequestResponse IsNot Nothing Then
                        frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                    Else
                        MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
                    End If
                Case itemName.Contains("Retain")
                    tsmRetainParameters.Checked = Not (tsmRetainParameters.Checked)
                    If tsmRetainParameters.Checked Then
                        tsmClearOnExit.Checked = False
                    End If
                Case itemName.Contains("ClearOnExit")
                    tsmClearOnExit.Checked = Not (tsmClearOnExit.Checked)
                    If tsmClearOnExit.Checked Then
                        tsmRetainParameters.Checked = False
                    End If
                Case itemName.Contains("SaveReportPreset")
                    tsmClearOnExit.Checked = False
                    SavePresets()
                Case itemName.Contains("RetrieveReportPreset")
                    LoadPresets()
                Case itemName.Contains("Print")
                    TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
                Case itemName.Contains("Undo")
                    ClearForm()
                Case itemName.Contains("Reset")
                    ClearForm()
                Case itemName.Contains("Close")
                    CloseForm(Me)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The menu name is built by replacing the first three characters of the button name. For
    ''' example, "tsbSubmitJob" becomes "tsmSubmitJob". Each top-level menu's drop-down items are
    ''' searched by that key. A top-level item that is not a ToolStripMenuItem throws on the cast
    ''' and is skipped by Continue For. A key lookup that finds nothing returns Nothing, so no item
    ''' is changed for that menu.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) Handles tsbUndoChanges.EnabledChanged _
                                          , tsbSaveReportPreset.EnabledChanged _
                                          , tsbRetrieveReportPreset.EnabledChanged _
                                          , tsbPrintScreen.EnabledChanged _
                                          , tsbReset.EnabledChanged _
                                          , tsbSubmitJob.EnabledChanged
        If sender Is Nothing Then Exit Sub
        ' DirectCast requires the sender to be a ToolStripButton. Only buttons are wired to this
        ' handler.
        Dim tsb As ToolStripButton = DirectCast(sender, ToolStripButton)
        Dim targetItemName As String = String.Format("tsm{0}", tsb.Name.Substring(3))
        Dim targetItem As ToolStripMenuItem = Nothing

        For i As Integer = 0 To MenuStrip1.Items.Count - 1
            Try
                targetItem = DirectCast((DirectCast(MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(targetItemName)), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If targetItem IsNot Nothing Then
                targetItem.Enabled = tsb.Enabled
            End If
        Next
    End Sub

    ''' <summary>
    ''' Undo is hidden when the form loads. ClearForm is still reachable through Reset, which does
    ''' the same work.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmSK1300_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' A key press on the form clears the status message, so an old validation or submit message
    ''' disappears once the user starts typing.
    ''' </summary>
    Private Sub frmSK1300_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception

        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Builds the request payload for this report. ToString lays the values out at fixed widths in
    ''' a set order.
    ''' </summary>
    Public Class SK1300RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' Being private, this constructor forces outside code to go through the constructor that
        ''' sets every field.
        ''' </summary>
        Private Sub New()

        End Sub

        ''' <summary>
        ''' SiteNumber defaults to "0000", the same value the field starts with and the one GetData
        ''' passes explicitly.
        ''' </summary>
        Public Sub New(ByVal dist As String, _
                        ByVal wareHouse As String,
                        fy As String, _
                        reptTitle As String, _
                        sortBy As String, _
                        Optional ByVal siteNumber As String = "0000")
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            Me.ReportTitle = reptTitle
            Me.SortBy = sortBy
            Me.SiteNumber = siteNumber
        End Sub

        Private _dist As String
        Private _FY As String
        Private _siteNumber As String = "0000"
        ''' <summary>
        ''' Default stream-file name. ToString pads it to a 30-character slot.
        ''' </summary>
        Private _streamFile As String = "SK1300ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _sortBy As String
        ''' <summary>
        ''' Trailing filler. The other fields add up to 76 characters when getFullYear returns four
        ''' characters and SiteNumber has four: 3+4+4+30+2+2+30+1. With these 3924 spaces the record
        ''' then reaches 4000, matching SIZE.
        ''' </summary>
        Private _rfu As String = Space(3924)

        ''' <summary>
        ''' Fields are appended in this order: Dist (3, filled with '0'), full year, site number,
        ''' stream file (30), warehouse (2), FY (2), title (30), sort (1), then the filler. The full
        ''' year and site number are appended without fixed-length formatting, so a different length
        ''' would shift every later field. Dist "12" becomes three characters using '0' as the fill.
        ''' </summary>
        Public Function ToString() As String Implements IReportRequestParms.ToString
            Dim paramStr As New System.Text.StringBuilder(SK1300RequestParms.SIZE)
            With paramStr
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(getFullYear(FY))
                .Append(SiteNumber)
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(StreamFile, 30, " "c, True))
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(WareHouse, 2, " "c, True))
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(FY, 2, " "c, True))
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(ReportTitle, 30, " "c, True))
                .Append(TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(SortBy, 1, " "c, True))
                .Append(_rfu)

                Return .ToString
            End With
        End Function
        ''' <summary>
        ''' Used here only as the StringBuilder's starting capacity. ToString does not trim or pad
        ''' the result to this length.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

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

        Public Property SortBy() As String
            Get
                Return _sortBy
            End Get
            Set(ByVal Value As String)
                _sortBy = Value
            End Set
        End Property

        Public Property SiteNumber() As String
            Get
                Return _siteNumber
            End Get
            Set(ByVal Value As String)
                _siteNumber = Value
            End Set
        End Property

        ''' <summary>
        ''' Settable, so a caller can replace the default stream file before ToString is called. Its
        ''' value always goes into the 30-character slot.
        ''' </summary>
        Public Property StreamFile() As String
            Get
                Return _streamFile
            End Get
            Set(ByVal Value As String)
                _streamFile = Value
            End Set
        End Property

    End Class
End Class

' Collects a warehouse number and a report title, turns them into one fixed-width request record
' and sends it to the report launcher. A Submit click runs SubmitJob, then SaveData, then
' ValidateData, which calls GetData to rebuild the nested WL1100RequestParms from the text boxes
' before ReportLauncher.RequestReport receives it. The response is kept so the job-script menu
' item can show it later. Field values can be kept as presets under the key "WL1100", the user's
' UserDiNo and "0001". They are read at startup and saved on demand or at closing. Each menu
' item's enabled state follows the toolbar button of the same name.
Imports System.Data.Common
Imports System.Text

Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Interfaces
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' Keeps the last built request parameters and the last launcher response between a submit and a
''' later job-script request.
''' </summary>
Public Class frmWL1100
    Inherits VirtualReportForm

    ''' <summary>
    ''' Holds one WL1100 request and renders it through the interface's ToString as a single
    ''' fixed-width record of about SIZE characters.
    ''' </summary>
    Public Class WL1100RequestParms
        Implements IReportRequestParms

        Private _dist As String
        Private _FY As String
        ''' <summary>
        ''' Defaults to "0000" and is appended without padding, so its length shifts every field
        ''' after it.
        ''' </summary>
        Private _siteNumber As String = "0000"
        ''' <summary>
        ''' Fixed stream name, written into a 30-character field.
        ''' </summary>
        Private _streamFile As String = "WL1100ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        ''' <summary>
        ''' Trailing filler. With a four-character year and a four-character site number the record
        ''' totals 3+4+4+30+2+30+3927 = 4000, which equals SIZE.
        ''' </summary>
        Private _rfu As String = Space(3927)

        ''' <summary>
        ''' Record length used as the StringBuilder's starting capacity in ToString.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

        ''' <summary>
        ''' Private, so every instance must come through the parameterised constructor below.
        ''' </summary>
        Private Sub New()

        End Sub

        ''' <summary>
        ''' The site number is the only optional argument. The stream file always starts at its
        ''' field default.
        ''' </summary>
        Sub New(ByVal dist As String, ByVal wareHouse As String, ByVal fy As String, ByVal reptTitle As String, Optional ByVal siteNumber As String = "0000")
            Me.Dist = dist
            Me.FY = fy
            Me.WareHouse = wareHouse
            Me.ReportTitle = reptTitle
            Me.SiteNumber = siteNumber
        End Sub
        ''' <summary>
        ''' Declared Shadows and bound to IReportRequestParms.ToString, so callers holding the
        ''' interface or this class get the record, while a call through an Object reference reaches
        ''' Object.ToString.
        ''' </summary>
        Public Shadows Function ToString() As String Implements IReportRequestParms.ToString
            Dim sb As New StringBuilder(SIZE)

            ' District padded with '0' to width 3. The field order below is the record layout, so
            ' reordering these appends changes the record.
            sb.Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
            ' The year passes through getFullYear, so its width depends on that routine's result
            ' rather than on FY as typed.
            sb.Append(getFullYear(FY))
            sb.Append(Me.SiteNumber)
            sb.Append(CoreRoutines.GetFixedLengthString(Me.StreamFile, 30, " "c, True))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.WareHouse, 2, " "c, True))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
            ' Filler goes last so the meaningful fields keep fixed offsets from the start.
            sb.Append(_rfu)

            Return sb.ToString
        End Function

        Public Property Dist As String
            Get
                Return Me._dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property

        Public Property FY As String
            Get
                Return Me._FY
            End Get
            Set(ByVal value As String)
                _FY = value
            End Set
        End Property

        Public Property WareHouse As String
            Get
                Return Me._wareHouse
            End Get
            Set(ByVal value As String)
                _wareHouse = value
            End Set
        End Property

        Public Property ReportTitle As String
            Get
                Return Me._reportTitle
            End Get
            Set(ByVal value As String)
                _reportTitle = value
            End Set
        End Property

        Public Property SiteNumber As String
            Get
                Return Me._siteNumber
            End Get
            Set(ByVal value As String)
                Me._siteNumber = value
            End Set
        End Property

        Public Property StreamFile As String
            Get
                Return Me._streamFile
            End Get
            Set(ByVal value As String)
                _streamFile = value
            End Set
        End Property
    End Class

#Region "Custom objects, constants, enums, structures and classes"
#End Region

#Region "Constructors and declarations for forms"

    ''' <summary>
    ''' Both constructors run InitializeComponent before PeformStartupChores, because the chores set
    ''' images, text and focus on designer-created controls.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)

        ' This call is required by the Windows Form Designer
        InitializeComponent()

        PeformStartupChores()
    End Sub

    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        ' This call is required by the Windows Form Designer
        InitializeComponent()

        PeformStartupChores()
    End Sub

#End Region

#Region "Form-level methods: startup, cleanup and shutdown"
    ''' <summary>
    ''' Creates the status-strip manager that DisplayStatus needs, so no status message can be shown
    ''' before this runs.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()

        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, _
                                     True, _
                                     True, _
                                     False, _
                                     False, _
                                     False, _
                                     True, _
                                     True, _
                                     True, _
                                     TELTANOREnumerations.TELTANORStatusStripMode.HiLiteON, _
                                     TELTANOREnumerations.DATA_FORM_MODE.ActiveDiaryMode)

        ' Defaults are set first, so any preset values loaded next overwrite them.
        ClearForm()
        ' Presets load automatically only when the global save switch is on. Otherwise the user
        ' can still load them with Retrieve.
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then LoadPresets()
    End Sub
    Private Sub LoadPresets()
        ' Any failing statement is skipped and the next one runs, so a missing preset or tag
        ' leaves the current field values in place.
        On Error Resume Next

        ' These keys match SavePresets, so a saved preset is found again for the same user.
        Dim bRes As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "WL1100", TELTANORClass.UserDiNo, _
                           "0001")

        ' Fields change only when GetBulkTags reports success.
        If bRes Then


            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)

            txtWarehouse.Focus()
        End If
    End Sub

    Private Sub SavePresets()
        ' Uses the same tag names, "wh" and "title", that LoadPresets reads back.
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)

        __globalPreset.SaveBulkTags(__globalPresetSystem, "WL1100", TELTANORClass.UserDiNo, _
                                    "0001")
    End Sub
    Private Sub ClearPresets()

    End Sub

    ''' <summary>
    ''' The button is disabled while the request runs so a second click cannot resubmit. The change
    ''' also raises EnabledChanged, which mirrors the state to tsmSubmitJob. It is re-enabled
    ''' whatever SaveData returns.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As System.EventArgs)
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()

        tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Each toolbar button and its menu twin get the same icon. The shortcut keys appear only as
    ''' tooltip text here.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        tsbSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsbSaveReportPreset.ToolTipText = "Save report preset" & " [Ctrl+A]"
        tsbRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset" & " [Ctrl+T]"
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen" & " [F11]"
        tsbUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        tsbUndoChanges.ToolTipText = "Undo changes" & " [Ctrl+U]"
        tsbReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsbReset.ToolTipText = "Reset back to defaults" & " [Ctrl+R]"
        tsbSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tsbSubmitJob.ToolTipText = "Submit job" & " [Ctrl+S]"

        tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
    End Sub

#End Region

#Region "Class data routines: parameters, components, resources"

    Private _caller As Object
    Private _currReportReqParms As WL1100RequestParms
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Private _currFY As String = TELTANORClass.UserYear
    Private _currWarehouse As String
    Private _currReportTitle As String = Nothing
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Read at closing to decide whether the current fields are saved as presets.
    ''' </summary>
    Private ReadOnly _currPresets As ReportPresets.WL1100Presets = ReportPresets.DefaultWarrantPresets.WL1100

    Friend ReadOnly Property CurrPresets As ReportPresets.WL1100Presets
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

    Public Property Caller As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property

    Public ReadOnly Property SSManager As TELTANORStatusStripManager
        Get
            Return Me._SSManager
        End Get
    End Property

    Public Property CurrReportReqParms As WL1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As WL1100RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#End Region

#Region "Control overrides and common methods"
    ''' <summary>
    ''' Used for startup, Undo and Reset alike. The warehouse goes back to the global warehouse key
    ''' and the title is emptied. Exceptions are swallowed, so clearing cannot stop form
    ''' construction.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            Me.txtWarehouse.Text = __GlobalWarehouse.Key
            Me.txtReportTitle.Clear()

            txtReportTitle.Focus()
        Catch ex As System.Exception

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

    Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Depends on _SSManager, which PeformStartupChores creates.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Rebuilds CurrReportReqParms on every call from the current text. The district comes from
    ''' TELTANORClass.UserDiNo rather than from a field on the form.
    ''' </summary>
    Public Overrides Sub GetData()
        CurrWarehouse = Me.txtWarehouse.Text
        CurrReportTitle = Me.txtReportTitle.Text
        ' The fiscal year is taken from TELTANORClass.UserYear, and the site number is fixed at
        ' "0000".
        CurrReportReqParms = New frmWL1100.WL1100RequestParms(TELTANORClass.UserDiNo, CurrWarehouse, TELTANORClass.UserYear, CurrReportTitle, "0000")

        Dim s = CurrReportReqParms
    End Sub

    Public Overrides Sub GetData(ByVal parms As Object)
        GetData()
    End Sub

    Public Overrides Property HatchColor As System.Drawing.Color
        Get

        End Get
        Set(ByVal value As System.Drawing.Color)

        End Set
    End Property

    ''' <summary>
    ''' ValidateData calls GetData, so the parameters sent always reflect the text boxes at submit
    ''' time. The response is stored even when it is not OK, and its text is shown in the status
    ''' strip.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Me.ValidateData() = False Then Return False

        CurrReportRequestResponse = ReportLauncher.RequestReport(_MySocketProxy, CurrReportReqParms)
        DisplayStatus(CurrReportRequestResponse.ToString)

        Return CurrReportRequestResponse.IsOK
    End Function

    Public Overrides Function SaveData(ByVal data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overrides Sub SetFormMode()

    End Sub

    Public Overrides Sub SetFormMode(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Makes the same numeric call as txtWarehouse_Validated, so the check applies even if focus
    ''' never left the warehouse box.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        VirtualReportForm.ValidateNumericValues(Me.txtWarehouse, New EventArgs, 2)
        GetData()

        ' A warehouse of "  " trims to "" and fails with a prompt and focus on the box. An empty
        ' title is accepted.
        If String.IsNullOrEmpty(Trim(CurrWarehouse)) Then
            DisplayStatus("Please enter the warehouse number")
            Me.txtWarehouse.Focus()
            Return False
        Else
            Return True
        End If

    End Function

    Public Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return ValidateData()
    End Function
    Public Overrides Sub DisplayReportInfo(str As String)
        lblReportInfo.Text = str
    End Sub

#End Region

#Region "Control event handlers"
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated
        VirtualReportForm.ValidateNumericValues(sender, e, 2)
    End Sub
    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Dispatches on substrings of the clicked item's name. The first test that matches wins, and
    ''' the tests are case-sensitive; for example, "tsmClearOnExit" fails the Submit, Status,
    ''' JobScript and Retain tests and is caught by ClearOnExit.
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tsbSubmitJob.Click, tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click, tsbPrintScreen.Click, tsbUndoChanges.Click, _
       tsbReset.Click, tsmSubmitJob.Click, tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click, tsmPrintScreen.Click, tsmUndoChanges.Click, tsmReset.Click, _
        tsmShowStatus.Click, tsmViewJobScript.Click, tsmClose.Click, tsmRetainParameters.Click, tsmClearOnExit.Click

        If sender Is Nothing Then Exit Sub

        ' Only ToolStripItem senders carry the Name used for dispatch. Anything else is ignored.
        Dim item As ToolStripItem = TryCast(sender, ToolStripItem)
        If item Is Nothing Then Exit Sub

        Dim itemName As String = item.Name

        If itemName.Contains("Submit") Then
            SubmitJob(sender, e)
        ElseIf itemName.Contains("Status") Then
            TELTANORGlobal.ShowStatus("Client server activity")
        ElseIf itemName.Contains("JobScript") Then
            ' The job number and script info exist only after at least one submit has stored a
            ' response.
            If Not Me.CurrReportRequestResponse Is Nothing Then
                frmJobScriptViewer.DisplayJobScript(Me, Me.CurrReportRequestResponse.JobNumber, Me.CurrReportRequestResponse.JobScriptInfo)
            Else
                MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
            End If
        ElseIf itemName.Contains("Retain") Then
            ' Retain and ClearOnExit are mutually exclusive. Checking one unchecks the other,
            ' while unchecking one leaves the other unchanged.
            Me.tsmRetainParameters.Checked = Not Me.tsmRetainParameters.Checked
            If Me.tsmRetainParameters.Checked Then Me.tsmClearOnExit.Checked = False
        ElseIf itemName.Contains("ClearOnExit") Then
            Me.tsmClearOnExit.Checked = Not Me.tsmClearOnExit.Checked
            If Me.tsmClearOnExit.Checked Then Me.tsmRetainParameters.Checked = False
        ElseIf itemName.Contains("SaveReportPreset") Then
            ' Saving a preset also turns off ClearOnExit.
            Me.tsmClearOnExit.Checked = False
            SavePresets()
        ElseIf itemName.Contains("RetrieveReportPreset") Then
            LoadPresets()
        ElseIf itemName.Contains("Print") Then
            TELTANORFormPrinter.PrintForm(Me, True, True)
        ElseIf itemName.Contains("Undo") Then
            ClearForm()
        ElseIf itemName.Contains("Reset") Then
            ClearForm()
        ElseIf itemName.Contains("Close") Then
            CloseForm(Me)
        End If

    End Sub
    ''' <summary>
    ''' Keeps each menu item's enabled state in step with its toolbar button by name: "tsbSubmitJob"
    ''' drops its three-character prefix and becomes "tsmSubmitJob".
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) _
       Handles tsbSubmitJob.EnabledChanged, tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbPrintScreen.EnabledChanged, _
       tsbUndoChanges.EnabledChanged, _
       tsbReset.EnabledChanged


        Dim toolBut As System.Windows.Forms.ToolStripButton
        Dim str As String

        If sender Is Nothing Then Exit Sub

        toolBut = CType(sender, ToolStripButton)

        str = "tsm" & toolBut.Name.Substring(3)

        Dim menu As ToolStripMenuItem = Nothing

        ' Searches every top-level menu, because the matching item may sit under any of them.
        For ic As Integer = 0 To MenuStrip1.Items.Count - 1
            Try
                ' The DirectCast throws for top-level items that are not ToolStripMenuItem. Those
                ' are skipped, while a menu with no item under that key yields Nothing.
                menu = CType(DirectCast(MenuStrip1.Items(ic), ToolStripMenuItem).DropDownItems.Item(str), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try


            If Not menu Is Nothing Then
                menu.Enabled = toolBut.Enabled
            End If
        Next
    End Sub
    ''' <summary>
    ''' Undo is hidden on both the toolbar and the menu, but CentralClickHandler still handles its
    ''' clicks.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.tsmUndoChanges.Visible = False
            Me.tsbUndoChanges.Visible = False
        Catch ex As System.Exception

        End Try

    End Sub

    ''' <summary>
    ''' Presets are saved before the ClearOnExit check runs, so both steps can happen on one close.
    ''' </summary>
    Private Sub frmWL1100_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CurrPresets.RetainPresets Then SavePresets()
        If tsmClearOnExit.Checked Then ClearPresets()
    End Sub

    Private Sub frmWL1100_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Any key press on the form clears the status message set by the last action.
            DisplayStatus(Nothing)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Focus calls made during construction happen before the form is visible, so focus is set on
    ''' the title again once the form is shown.
    ''' </summary>
    Private Sub frmWL1100_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Me.txtReportTitle.Focus()
        Catch ex As System.Exception

        End Try
    End Sub
#End Region


End Class

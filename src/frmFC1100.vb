' Collects a warehouse number, fiscal year and report title, checks them, packs them into a
' fixed-width request record and sends it through ReportLauncher. Both constructors run
' InitializeComponent and then the startup chores: toolbar icons, the status strip, default field
' values and, when global saving is active, stored presets. Toolbar buttons and menu items share
' one click handler that routes on item names. Submitting runs SaveData, then ValidateData, then
' GetData, which rebuilds CurrReportReqParms just before the request is sent. The response is kept
' so the job script viewer can show it later.
Option Explicit On
Option Strict On

Imports QSSSystem.ConstantsAndStructures
Imports QSSSystem.GUI.Controls
Imports QSSSystem.QSSNetBase

Imports System.Text

Public Class frmFC1100
    Inherits VirtualReportForm

    Public Sub New(caller As Object, referenceNode As LinkNode, reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)
        InitializeComponent()
        ' Runs after InitializeComponent because the startup chores set images, text and focus on
        ' designer-created controls.
        PeformStartupChores()
    End Sub

    Public Sub New(caller As Object, reportReq As ReportRequest)
        MyBase.New(caller, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub

    ' perform form local startup chores
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()

        ' Writes the backing field of the read-only SSManager property; it must exist before
        ' ClearForm or any DisplayStatus call, since DisplayStatus dereferences SSManager.
        _SSManager = New QSSStatusStripManager(Me)
        SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, QSSEnumerations.QSSStatusStripMode.General, QSSEnumerations.DATA_FORM_MODE.EditAddMode)
        ClearForm()

        'check to see if we need to load any presets
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then LoadPresets()
    End Sub

    Private Sub LoadPresets()

        ' With Resume Next, a failure in GetBulkTags only sets Err, which is checked right after;
        ' failures in the assignments further down are passed over and the next line runs.
        On Error Resume Next

        ' Presets are keyed by the "FC1100" name, the user's district and "0001"; SavePresets
        ' writes under the same key.
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "FC1100", QSSClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", QSSClass.UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)

            txtWarehouse.Focus()
        End If
    End Sub

    Private Sub SavePresets()
        ' The tag names "wh", "fy" and "title" must stay in step with the ones LoadPresets reads,
        ' or saved values will not come back.
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        __globalPreset.SaveBulkTags(__globalPresetSystem, "FC1100", QSSClass.UserDiNo, "0001")
    End Sub


    Private Sub ClearPresets()

    End Sub


    Private Sub SubmitJob(sender As Object, e As EventArgs)
        ' Disabling the button fires CentralEnabledChangedHandler, so tsmSubmitJob is greyed as
        ' well while the request runs. The result of SaveData is not checked, and the button is
        ' re-enabled either way.
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub

    Private Sub SetupToolbarAndMenus()

        'Setup images for Toolbar Buttons
        tsbSaveReportPreset.Image = QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap
        tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"

        tsbRetrieveReportPreset.Image = QSSGlobal.GetQSSIcon("icoOPEN24").ToBitmap
        tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"

        tsbPrintScreen.Image = QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen [F11]"

        tsbUndoChanges.Image = QSSGlobal.GetQSSIcon("icoUNDO24").ToBitmap
        tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"


        tsbReset.Image = QSSGlobal.GetQSSIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"


        tsbSubmitJob.Image = QSSGlobal.GetQSSIcon("icoEXECUTE24").ToBitmap
        tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        tsmSaveReportPreset.Image = QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap
        tsmRetrieveReportPreset.Image = QSSGlobal.GetQSSIcon("icoOPEN24").ToBitmap
        tsmPrintScreen.Image = QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        tsmUndoChanges.Image = QSSGlobal.GetQSSIcon("icoUNDO24").ToBitmap
        tsmReset.Image = QSSGlobal.GetQSSIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmSubmitJob.Image = QSSGlobal.GetQSSIcon("icoEXECUTE24").ToBitmap
    End Sub

    Friend ReadOnly Property CurrPresets As ReportPresets.FC1100Presets = ReportPresets.DefaultWarrantPresets.FC1100

    Public Property CurrReportRequestResponse As ReportLauncher.ReportRequestResponse

    Public Property CurrWarehouse As String
    Public Property CurrFY As String = QSSClass.UserYear
    Public Property CurrReportTitle As String = Nothing

    Private _caller As Object
    Public Property Caller As Object
        Get
            Return _caller
        End Get
        Private Set(value As Object)
            _caller = value
        End Set
    End Property

    Public ReadOnly Property SSManager As QSSStatusStripManager

    Private _currReportReqParms As FC1100RequestParms
    Public Property CurrReportReqParms As FC1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(value As FC1100RequestParms)
            _currReportReqParms = value
        End Set
    End Property

    Public Overrides Sub ClearForm()
        Try
            ' The default warehouse here comes from __GlobalWarehouse.Key, while LoadPresets
            ' passes __GlobalWarehouse.WhNo for the "wh" tag.
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = QSSClass.UserYear
            txtReportTitle.Clear()
            txtReportTitle.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub CloseForm(caller As Object)
        Me.Close()
    End Sub

    Public Overrides Function DeleteData() As Boolean

    End Function

    Public Overrides Function DeleteData(data As Object) As Boolean

    End Function

    Public Overrides Sub DisplayData()

    End Sub

    Public Overrides Sub DisplayData(data As Object)

    End Sub

    Public Overrides Sub DisplayData(data As Object, mode As QSSEnumerations.DATA_FORM_MODE)

    End Sub

    Public Overrides Sub DisplayStatus(msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    Public Overrides Sub GetData()

        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text
        ' A new parameter object is built on each call, so the request always reflects the current
        ' text box contents; "0000" is passed explicitly as the site number.
        CurrReportReqParms = New FC1100RequestParms(QSSClass.UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle, "0000")
    End Sub

    Public Overrides Sub GetData(parms As Object)
        GetData()
    End Sub

    Public Overrides Property HatchColor As Color

    Public Overrides Function SaveData() As Boolean

        ' ValidateData calls GetData, so by the time RequestReport runs CurrReportReqParms has
        ' been rebuilt from the form; skipping validation would send stale parameters, or Nothing
        ' on a first submit.
        If Not ValidateData() Then Return False

        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)
        ' The response's text is shown in the status strip whether or not IsOK is true.
        DisplayStatus(CurrReportRequestResponse.ToString)
        Return CurrReportRequestResponse.IsOK
    End Function

    Public Overrides Function SaveData(data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overrides Sub SetFormMode()

    End Sub

    Public Overrides Sub SetFormMode(mode As QSSEnumerations.DATA_FORM_MODE)

    End Sub

    Public Overrides Function ValidateData() As Boolean
        ' Runs the same check the Validated handler applies, for values that have not yet been
        ' through a focus change.
        ValidateNumericValues(txtWarehouse, New EventArgs, 2)
        ValidateNumericValues(txtFY, New EventArgs, 2)

        GetData()
        ' Trim turns Nothing into an empty string, so a missing or all-blank entry fails. The
        ' warehouse is checked first, so only one message and one focus move happen per attempt.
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

    Public Overrides Function ValidateData(data As Object) As Boolean
        Return ValidateData()
    End Function

    Public Overrides Sub DisplayReportInfo(str As String)
        lblReportInfo.Text = str
    End Sub

#Region "   EVENT Procedures"
    ''' <summary>
    ''' Handles both txtWarehouse and txtFY, using the same width argument as ValidateData.
    ''' </summary>
    Private Sub txtWarehouse_Validated(sender As Object, e As EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter
        Try
            ' Moving focus to the toolstrip when the pointer arrives takes it away from the active
            ' text box before a toolbar click.
            tsMain.Focus()
        Catch ex As Exception
        End Try
    End Sub


    Private Sub CentralClickHandler(sender As Object, e As EventArgs) Handles tsbSubmitJob.Click, tsmSubmitJob.Click, tsbPrintScreen.Click, tsmPrintScreen.Click, tsbReset.Click, tsmReset.Click, tsmClose.Click, tsmShowStatus.Click, tsbSaveReportPreset.Click, tsmSaveReportPreset.Click, tsbRetrieveReportPreset.Click, tsmRetrieveReportPreset.Click, tsmViewJobScript.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, tsmUndoChanges.Click, tsbUndoChanges.Click
        If sender Is Nothing Then Return

        Dim b As ToolStripItem = TryCast(sender, ToolStripItem)
        If b Is Nothing Then Return

        Dim itemName As String = b.Name
        ' Routing uses case-sensitive substring tests, and the first match wins. For example,
        ' "tsmSaveReportPreset" fails the Submit, Status, JobScript, Retain and ClearOnExit tests
        ' before matching "SaveReportPreset". Renaming an item can silently send it to another
        ' branch or to none.
        If itemName.Contains("Submit") Then
            SubmitJob(sender, e)
        ElseIf itemName.Contains("Status") Then
            QSSGlobal.ShowStatus("Client server activity")
        ElseIf itemName.Contains("JobScript") Then
            ' A job script exists only after at least one submit has stored a response.
            If (CurrReportRequestResponse IsNot Nothing) Then
                frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
            Else
                MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
            End If
        ElseIf itemName.Contains("Retain") Then
            ' Retain and ClearOnExit are kept mutually exclusive: checking one unchecks the other,
            ' while unchecking one leaves the other as it is.
            tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
            If tsmRetainParameters.Checked = True Then tsmClearOnExit.Checked = False
        ElseIf itemName.Contains("ClearOnExit") Then
            tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
            If tsmClearOnExit.Checked = True Then tsmRetainParameters.Checked = False
        ElseIf itemName.Contains("SaveReportPreset") Then
            ' Saving a preset also turns off ClearOnExit before the values are written.
            tsmClearOnExit.Checked = False
            SavePresets()
        ElseIf itemName.Contains("RetrieveReportPreset") Then
            LoadPresets()
        ElseIf itemName.Contains("Print") Then
            QSSFormPrinter.PrintForm(Me, True, True)
        ElseIf itemName.Contains("Undo") Then
            ClearForm()
        ElseIf itemName.Contains("Reset") Then
            ClearForm()
        ElseIf itemName.Contains("Close") Then
            Me.CloseForm(Me)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors each button's Enabled state onto the menu item whose name has the same suffix. For
    ''' example, "tsbSubmitJob" becomes "tsmSubmitJob", which is looked up in the drop-down of every
    ''' top-level MenuStrip1 item.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) Handles tsbSubmitJob.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbReset.EnabledChanged, tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbUndoChanges.EnabledChanged
        If sender Is Nothing Then Return
        ' CType throws if the sender is not a ToolStripButton; every event listed here comes from
        ' a tsb button.
        Dim b As ToolStripButton = CType(sender, ToolStripButton)
        Dim s As String = "tsm" & b.Name.Substring(3)
        Dim a As ToolStripMenuItem = Nothing
        For i As Integer = 0 To MenuStrip1.Items.Count - 1
            Try
                ' A top-level item that is not a ToolStripMenuItem makes the cast throw, and that
                ' item is skipped. The string indexer gives Nothing when no drop-down item has
                ' that name, which the next test catches.
                a = CType(CType(MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems.Item(s), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If a Is Nothing Then Continue For
            a.Enabled = b.Enabled
        Next i
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Undo is hidden at load even though the click handler still routes it to ClearForm.
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmFC1100_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub


    Private Sub frmFC1100_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Any key press clears the status message, so old validation or request text does not
            ' linger while the user types.
            DisplayStatus(Nothing)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmFC1100_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Puts the caret in the title box once the form is visible, the same field ClearForm
            ' focuses.
            txtReportTitle.Focus()
        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Holds one report request and turns it into the fixed-width record sent through
    ''' ReportLauncher.
    ''' </summary>
    Public Class FC1100RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' The private parameterless constructor means callers must supply district, warehouse,
        ''' year and title.
        ''' </summary>
        Private Sub New()
        End Sub

        Public Sub New(dist As String, wareHouse As String, fy As String, reptTitle As String, Optional siteNumber As String = "0000")
            Me.Dist = dist
            Me.FY = fy
            Me.WareHouse = wareHouse
            Me.ReportTitle = reptTitle
            Me.SiteNumber = siteNumber
        End Sub

        ''' <summary>
        ''' Layout: district zero-filled to 3, the full year from getFullYear, the site number
        ''' unpadded, the stream file padded to 30, warehouse 2, the two-character year 2, title 30,
        ''' and then 3925 filler spaces. With a four-character full year and the default "0000"
        ''' site, that is 3+4+4+30+2+2+30+3925 = 4000, the same as SIZE. A site number of any other
        ''' length shifts every later field.
        ''' </summary>
        Public Function ToString() As String Implements IReportRequestParms.ToString
            ' SIZE is only the builder's starting capacity; it does not cap or pad the result.
            Dim builder As StringBuilder = New StringBuilder(FC1100RequestParms.SIZE)

            builder.Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
            builder.Append(getFullYear(Me.FY))
            builder.Append(Me.SiteNumber)
            builder.Append(CoreRoutines.GetFixedLengthString(Me.StreamFile, 30, " "c, True))
            builder.Append(CoreRoutines.GetFixedLengthString(Me.WareHouse, 2, " "c, True))
            builder.Append(CoreRoutines.GetFixedLengthString(Me.FY, 2, " "c, True))
            builder.Append(CoreRoutines.GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
            builder.Append(Me._rfu)

            Return builder.ToString
        End Function

        Public Property Dist As String

        Public Property FY As String

        Public Property WareHouse As String

        Public Property SiteNumber As String = "0000"

        ''' <summary>
        ''' The stream file name is written padded to 30 characters by ToString.
        ''' </summary>
        Public Property StreamFile As String = "FC1100ST.!PJSTR.!PACT"

        Public Property ReportTitle As String = Nothing

        Public Shared ReadOnly SIZE As Integer = 4000

        ''' <summary>
        ''' Filler that takes the record from its 75 data characters up to the 4000 given by SIZE.
        ''' </summary>
        Private _rfu As String = Space(3925)
    End Class

End Class

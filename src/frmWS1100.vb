' Collects a warehouse, fiscal year and report title, checks them, and submits them as a
' fixed-width request record through ReportLauncher. Submission runs SubmitJob, then SaveData,
' ValidateData and GetData; GetData builds a fresh WS1100RequestParms whose ToString produces the
' record. The response is kept in CurrReportRequestResponse so the job-script viewer can use it
' later. Toolbar and menu clicks all reach CentralClickHandler, which dispatches by item name.
' Presets round-trip through __globalPreset bulk tags stored under "WS1100", the user's district
' number and "0001".
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase

Public Class frmWS1100
    Inherits VirtualReportForm

    ''' <summary>
    ''' Builds the request as a positional record with no delimiters, so each field's width and
    ''' order decide where the next field starts. The fixed fields other than the expanded year add
    ''' up to 3996 characters (3+4+30+2+2+30+3925), so a four-character year makes the record
    ''' exactly SIZE long.
    ''' </summary>
    Public Class WS1100RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' Only used as the StringBuilder's starting capacity; ToString never checks the length
        ''' against it.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000
        Private _dist As String
        Private _FY As String
        ''' <summary>
        ''' Appended without padding, so a value that is not four characters long shifts every later
        ''' field.
        ''' </summary>
        Private _siteNumber As String = "0000"
        Private _streamFile As String = "WS1100ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        ''' <summary>
        ''' Reserved trailing padding that fills out the record after the title.
        ''' </summary>
        Private _rfu As String = Space(3925)
        ''' <summary>
        ''' Private, so callers cannot create parameters without supplying the district, warehouse,
        ''' year and title.
        ''' </summary>
        Private Sub New()
            'NOP
        End Sub
        Public Sub New(dist As String, wareHouse As String, fy As String, reptTitle As String, Optional siteNumber As String = "0000")
            Me.Dist = dist
            Me.FY = fy
            Me.WareHouse = wareHouse
            Me.ReportTitle = reptTitle
            Me.SiteNumber = siteNumber

        End Sub
        ''' <summary>
        ''' The fiscal year goes into the record twice: first in the form getFullYear returns, then
        ''' as the raw two-character text after the warehouse.
        ''' </summary>
        Public Function ToString() As String Implements IReportRequestParms.ToString
            Dim sb As New System.Text.StringBuilder(SIZE)
            ' District is forced to three characters with '0' as the fill character.
            sb.Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
            sb.Append(getFullYear(Me.FY)) 'FY
            ' Appended exactly as stored, unlike the other fields, which are fixed to a width.
            sb.Append(Me.SiteNumber)
            sb.Append(CoreRoutines.GetFixedLengthString(Me.StreamFile, 30, " "c, True))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.WareHouse, 2, " "c, True))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.FY, 2, " "c, True))
            sb.Append(CoreRoutines.GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
            sb.Append(_rfu)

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
        Public Property FY() As String
            Get
                Return _FY
            End Get
            Set(value As String)
                _FY = value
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

        Public Property ReportTitle As String
            Get
                Return _reportTitle
            End Get
            Set(value As String)
                _reportTitle = value
            End Set
        End Property
        Public Property SiteNumber As String
            Get
                Return _siteNumber
            End Get
            Set(value As String)
                _siteNumber = value
            End Set
        End Property
        Public Property StreamFile As String
            Get
                Return _streamFile
            End Get
            Set(value As String)
                _streamFile = value
            End Set
        End Property
    End Class

    Property CurrReportRequestResponse As ReportLauncher.ReportRequestResponse
    Property CurrWarehouse As String
    ''' <summary>
    ''' Initialised from the user's year when the form is built, and overwritten by GetData on each
    ''' submit.
    ''' </summary>
    Property CurrFY As String = TELTANORClass.UserYear
    Property CurrReportTitle As String = Nothing

    Property Caller() As Object
        Private Set(value As Object)
            _caller = value
        End Set
        Get
            Return _caller
        End Get
    End Property

    ReadOnly Property SSManager As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    Property CurrReportReqParms As WS1100RequestParms
        Private Set(value As WS1100RequestParms)
            _currReportReqParms = value
        End Set
        Get
            Return _currReportReqParms
        End Get
    End Property
    ''' <summary>
    ''' Returns the WS1100 entry of the default presets, bound once when the form is constructed.
    ''' </summary>
    Friend ReadOnly Property CurrPresets As ReportPresets.WS1100Presets
        Get
            Return _currPresets
        End Get
    End Property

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
    ''' SSManager has to exist before LoadPresets runs, because a failed load reports through
    ''' DisplayStatus, which goes through SSManager.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.MODELESS, _
                                    TELTANOREnumerations.DATA_FORM_MODE.EditAddMode)
        ClearForm()
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then LoadPresets()
    End Sub

    Private Sub LoadPresets()
        ' With Resume Next, errors do not stop the method. Err.Number is checked only after
        ' GetBulkTags; any failure while filling the text boxes afterwards is passed over
        ' silently.
        On Error Resume Next
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "WS1100", TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        ' When no stored tags are found, the defaults set by ClearForm stay in place.
        If found Then


            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWareHouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORClass.UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)


            txtWarehouse.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Writes under the same "WS1100", district and "0001" keys that LoadPresets reads, so a saved
    ''' preset can be retrieved later.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        __globalPreset.SaveBulkTags(__globalPresetSystem, "WS1100", TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()

    End Sub

    ''' <summary>
    ''' Disabling the button also raises EnabledChanged, which disables the matching tsmSubmitJob
    ''' menu item while SaveData runs. The button is re-enabled whether or not the submit succeeded.
    ''' </summary>
    Private Sub SubmitJob(sender As Object, e As EventArgs)
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True
    End Sub
    Private Sub SetupToolbarAndMenus()
        tsbSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"
        tsbRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen [F11]"
        tsbUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"
        tsbReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"
        tsbSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
    End Sub

    Dim _currReportReqParms As WS1100RequestParms
    Dim _caller As Object
    Dim _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private ReadOnly _currPresets As ReportPresets.WS1100Presets = ReportPresets.DefaultWarrantPresets.WS1100

    ''' <summary>
    ''' Resets the fields to the global warehouse key and the user's year and empties the title.
    ''' Exceptions are swallowed so a reset never interrupts the caller.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            txtWarehouse.Text = __GlobalWareHouse.Key
            txtFY.Text = TELTANORClass.UserYear
            txtReportTitle.Clear()
            txtReportTitle.Focus()
        Catch ex As Exception
            'OK
        End Try

    End Sub

    Public Overrides Sub CloseForm()
        Close()
    End Sub

    Public Overrides Sub CloseForm(caller As Object)
        Close()
    End Sub
    Public Overrides Function DeleteData() As Boolean

    End Function

    Public Overrides Function DeleteData(data As Object) As Boolean

    End Function

    Public Overrides Sub DisplayData()

    End Sub

    Public Overrides Sub DisplayData(data As Object)

    End Sub

    Public Overrides Sub DisplayData(data As Object, mode As DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Depends on SSManager, which is only assigned in PeformStartupChores.
    ''' </summary>
    Public Overrides Sub DisplayStatus(msg As String)
        'OK
        SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Creates a new parameter object on every call from the current text and the user's district
    ''' number, leaving the site number at its "0000" default.
    ''' </summary>
    Public Overrides Sub GetData()
        'OK

        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text

        ' The title is passed even when empty, and ToString pads it to 30 spaces.
        CurrReportReqParms = New WS1100RequestParms(TELTANORClass.UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle)

    End Sub

    Public Overrides Sub GetData(parms As Object)
        GetData()
    End Sub

    Public Overrides Property HatchColor As Color
        Get

        End Get
        Set(value As Color)
            'OK
        End Set
    End Property

    ''' <summary>
    ''' ValidateData calls GetData, so the request sent here always reflects the text boxes at the
    ''' moment of submit.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean

        If ValidateData() Then
            ' The response is stored before it is shown, and the JobScript menu item then reads
            ' its job number and script info.
            CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)

            DisplayStatus(CurrReportRequestResponse.ToString)
            Return CurrReportRequestResponse.IsOK
        Else
            'invalid data detected
            Return False
        End If

    End Function
    Public Overrides Function SaveData(data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overrides Sub SetFormMode()

    End Sub

    Public Overrides Sub SetFormMode(mode As DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Validated fires only when focus leaves a text box. Calling the numeric checks directly makes
    ''' them run even when a submit does not move focus off the box.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean

        'perform a final check of the numeric input values
        ValidateNumericValues(txtWarehouse, New EventArgs, 2)
        ValidateNumericValues(txtFY, New EventArgs, 2)

        GetData()

        ' Trim makes input that is only spaces count as missing. The title is not required.
        If String.IsNullOrEmpty(Trim(CurrWarehouse)) Then
            DisplayStatus("Please enter the warehouse number")
            txtWarehouse.Focus()
            Return False
        ElseIf String.IsNullOrEmpty(Trim(CurrFY)) Then
            DisplayStatus("Please enter the Fiscal year")
            txtFY.Focus()
            Return False
        Else
            Return True

        End If

    End Function

    Public Overrides Function ValidateData(data As Object) As Boolean
        Return ValidateData()
    End Function

    Public Overrides Sub DisplayReportInfo(str As String)
        lblReportInfo.Text = str
    End Sub
    ''' <summary>
    ''' One handler serves both numeric boxes, and each is limited to two digits through
    ''' ValidateNumericValues.
    ''' </summary>
    Private Sub txtWarehouse_Validated(sender As Object, e As EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter

        Try
            tsMain.Focus()
        Catch ex As Exception
            'OK
        End Try

    End Sub


    ''' <summary>
    ''' Each Case tests a substring of the clicked item's name, and the first match wins. Contains
    ''' is case-sensitive, so "tsbSaveReportPreset" hits "SaveReportPreset" and not the later
    ''' "Reset", because "Preset" has a lowercase r.
    ''' </summary>
    Private Sub CentralClickHandler(sender As Object, e As EventArgs) Handles _
         tsmShowStatus.Click, tsmViewJobScript.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, tsmSaveReportPreset.Click, _
         tsmRetrieveReportPreset.Click, tsmPrintScreen.Click, tsmUndoChanges.Click, tsmReset.Click, tsmClose.Click, _
         tsbSubmitJob.Click, tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click, tsbPrintScreen.Click, _
         tsbUndoChanges.Click, tsbReset.Click, tsmSubmitJob.Click

        If sender Is Nothing Then Exit Sub
        Dim btn As ToolStripItem = TryCast(sender, ToolStripItem)
        If btn Is Nothing Then Exit Sub

        Select Case True
            ' Covers both tsbSubmitJob and tsmSubmitJob, so the toolbar and the menu submit the
            ' same way.
            Case btn.Name.Contains("Submit") : SubmitJob(sender, e)

            Case btn.Name.Contains("Status") : TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowStatus("Client server activity")
            Case btn.Name.Contains("JobScript")
                ' The response stays Nothing until a submit has reached ReportLauncher.
                If CurrReportRequestResponse IsNot Nothing Then
                    frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                Else
                    MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
                End If

            ' Retain and ClearOnExit act as a pair where at most one is checked: turning one on
            ' turns the other off.
            Case btn.Name.Contains("Retain")
                tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                If tsmRetainParameters.Checked Then tsmClearOnExit.Checked = False
            Case btn.Name.Contains("ClearOnExit")
                tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                If tsmClearOnExit.Checked Then tsmRetainParameters.Checked = False

            Case btn.Name.Contains("SaveReportPreset")
                ' Saving a preset also clears ClearOnExit.
                tsmClearOnExit.Checked = False
                SavePresets()
            Case btn.Name.Contains("RetrieveReportPreset")

                LoadPresets()

            Case btn.Name.Contains("Print")
                TELTANORFormPrinter.PrintForm(Me, True, True)
            ' Undo and Reset both just restore the defaults through ClearForm. Undo is hidden at
            ' load anyway.
            Case btn.Name.Contains("Undo")
                ClearForm()
            Case btn.Name.Contains("Reset")
                ClearForm()
            Case btn.Name.Contains("Close")
                CloseForm(Me)

        End Select


    End Sub
    ''' <summary>
    ''' Keeps each menu item's enabled state in step with its toolbar button. The names are paired
    ''' by swapping the three-character prefix, so "tsbReset" becomes "tsmReset".
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) Handles tsbSaveReportPreset.EnabledChanged, _
         tsbRetrieveReportPreset.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, _
         tsbSubmitJob.EnabledChanged

        If sender Is Nothing Then Exit Sub
        Dim s As ToolStripButton = DirectCast(sender, ToolStripButton)

        'find the corresponding item in the menu
        Dim subStr As String = "tsm" & s.Name.Substring(3)

        Dim matchMenuItem As ToolStripMenuItem = Nothing
        For i = 0 To MenuStrip1.Items.Count - 1
            Try
                ' A named lookup in DropDownItems gives Nothing when the name is absent. A
                ' top-level item that is not a ToolStripMenuItem makes the cast throw, and that
                ' item is skipped.
                matchMenuItem = DirectCast(DirectCast(MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(subStr), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If matchMenuItem IsNot Nothing Then matchMenuItem.Enabled = s.Enabled
        Next
    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception
            'get lost; we don't need you
        End Try

    End Sub
    Private Sub frmWS1100_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


    End Sub

    ''' <summary>
    ''' Any key pressed on the form clears the status message.
    ''' </summary>
    Private Sub frmWS1100_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception
            'OK
        End Try

    End Sub

    ''' <summary>
    ''' The focus set in ClearForm happens during construction, before the form is visible, so it is
    ''' requested again once the form is shown.
    ''' </summary>
    Private Sub frmWS1100_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            txtReportTitle.Focus()
        Catch ex As Exception
            'OK
        End Try
        'OK

    End Sub
End Class

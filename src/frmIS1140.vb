' Collects a fiscal year, a report title and up to ten warehouse codes, validates them, packs them
' into a fixed-width request record and sends it through ReportLauncher.RequestReport. Submitting
' runs SubmitJob, then SaveData, then ValidateData, which calls GetData to rebuild
' CurrReportReqParms just before the request is sent. Every toolbar button and menu item goes
' through one click handler that picks an action by substrings of the item's name. A second
' handler copies each button's Enabled state onto the menu item of matching name. Presets for the
' same fields are stored under report "IS1140" and site "0001", and are loaded at startup when
' global preset saving is on.
Imports System.Text
Imports System.Windows.Forms
Imports TELTANORSystem.GUI.Controls
Imports ReportLauncher
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.CalendarControlsNumeric.GUI.Controls
Imports TELTANORNetwcfServicesWrapper.TELTANORNetwcfClientProxy.TELTANORDataService
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal

''' <summary>
''' Report request form built on VirtualReportForm; the overrides it fills in are ClearForm,
''' DisplayStatus, GetData, SaveData, ValidateData and DisplayReportInfo.
''' </summary>
Public Class frmIS1140
    Inherits VirtualReportForm

    ''' <summary>
    ''' Both constructors run InitializeComponent before PeformStartupChores, because the startup
    ''' work reads and writes designer-created controls.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)

        ' This call is required by the designer.
        InitializeComponent()
        PeformStartupChores()
    End Sub
    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        ' This call is required by the designer.
        InitializeComponent()
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' The order matters: _SSManager must exist before any DisplayStatus call, including the one in
    ''' LoadPresets. ClearForm runs before LoadPresets so that loaded presets overwrite the defaults
    ''' and are not wiped by them.
    ''' </summary>
    Private Sub PeformStartupChores()

        'Carry out startup duties common to all forms
        'Modify these local routines to modify behavior

        SetupToolbarAndMenus()


        _SSManager = New TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.Numeric)

        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True,
                                     TELTANORStatusStripMode.TeltanorMDI,
                                     DATA_FORM_MODE.NO_ACTION)

        'Clear up all forms of data and start afresh
        ClearDatesOnForm(Me)

        Call ClearForm()
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then LoadPresets()


    End Sub

    ''' <summary>
    ''' With On Error Resume Next, Err is checked only right after GetBulkTags; an error in a later
    ''' line is skipped and execution moves on to the next statement.
    ''' </summary>
    Private Sub LoadPresets()
        'System,reportname,diNo,siteNo
        On Error Resume Next
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "IS1140", TELTANORClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORClass.UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            For ctr As Integer = 1 To 10
                Dim ctrlname As String = "txtWH_"
                ' The ControlCollection string indexer yields Nothing for a missing name, and
                ' DirectCast of Nothing stays Nothing, so a missing box is skipped by the test
                ' below.
                Dim myctl As TELTANORTextBox = DirectCast(grpWH.Controls(ctrlname & ctr.ToString), TELTANORTextBox)

                If Not IsNothing(myctl) Then
                    ' Substring(3) strips the "txt" prefix, so "txtWH_7" is read under the key
                    ' "WH_7", the same key SavePresets writes.
                    myctl.Text = __globalPreset.BulkTagsValue(myctl.Name.Substring(3), "")

                End If
            Next
            txtReportTitle.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Writes the same keys LoadPresets reads ("fy", "title", "WH_1" to "WH_10") and saves them
    ''' under the same system, report, user district and site, so saving and then retrieving brings
    ''' back these fields.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("fy", txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        For ctr As Integer = 1 To 10
            Dim ctrlname As String = "txtWH_"
            Dim myctl As TELTANORTextBox = DirectCast(grpWH.Controls(ctrlname & ctr.ToString), TELTANORTextBox)

            If Not IsNothing(myctl) Then
                __globalPreset.AddBulkTagValue(myctl.Name.Substring(3), myctl.Text, False)

            End If
        Next

        __globalPreset.SaveBulkTags(__globalPresetSystem, "IS1140", TELTANORClass.UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()
    End Sub

    ''' <summary>
    ''' The submit button is disabled for the length of the request; CentralEnabledChangedHandler
    ''' mirrors that onto tsmSubmitJob, so neither can be clicked again until SaveData returns. The
    ''' Boolean result is not used here, because SaveData already shows the outcome in the status
    ''' strip.
    ''' </summary>
    Private Sub SubmitJob(sender As Object, e As EventArgs)
        tsbSubmitJob.Enabled = False
        Call DisplayStatus("Submitting report. Please wait...")

        Call SaveData()

        tsbSubmitJob.Enabled = True

    End Sub

#Region "UTILITIES"

    ''' <summary>
    ''' Menu items get the same icons as their toolbar buttons; only the buttons get tooltips.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        'Add images to Toolbar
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

#End Region

    ''' <summary>
    ''' Stays Nothing until the first request is sent; the JobScript menu action checks for that
    ''' before opening the viewer.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get

        Set(value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
    End Property


    '----------------------------------------------
    Private _currWarehouse As String
    Public Property CurrWarehouse() As String
        Get
            Return _currWarehouse
        End Get

        Set(value As String)
            _currWarehouse = value
        End Set
    End Property
    '-----------------------------------------------
    Private _currFY As String
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get

        Set(value As String)
            _currFY = value
        End Set
    End Property
    '------------------------------
    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Public Property CurrEndDate() As Date
        Get
            Return _currEndDate
        End Get

        Set(value As Date)
            _currEndDate = value
        End Set
    End Property

    Public Property CurrStartDate() As Date
        Get
            Return _currStartDate
        End Get

        Private Set(value As Date)
            _currStartDate = value
        End Set
    End Property
    '------------------------------
    Private _currOrderNoFrom As String
    Public Property CurrOrderNoFrom() As String
        Get
            Return _currOrderNoFrom
        End Get

        Set(value As String)
            _currOrderNoFrom = value
        End Set
    End Property
    '----------------------------------
    Private _currOrderNoTo As String
    Public Property CurrOrderNoTo() As String
        Get
            Return _currOrderNoTo
        End Get

        Set(value As String)
            _currOrderNoTo = value
        End Set
    End Property
    '------------------------------------
    Private _currReportTitle As String = Nothing
    Public Property CurrReportTitle() As String
        Get
            Return _currReportTitle
        End Get

        Set(value As String)
            _currReportTitle = value
        End Set
    End Property
    Private _currReportType As String
    Public Property CurrReportType() As String
        Get
            Return _currReportType
        End Get

        Set(value As String)
            _currReportType = value
        End Set
    End Property


    Private _caller As Object
    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(value As Object)
            _caller = value
        End Set
    End Property

    Private _SSManager As TELTANORStatusStripManager
    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ''' <summary>
    ''' Replaced with a new instance each time GetData runs, so SaveData always sends what the form
    ''' held at validation time.
    ''' </summary>
    Private _currReportReqParms As IS1140RequestParms
    Public Property CurrReportReqParms() As IS1140RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(value As IS1140RequestParms)
            _currReportReqParms = value
        End Set
    End Property

    ''' <summary>
    ''' Any exception, such as a warehouse box missing from grpWH, is swallowed; the loop then stops
    ''' part way and the title box does not get focus.
    ''' </summary>
    Public Overrides Sub ClearForm()
        'clears all display controls on the form
        Try

            txtFY.Text = TELTANORClass.UserYear
            txtReportTitle.Clear()

            For i = 1 To 10
                DirectCast(grpWH.Controls("txtWH_" & i.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox).Clear()


            Next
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

    Public Overrides Sub DisplayData(data As Object, mode As DATA_FORM_MODE)


    End Sub

    ''' <summary>
    ''' Depends on SSManager having been created in PeformStartupChores.
    ''' </summary>
    Public Overrides Sub DisplayStatus(msg As String)
        SSManager.setStatusMessage(msg)

    End Sub

    ''' <summary>
    ''' Builds the request from the form, with the user's district as Dist and site "0000". Box
    ''' txtWH_i goes to Wh(i - 1), so txtWH_1 fills Wh(0) and txtWH_10 fills Wh(9). Unlike
    ''' LoadPresets, a missing box is not skipped here, and its lookup throws.
    ''' </summary>
    Public Overrides Sub GetData()

        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text

        CurrReportReqParms = New IS1140RequestParms(TELTANORClass.UserDiNo, CurrFY, CurrReportTitle, "0000")
        With CurrReportReqParms
            For i = 1 To 10
                .Wh(i - 1) = DirectCast(grpWH.Controls("txtWH_" & i.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox).Text

            Next
        End With

    End Sub

    Public Overrides Sub GetData(parms As Object)
        Call GetData()
    End Sub

    Public Overrides Property HatchColor As Color
        Get

        End Get
        Set(value As Color)

        End Set
    End Property

    ''' <summary>
    ''' ValidateData also calls GetData, so CurrReportReqParms is current when it is handed to
    ''' RequestReport. The response is kept for the job-script viewer, and its IsOK becomes the
    ''' result.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then Return False

        'send job to the server
        'process results
        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)
        Call DisplayStatus(CurrReportRequestResponse.ToString())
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
    ''' Runs the numeric check on every field, then ShuffleCodes, then the duplicate test, so the
    ''' duplicate test sees the boxes as ShuffleCodes leaves them. GetData runs only after that, so
    ''' the request holds the post-shuffle order.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean

        ValidateNumericValues(txtFY, New EventArgs, 2)

        For j As Integer = 1 To 10
            ValidateNumericValues(DirectCast(grpWH.Controls("txtWH_" & j.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox), New EventArgs)


        Next

        ShuffleCodes(grpWH, txtWH_1, 10)
        If CheckDuplicateCodes(grpWH, txtWH_1, 10) Then
            Call DisplayStatus("Duplicate WH codes found")
            Return False
        End If

        GetData()
        ' Trim treats a fiscal year made only of spaces as empty.
        If String.IsNullOrEmpty(Trim(CurrReportReqParms.FY)) Then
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

    ''' <summary>
    ''' Handles txtFY, applying the same numeric check with argument 2 that ValidateData uses for
    ''' the fiscal year.
    ''' </summary>
    Private Sub txtWarehouse_Validated(sender As Object, e As EventArgs) Handles txtFY.Validated

        ValidateNumericValues(sender, e, 2)
    End Sub

    ''' <summary>
    ''' A single handler serves all ten warehouse boxes; sender identifies which one lost focus.
    ''' </summary>
    Private Sub txtWH_1_Validated(sender As Object, e As EventArgs) Handles txtWH_1.Validated, txtWH_2.Validated, txtWH_3.Validated, txtWH_4.Validated, txtWH_5.Validated, txtWH_6.Validated, txtWH_7.Validated, txtWH_8.Validated, txtWH_9.Validated, txtWH_10.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

#Region "EVENT CENTRAL HANDLER"
    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Select Case True takes the first case whose substring is in the item name, so a new item's
    ''' name must not contain a keyword tested earlier. String.Contains is case-sensitive, which is
    ''' why "Preset" in the preset item names does not match "Reset". Undo and Reset both just call
    ''' ClearForm.
    ''' </summary>
    Private Sub CentralClickHandler(sender As Object, e As EventArgs) Handles tsbRetrieveReportPreset.Click, tsbSaveReportPreset.Click, tsbPrintScreen.Click, tsbUndoChanges.Click, tsbReset.Click, tsbSubmitJob.Click, tsmShowStatus.Click, tsmViewJobScript.Click,
        tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click, tsmPrintScreen.Click, tsmUndoChanges.Click, tsmReset.Click, tsmSubmitJob.Click, tsmClearOnExit.Click, tsmClose.Click, tsmRetainParameters.Click

        If sender Is Nothing Then Exit Sub

        Dim source = TryCast(sender, ToolStripItem)

        If source Is Nothing Then Exit Sub

        Dim sourceName As String = source.Name

        Select Case True

            Case sourceName.Contains("Submit")

                Call SubmitJob(sender, e)

            Case sourceName.Contains("Status")

                TELTANORGlobal.ShowStatus("Client server activity")

            Case sourceName.Contains("JobScript")

                If CurrReportRequestResponse IsNot Nothing Then
                    frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                Else
                    MsgBox("No jobs available to be evaluated", vbExclamation + vbOKOnly, "No job")
                End If

            Case sourceName.Contains("Retain")

                ' Retain and ClearOnExit are kept mutually exclusive: checking either one unchecks
                ' the other, but unchecking one leaves the other as it is.
                tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                If tsmRetainParameters.Checked Then tsmClearOnExit.Checked = False


            Case sourceName.Contains("ClearOnExit")

                tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                If tsmClearOnExit.Checked Then tsmRetainParameters.Checked = False


            Case sourceName.Contains("SaveReportPreset")

                ' Saving a preset also turns off ClearOnExit.
                tsmClearOnExit.Checked = False
                SavePresets()

            Case sourceName.Contains("RetrieveReportPreset")

                LoadPresets()

            Case sourceName.Contains("Print")

                TELTANORFormPrinter.PrintForm(Me, True, True)

            Case sourceName.Contains("Undo")

                ClearForm()

            Case sourceName.Contains("Reset")

                ClearForm()

            Case sourceName.Contains("Close")

                CloseForm(Me)

        End Select
    End Sub

    ''' <summary>
    ''' Maps a button to its menu twin by swapping the "tsb" prefix for "tsm", so tsbReset updates
    ''' tsmReset. Each top-level menu's drop-down is searched. A top-level item that is not a
    ''' ToolStripMenuItem fails the cast and is skipped by the Catch.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) Handles tsbRetrieveReportPreset.EnabledChanged, tsbSaveReportPreset.EnabledChanged,
tsbPrintScreen.EnabledChanged, tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, tsbSubmitJob.EnabledChanged
        If sender Is Nothing Then Exit Sub

        Dim tsbb = DirectCast(sender, ToolStripButton)
        Dim menuName = "tsm" & tsbb.Name.Substring(3)
        Dim tsem As ToolStripMenuItem = Nothing
        For ctr = 0 To MenuStrip1.Items.Count - 1 Step 1

            Try
                tsem = DirectCast(DirectCast(MenuStrip1.Items.Item(ctr), ToolStripMenuItem).DropDownItems(menuName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If tsem IsNot Nothing Then tsem.Enabled = tsbb.Enabled

        Next
    End Sub

#End Region


#Region "FORM EVENTS"

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' The undo command is hidden in both places when the form loads.
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False


        Catch ex As Exception

        End Try


    End Sub

    Private Sub frmIS1140_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Clears the status message by passing Nothing whenever the form receives a key press.
    ''' </summary>
    Private Sub frmIS1140_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        Try
            DisplayStatus(Nothing)
        Catch ex As Exception

        End Try

    End Sub
#End Region
    ''' <summary>
    ''' Fixed-width request record for this report. The private parameterless constructor forces
    ''' callers to supply district, fiscal year and title.
    ''' </summary>
    Public Class IS1140RequestParms
        Implements IReportRequestParms
        Private Sub New()

        End Sub
        Sub New(dist As String, fy As String, reptTitle As String, Optional siteNumber As String = "0000")
            Me.Dist = dist
            Me.FY = fy
            Me.ReportTitle = reptTitle
            Me.SiteNumber = siteNumber

        End Sub

        ''' <summary>
        ''' Field order: district (3 chars, padded with '0'), full year, site, stream file (30),
        ''' characters 3 and 4 of the full year, title (30), ten warehouse codes (2 each), then
        ''' filler. If getFullYear returns four characters and the site keeps its four-character
        ''' default, that gives 3+4+4+30+2+30+20 = 93, and 93 + 3907 filler = 4000 = SIZE. The
        ''' Substring(2, 2) call needs the full-year string to be at least four characters long.
        ''' </summary>
        Public Shadows Function ToString() As String Implements IReportRequestParms.ToString
            Dim sb As StringBuilder
            Dim counter As Integer

            sb = New StringBuilder(SIZE)
            With sb
                .Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(getFullYear(FY))
                .Append(SiteNumber)
                .Append(CoreRoutines.GetFixedLengthString(StreamFile, 30, " "c, True))
                .Append(getFullYear(FY).Substring(2, 2))

                .Append(CoreRoutines.GetFixedLengthString(ReportTitle, 30, " "c, True))
                For counter = 0 To 9
                    .Append(CoreRoutines.GetFixedLengthString(Wh(counter), 2, " "c, True))
                Next
                .Append(_rfu)

            End With

            ToString = sb.ToString
        End Function

        Private _dist As String
        Public Property Dist As String
            Get
                Return _dist
            End Get
            Set(value As String)
                _dist = value
            End Set
        End Property

        Private _FY As String
        Public Property FY As String
            Get
                Return _FY
            End Get
            Set(value As String)
                _FY = value
            End Set
        End Property

        Private _reportTitle As String = Nothing
        Public Property ReportTitle As String
            Get
                Return _reportTitle
            End Get
            Set(value As String)
                _reportTitle = value
            End Set
        End Property

        Private _siteNumber As String = "0000"
        Public Property SiteNumber As String
            Get
                Return _siteNumber
            End Get
            Set(value As String)
                _siteNumber = value
            End Set
        End Property

        Private _streamFile As String = "IS1140ST.!PJSTR.!PACT"
        Public Property StreamFile As String
            Get
                Return _streamFile
            End Get
            Set(value As String)
                _streamFile = value
            End Set
        End Property

        ''' <summary>
        ''' Ten slots, indices 0 to 9. The getter returns the array itself, so GetData's writes
        ''' through .Wh(i - 1) land directly in this instance.
        ''' </summary>
        Private _wh(9) As String
        Public Property Wh As String()
            Get
                Return _wh
            End Get
            Set(value As String())
                _wh = value
            End Set
        End Property

        ''' <summary>
        ''' Used as the StringBuilder's starting capacity; it also matches the total record length
        ''' worked out in ToString.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000


        ''' <summary>
        ''' Filler that pads the 93 characters of fields up to the 4000-character record.
        ''' </summary>
        Private _rfu As String = Space(3907)


    End Class

End Class

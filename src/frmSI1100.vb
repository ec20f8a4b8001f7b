' A report-request form: the user gives a warehouse and a report title, and submitting turns them
' into a fixed-length request record that ReportLauncher sends over the socket proxy, with the
' response shown on the status strip. A submit click runs CentralClickHandler, then SubmitJob,
' then SaveData; SaveData calls ValidateData, which calls GetData to rebuild CurrReportReqParms
' from the boxes just before the request goes out. The two boxes can be saved and reloaded as
' presets under the key "SI1100", the user's district and "0001". Each toolbar button's enabled
' state is copied to the menu item of the same name.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures

Public Class frmSI1100
    Inherits VirtualReportForm

    ''' <summary>
    ''' The base constructor runs first, then InitializeComponent, then the startup chores. The
    ''' chores set images on designer-created buttons and menu items, so they would fail if they ran
    ''' before InitializeComponent.
    ''' </summary>
    Public Sub New(caller As Object,
                   referenceNode As LinkNode,
                   reportReq As ReportRequest)

        MyBase.New(caller, referenceNode, reportReq)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'Initializing now
        PeformStartupChores()

    End Sub

    ''' <summary>
    ''' Same start-up sequence as the other constructor, without a reference node.
    ''' </summary>
    Public Sub New(caller As Object,
                   reportReq As ReportRequest)

        MyBase.New(caller, reportReq)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'Initializing now
        PeformStartupChores()

    End Sub

    ''' <summary>
    ''' The status strip manager is created before ClearForm and LoadPresets because DisplayStatus
    ''' writes through SSManager. _SSManager is the backing field of the read-only SSManager
    ''' property, so it can only be assigned inside the class.
    ''' </summary>
    Private Sub PeformStartupChores()
        ' Add any initialization after the InitializeComponent() call.

        ' Adding toolbar icons and menu icons
        SetupToolbarAndMenus()

        'initializing status bar
        _SSManager = New TELTANORStatusStripManager(Me)
        SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Basic, TELTANOREnumerations.DATA_FORM_MODE.MODE_ADD)

        'initializing report parameters
        ClearForm()

        ' Presets are applied at start-up only when global preset saving is switched on; otherwise
        ' the form keeps the defaults set by ClearForm.
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            LoadPresets()
        End If

    End Sub

    Private Sub LoadPresets()
        ' Any error raised in this routine moves on to the next statement, so a failure inside
        ' GetBulkTags is detected only through Err.Number below.
        On Error Resume Next

        ' These are the same four key values that SavePresets writes under, so a load reads back
        ' what a save stored.
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "SI1100", TELTANORClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            ' The warehouse tag is read with the global warehouse number as its second argument
            ' and the title tag with Nothing.
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)

            'move focus to the first element
            txtWarehouse.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Both tags are staged first and then written together by SaveBulkTags under the keys that
    ''' LoadPresets reads.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh",
                                        txtWarehouse.Text,
                                        True)

        __globalPreset.AddBulkTagValue("title",
                                        txtReportTitle.Text,
                                        False)

        __globalPreset.SaveBulkTags(__globalPresetSystem,
                                    "SI1100",
                                    TELTANORClass.UserDiNo,
                                    "0001")
    End Sub

    Private Sub ClearPresets()

    End Sub


    ''' <summary>
    ''' The submit button stays disabled while SaveData runs on the UI thread. SaveData's Boolean
    ''' result is not used here; success or failure reaches the user through the status messages
    ''' that SaveData and ValidateData display.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Validation acknowlegdement
        '   The validation is done within the GetData Routine

        'submit job
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...") 'submission notice
        SaveData()
        tsbSubmitJob.Enabled = True

    End Sub

    ''' <summary>
    ''' Each toolbar button and its menu item get the same icon; only the buttons carry tooltips,
    ''' and those name the keyboard shortcuts.
    ''' </summary>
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


        'setting icons for related menu items
        tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap

        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap

    End Sub

    ''' <summary>
    ''' Exposes the read-only field set from the default SI1100 presets.
    ''' </summary>
    Friend ReadOnly Property CurrPresets As ReportPresets.SI1100Presets
        Get
            Return _currPresets
        End Get
    End Property

    Public Property CurrReportRequestResponse As ReportLauncher.ReportRequestResponse
    Public Property CurrWarehouse As String
    ''' <summary>
    ''' This is captured once at construction. GetData reads TELTANORClass.UserYear directly, not
    ''' this property.
    ''' </summary>
    Public Property CurrFY As String = TELTANORClass.UserYear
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


    ''' <summary>
    ''' Assigned only once, in PeformStartupChores, through its backing field.
    ''' </summary>
    Public ReadOnly Property SSManager As TELTANORStatusStripManager

    Private _currReportReqParms As SI1100RequestParms
    Public Property CurrReportReqParms As SI1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(value As SI1100RequestParms)
            _currReportReqParms = value
        End Set
    End Property


    ''' <summary>
    ''' Initialised when the form is constructed and never reassigned.
    ''' </summary>
    Private ReadOnly _currPresets As ReportPresets.SI1100Presets = ReportPresets.DefaultWarrantPresets.SI1100

    'Clear the data fields
    Public Overrides Sub ClearForm()

        ' Any exception while resetting the boxes is swallowed. The warehouse box is reset to the
        ' global warehouse Key, whereas LoadPresets falls back to WhNo.
        Try
            'clears ALL values releted to this form
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtReportTitle.Clear()

            txtReportTitle.Focus()


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Both CloseForm overloads simply close the form; the caller argument is not used.
    ''' </summary>
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub CloseForm(caller As Object)

        Me.Close()
        Return
    End Sub

    ''' <summary>
    ''' Both DeleteData overloads have no body, so as Boolean functions they return False.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean

    End Function

    Public Overrides Function DeleteData(data As Object) As Boolean

    End Function

    ''' <summary>
    ''' The DisplayData overloads do nothing on this report form.
    ''' </summary>
    Public Overrides Sub DisplayData()

    End Sub

    Public Overrides Sub DisplayData(data As Object)


    End Sub

    Public Overrides Sub DisplayData(data As Object, mode As TELTANOREnumerations.DATA_FORM_MODE)

    End Sub


    ''' <summary>
    ''' Every status message on this form goes through the status strip manager created at start-up.
    ''' </summary>
    Public Overrides Sub DisplayStatus(msg As String)

        SSManager.setStatusMessage(msg)

    End Sub


    ''' <summary>
    ''' GetData only reads the two boxes; the district and fiscal year come from the user's session,
    ''' and the site number is always "0000".
    ''' </summary>
    Public Overrides Sub GetData()


        CurrWarehouse = txtWarehouse.Text
        CurrReportTitle = txtReportTitle.Text

        CurrReportReqParms = New SI1100RequestParms(dist:=TELTANORClass.UserDiNo,
                                                    wareHouse:=CurrWarehouse,
                                                    fy:=TELTANORClass.UserYear,
                                                    reptTitle:=CurrReportTitle,
                                                    siteNumber:="0000")

        Dim x = CurrReportReqParms

    End Sub

    Public Overrides Sub GetData(parms As Object)

        GetData()

    End Sub

    Public Overrides Property HatchColor As Color
        Get

        End Get
        Set(value As Color)

        End Set
    End Property

    ''' <summary>
    ''' The request always carries fresh values because ValidateData calls GetData before
    ''' RequestReport is made. The return value is the IsOK flag of the launcher's response.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean

        'validation checkpoint
        If Not ValidateData() Then
            Return False
        End If

        'good to go,  launch reports
        CurrReportRequestResponse =
        ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)

        ' The response's ToString text is what the user sees after a submit.
        DisplayStatus(CurrReportRequestResponse.ToString)

        Return CurrReportRequestResponse.IsOK

    End Function

    Public Overrides Function SaveData(data As Object) As Boolean

        Return SaveData()

    End Function

    Public Overrides Sub SetFormMode()

    End Sub

    Public Overrides Sub SetFormMode(mode As TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' The warehouse box is run through ValidateNumericValues with 2 as its last argument before
    ''' GetData copies it. Only a blank warehouse is rejected; the title may be empty.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean

        'Ensuring all numeric values are validated
        ValidateNumericValues(txtWarehouse, New EventArgs(), 2)

        GetData()

        ' On failure, focus goes back to the warehouse box, and SaveData then returns False
        ' without sending anything.
        If String.IsNullOrEmpty(Trim(CurrWarehouse)) Then
            DisplayStatus("Please enter the warehouse number")
            txtWarehouse.Focus()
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
    ''' The fixed-length request record for this report. The private parameterless constructor means
    ''' outside code must supply the district, warehouse, year and title.
    ''' </summary>
    Public Class SI1100RequestParms
        Implements IReportRequestParms
        Private Sub New()

        End Sub

        Sub New(dist As String,
                wareHouse As String,
                fy As String,
                reptTitle As String,
                Optional siteNumber As String = "0000")

            Me.Dist = dist
            Me.FY = fy
            Me.WareHouse = wareHouse
            Me.ReportTitle = reptTitle
            Me.SiteNumber = siteNumber

        End Sub

        ''' <summary>
        ''' This shadows Object.ToString. Callers get the fixed-length record only through the
        ''' interface or a SI1100RequestParms reference, not through an Object reference.
        ''' </summary>
        Public Shadows Function ToString() As String Implements IReportRequestParms.ToString

            ' Fields are laid out in order: district padded to 3, the full year, the site number,
            ' stream file padded to 30, warehouse padded to 2, title padded to 30, then spaces
            ' filling the rest. With a four-character year and the default "0000" site the fields
            ' take 3+4+4+30+2+30 = 73 characters, and the 3927-character filler brings the record
            ' to exactly SIZE = 4000.
            Dim str As New StringBuilder(SIZE)

            'populating the string
            str.Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
            str.Append(getFullYear(FY))
            ' The site number is appended without padding, so it must be four characters long or
            ' every later field shifts out of position.
            str.Append(SiteNumber)
            str.Append(CoreRoutines.GetFixedLengthString(StreamFile, 30, " "c, True))
            str.Append(CoreRoutines.GetFixedLengthString(WareHouse, 2, " "c, True))
            str.Append(CoreRoutines.GetFixedLengthString(ReportTitle, 30, " "c, True))
            str.Append(_rfu)

            Return str.ToString

        End Function


        Public Property Dist As String

        Public Property FY As String

        Public Property WareHouse As String


        Public Property ReportTitle As String = Nothing

        Public Property SiteNumber As String = "0000"

        Public Property StreamFile As String = "SI1100ST.!PJSTR.!PACT"

        Public Shared ReadOnly SIZE As Int32 = 4000

        ''' <summary>
        ''' The filler length is fixed when the object is created, from SIZE minus the 73 characters
        ''' the fields take.
        ''' </summary>
        Dim _rfu As String = Space(SIZE - 73)
    End Class


    ''' <summary>
    ''' The warehouse box is run through the same numeric handling with the 2 argument whenever it
    ''' loses focus, as well as again inside ValidateData.
    ''' </summary>
    Private Sub txtWarehouse_Validated(sender As Object, e As EventArgs) Handles txtWarehouse.Validated

        ValidateNumericValues(sender, e, 2)
    End Sub

    ''' <summary>
    ''' Giving the tool strip focus takes focus away from the edit boxes, and in WinForms that
    ''' raises their validation events before a toolbar button is clicked.
    ''' </summary>
    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Dispatch goes by substrings of the clicked item's name, tested in order, and the first match
    ''' wins. A new item must not contain a keyword from an earlier branch; for example, a name
    ''' containing both "Submit" and "Reset" would only submit.
    ''' </summary>
    Private Sub CentralClickHandler(sender As Object, e As EventArgs) Handles _
        tsbSubmitJob.Click,
        tsmSubmitJob.Click,
        tsmShowStatus.Click,
        tsmViewJobScript.Click,
        tsmRetainParameters.Click,
        tsmClearOnExit.Click,
        tsmSaveReportPreset.Click,
        tsmRetrieveReportPreset.Click,
        tsmUndoChanges.Click,
        tsmReset.Click,
        tsbPrintScreen.Click,
        tsmPrintScreen.Click,
        tsbUndoChanges.Click,
        tsbReset.Click,
        tsmClose.Click,
        tsbSaveReportPreset.Click,
        tsbRetrieveReportPreset.Click

        If sender Is Nothing Then Return

        Dim tool As ToolStripItem = TryCast(sender, ToolStripItem)

        If tool IsNot Nothing Then
            Dim Name As String = tool.Name

            ' The tsb and tsm items that share a name ending reach the same branch because only
            ' the substring is tested.
            If Name.Contains("Submit") Then
                '  tsmSubmitJob.Click,
                SubmitJob(sender, e)

            ElseIf Name.Contains("Status") Then
                '  tsmShowStatus.Click,
                TELTANORGlobal.ShowStatus("Client server activity")

            ElseIf Name.Contains("JobScript") Then
                '  tsmViewJobScript.Click,
                If CurrReportRequestResponse IsNot Nothing Then
                    frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                Else
                    MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
                End If
            ElseIf Name.Contains("Retain") Then
                '  tsmRetainParameters.Click,
                tsmRetainParameters.Checked = Not tsmRetainParameters.Checked

                ' The following part has been added as a result of a bug detected on Build 3.4.18184

                If tsmRetainParameters.Checked Then
                    ' Retain parameters and clear on exit cannot both be checked: checking one
                    ' clears the other, while unchecking one leaves the other as it is.
                    tsmClearOnExit.Checked = False
                End If

            ElseIf Name.Contains("ClearOnExit") Then
                '  tsmClearOnExit.Click,
                tsmClearOnExit.Checked = Not tsmClearOnExit.Checked

                ' The following part has been added as a result of a bug detected on Build 3.4.18184
                If tsmClearOnExit.Checked Then
                    tsmRetainParameters.Checked = False
                End If

            ElseIf Name.Contains("SaveReportPreset") Then
                '   tsmSaveReportPreset.Click, tsbSaveReportPreset.Click
                tsmClearOnExit.Checked = False
                ' Saving a preset also clears clear on exit, on the line just before this one.
                SavePresets()

            ElseIf Name.Contains("RetrieveReportPreset") Then
                'tsmRetrieveReportPreset.Click, tsbRetrieveReportPreset.Click
                LoadPresets()
            ElseIf Name.Contains("Print") Then
                '  tsbPrintScreen.Click, tsmPrintScreen.Click
                TELTANORFormPrinter.PrintForm(Me, True, True)

            ElseIf Name.Contains("Undo") Then
                'tsmUndoChanges.Click, tsbUndoChanges.Click
                ClearForm()

            ElseIf Name.Contains("Reset") Then
                ' tsmReset.Click, 
                ClearForm()
            ElseIf Name.Contains("Close") Then
                'tsmClose.click
                CloseForm(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps each menu item's Enabled state the same as its toolbar button. The menu name is the
    ''' button name with the "tsb" prefix swapped for "tsm", so tsbSubmitJob drives tsmSubmitJob,
    ''' and every top-level menu's drop-down is searched for it.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) Handles tsbSaveReportPreset.EnabledChanged,
                                                                                        tsbRetrieveReportPreset.EnabledChanged,
                                                                                        tsbUndoChanges.EnabledChanged,
                                                                                        tsbReset.EnabledChanged,
                                                                                        tsbSubmitJob.EnabledChanged,
                                                                                        tsbPrintScreen.EnabledChanged


        If sender Is Nothing Then Return

        Dim tool As ToolStripButton = CType(sender, ToolStripButton)
        Dim matchingItem As ToolStripMenuItem = Nothing

        Dim menuName As String = "tsm" & tool.Name.Substring(3)

        For I As Int32 = 0 To MenuStrip1.Items.Count - 1
            Try
                ' A top-level item that is not a ToolStripMenuItem makes the cast throw, and that
                ' menu is skipped. A drop-down without the name yields Nothing, so nothing is
                ' changed there.
                matchingItem = CType(CType(MenuStrip1.Items(I), ToolStripMenuItem).DropDownItems.Item(menuName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If matchingItem IsNot Nothing Then matchingItem.Enabled = tool.Enabled

        Next
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'mods info
        Try

            ' Undo is hidden on both the toolbar and the menu as the form loads.
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmSI1100_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub

    Private Sub frmSI1100_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress

        Try
            DisplayStatus(Nothing)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' ClearForm already sets focus to the title box during construction, but in WinForms a control
    ''' that is not yet visible cannot take focus, so the focus is set again once the form is shown.
    ''' </summary>
    Private Sub frmSI1100_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        Try
            txtReportTitle.Focus()
        Catch ex As Exception
        End Try
    End Sub


End Class

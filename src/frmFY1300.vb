' Collects the parameters for an FY1300 report job, checks them, and submits them through
' ReportLauncher. At startup the form sets up the icons and status strip, fills the mode and sort
' combos, and then resets the inputs through ClearForm. The report mode combo decides which
' Include boxes start checked, and whether a posting date picker or an explanatory label is shown.
' Submitting runs SaveData, which validates first; validation calls GetData, so the nested
' FY1300RequestParms record is built as a side effect and is then sent. Toolbar buttons and menu
' items share one click handler that is keyed on item names, and presets are saved and reloaded
' under matching tag keys.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.GUI.Controls

Public Class frmFY1300
    Inherits VirtualReportForm

    ''' <summary>
    ''' Builds the form with a LinkNode reference. Designer controls must exist before
    ''' PeformStartupChores, because that method sets their icons and contents.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Same startup sequence as the other constructor, but without a LinkNode.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub

#Region "Private props/members"

    Private _caller As Object
    ''' <summary>
    ''' Holds the record built by the most recent GetData. SaveData sends whatever this holds.
    ''' </summary>
    Private _currReportReqParms As FY1300RequestParms
#End Region

#Region "Form props"
    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse

    ''' <summary>
    ''' Starts at the user's year, and GetData overwrites it from txtFY.
    ''' </summary>
    Public Property CurrFY() As String = TELTANORClass.UserYear
    Public Property CurrWarehouse() As String
    Public Property CurrPostingDate() As Date
    ''' <summary>
    ''' Set in GetData from the combo position plus one, so the first item maps to enum value 1.
    ''' </summary>
    Public Property CurrReportMode() As UserSecurityManager.USERSEC_STRYRE.FY1300UpdateMode

    Public Property CurrReportTitle() As String = Nothing

    Public Property CurrIncludeNC() As Boolean = False
    Public Property CurrIncludeRB() As Boolean = False
    Public Property CurrIncludeZB() As Boolean = False
    Public Property CurrSortMode() As String

    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(value As Object)
            _caller = value
        End Set
    End Property

    ''' <summary>
    ''' Its backing field is created in PeformStartupChores. DisplayStatus relies on that having
    ''' happened first.
    ''' </summary>
    Public ReadOnly Property SSManager() As TELTANORStatusStripManager

    Public Property CurrReportReqParms() As FY1300RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(value As FY1300RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#End Region

#Region "Form overrides"
    Public Overrides Sub ClearForm()
        Try
            ' Restores the inputs to defaults. The warehouse comes from the global warehouse key,
            ' and the fiscal year comes from the user's year.
            Me.txtWarehouse.Text = __GlobalWarehouse.Key
            Me.txtFY.Text = TELTANORClass.UserYear
            Me.txtReportTitle.Clear()
            ' Both combos must already be populated, because setting index 0 on an empty list
            ' would throw. PeformStartupChores fills them before calling ClearForm.
            Me.cmbReportMode.SelectedIndex = 0
            Me.cmbReportSort.SelectedIndex = 0

            Me.dtpPostingDate.ClearDate()

            Me.lblPostingDate.Text = String.Empty

            Me.chkIncludeNCEnc.Checked = False
            Me.chkIncludeRBEnc.Checked = False
            Me.chkIncludeZBEnc.Checked = False

            ' Changing the index raises SelectedIndexChanged only if the index actually changed.
            ' This explicit call makes sure the posting date label and the Include boxes are reset
            ' even when the combo was already at 0.
            Me.HandleReportModeChange(idx:=0)

            Me.txtReportTitle.Focus()
        Catch ex As Exception

        End Try
    End Sub


    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Calls Me.Close
    ''' </summary>
    ''' <param name="caller">The calling form</param>
    ''' <remarks></remarks>
    Public Overrides Sub CloseForm(caller As Object)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Declared with an empty body, so it returns the Boolean default, False.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean

    End Function

    Public Overrides Function DeleteData(data As Object) As Boolean
    End Function

    Public Overrides Sub DisplayData()

    End Sub

    Public Overrides Sub DisplayData(data As Object)

    End Sub

    Public Overrides Sub DisplayData(data As Object, mode As TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    Public Overrides Sub DisplayStatus(msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    Public Overrides Sub DisplayReportInfo(str As String)
        Me.lblReportInfo.Text = str
    End Sub

    ''' <summary>
    ''' Copies screen values into the Curr* properties and builds a new CurrReportReqParms. Each
    ''' call replaces the previous record.
    ''' </summary>
    Public Overrides Sub GetData()
        Me.CurrWarehouse = Me.txtWarehouse.Text
        Me.CurrFY = Me.txtFY.Text
        Me.CurrReportTitle = Me.txtReportTitle.Text
        ' Example: the "2 - Report and Correct" item sits at index 1, which becomes enum value 2.
        Me.CurrReportMode = CType(Me.cmbReportMode.SelectedIndex + 1, UserSecurityManager.USERSEC_STRYRE.FY1300UpdateMode)
        ' The sort mode is the tag of the selected list item, "1" or "2", as added by
        ' PopulateReportSorts.
        Me.CurrSortMode = CStr(GetSelectedListItemTag(Me.cmbReportSort))
        Me.CurrIncludeNC = Me.chkIncludeNCEnc.Checked
        Me.CurrIncludeRB = Me.chkIncludeRBEnc.Checked
        Me.CurrIncludeZB = Me.chkIncludeZBEnc.Checked
        ' The label is hidden only when the picker is shown, which happens in the user-specified
        ' date rule of correction mode. In every other case the posting date is left as the Date
        ' default.
        If Not Me.lblPostingDate.Visible Then
            CurrPostingDate = Me.dtpPostingDate.DateOnScreen
        Else
            CurrPostingDate = Nothing
        End If
        ' The district always comes from the logged-in user and is never entered on the form. The
        ' site number takes its constructor default.
        CurrReportReqParms = New FY1300RequestParms(dist:=TELTANORClass.UserDiNo,
                                                    wareHouse:=Me.CurrWarehouse,
                                                    fy:=Me.CurrFY,
                                                    reptTitle:=Me.CurrReportTitle)
        With Me.CurrReportReqParms
            .PostingDate = Me.CurrPostingDate
            .ReportMode = Me.CurrReportMode
            .IncludeNC = Me.CurrIncludeNC
            .IncludeRB = Me.CurrIncludeRB
            .IncludeZB = Me.CurrIncludeZB
            .SortMode = Me.CurrSortMode
        End With
    End Sub

    Public Overrides Sub GetData(parms As Object)
        GetData()
    End Sub

    Public Overrides Property HatchColor() As Color
        Get
        End Get
        Set(value As Color)
        End Set
    End Property

    ''' <summary>
    ''' Returns False without contacting the server when validation fails. On success the response
    ''' is kept so that the job script viewer can show it later.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then
            Return False
        End If
        ' Relies on ValidateData having just called GetData, which rebuilt CurrReportReqParms from
        ' the current screen.
        Me.CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)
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
    ''' Runs the checks in a fixed order and stops at the first failure, showing a status message
    ''' and focusing the field involved. The order is: warehouse present and accessible, fiscal year
    ''' present and accessible, the fiscal year control record when the year-end rule applies, the
    ''' posting date inside the year, and at least one Include box.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ' Validated fires only when focus leaves a box, so the numeric cleanup is repeated here
        ' before the values are read.
        ValidateNumericValues(Me.txtWarehouse, New System.EventArgs, 2)
        ValidateNumericValues(Me.txtFY, New System.EventArgs, 2)
        ' Refreshes the Curr* properties and the request record, which the checks below and
        ' SaveData depend on.
        GetData()
        If String.IsNullOrEmpty(Trim(Me.CurrWarehouse)) Then
            DisplayStatus("Please enter the warehouse number")
            Me.txtWarehouse.Focus()
            Return False
        ElseIf Not GlobalServerCalls.IsWarehouseAccessible(Me.CurrWarehouse) Then
            DisplayStatus(msg:="You do not have access to WH: " & Me.CurrWarehouse)
            Me.txtWarehouse.Focus()
            Return False
        ElseIf String.IsNullOrEmpty(Trim(Me.CurrFY)) Then
            DisplayStatus("Please enter the Fiscal year")
            Me.txtFY.Focus()
            Return False
        ElseIf Not GlobalServerCalls.IsFYAccessible(Me.CurrFY) Then
            DisplayStatus(msg:="You do not have access to FY: " & Me.CurrFY)
            Me.txtFY.Focus()
            Return False
        Else
            ' This check applies only when the user's security has EOYOnly set and the selected
            ' mode maps to UpdateOrReport.
            If UserSecurityManager.USERSEC_STRYRE.EOYOnly AndAlso Me.CurrReportMode = UserSecurityManager.USERSEC_STRYRE.FY1300UpdateMode.UpdateOrReport Then
                Dim fyi As New MasterfileBroker.FiscalYear(Me.CurrWarehouse, Me.CurrFY)
                If fyi IsNot Nothing Then
                    Try
                        With fyi
                            ' According to the messages, end dates 9 and 10 of the control record
                            ' must both be set before the report can run. A zero date at either
                            ' index blocks submission.
                            If isZeroDate(.CurrFYControlRecord.EndDate(9)) Then
                                DisplayStatus("The stock balances have not been initialized to zero. Can't launch report")
                                Me.txtFY.Focus()
                                Return False
                            ElseIf isZeroDate(.CurrFYControlRecord.EndDate(10)) Then
                                DisplayStatus("The ending stock balances have not been carried forward. Can't launch report")
                                Me.txtFY.Focus()
                                Return False
                            End If
                        End With
                    Catch ex As Exception
                        DisplayStatus("Couldn't resolve FY Control record for FY: " & Me.CurrFY)
                        Me.txtFY.Focus()
                        Return False
                    End Try

                End If
            End If
            ' Checked only when the date picker is shown, because in the other modes no user date
            ' is sent.
            If Not Me.lblPostingDate.Visible Then
                If Not IsDateInFiscalYear(Me.CurrFY, Me.dtpPostingDate.DateOnScreen) Then
                    DisplayStatus("Please enter a date within FY: " & Me.CurrFY)
                    Me.dtpPostingDate.Focus()
                    Return False
                End If
            End If
            ' In report-only mode HandleReportModeChange clears all three boxes, so the user has
            ' to tick at least one before this passes.
            If Not (Me.chkIncludeNCEnc.Checked OrElse Me.chkIncludeRBEnc.Checked OrElse Me.chkIncludeZBEnc.Checked) Then
                DisplayStatus("At least one of the 'Include' checkboxes must be checked")
                Return False
            End If
            Return True
        End If
    End Function

    Public Overrides Function ValidateData(data As Object) As Boolean
        Return ValidateData()
    End Function


#End Region

#Region "Form Subs and functions"

    ''' <summary>
    ''' Reloads the values saved by SavePresets, using the same tag keys. Under On Error Resume
    ''' Next, a failing statement is skipped and the next one runs; Err is checked only after the
    ''' lookup.
    ''' </summary>
    Private Sub LoadPresets()
        On Error Resume Next
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "FY1300", TELTANORClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            Me.txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            Me.txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORClass.UserYear)
            Me.txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            ' A stored index must exist in the combo's current list. The mode combo has only one
            ' item when the user lacks update rights.
            Me.cmbReportMode.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrm", "0"))
            Me.cmbReportSort.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbrs", "0"))
            ' Called before the boxes and date are restored, because it resets the Include boxes
            ' and shows or clears the date picker. Restoring them afterwards keeps the preset
            ' values.
            Me.HandleReportModeChange(idx:=Me.cmbReportMode.SelectedIndex)
            Me.chkIncludeNCEnc.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkinc", "N"))
            Me.chkIncludeRBEnc.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkirb", "N"))
            Me.chkIncludeZBEnc.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkizb", "N"))
            If Not Me.lblPostingDate.Visible Then
                Me.dtpPostingDate.ClearDate()
                ' The date is stored as a CCYYMMDD string. Eight spaces are the fallback when no
                ' date was saved.
                Me.dtpPostingDate.Value = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dtppd", Space(8)))
            End If

            Me.txtReportTitle.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Writes every input under the keys that LoadPresets reads back. The picker date is saved even
    ''' while it is hidden, and the boxes are stored as yes/no text.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh", Me.txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", Me.txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", Me.txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue("dtppd", getCCYYMMDDStringFromDate(Me.dtpPostingDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("cmbrm", Me.cmbReportMode.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbrs", Me.cmbReportSort.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("chkinc", BooleanToHPYesNo(Me.chkIncludeNCEnc.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkirb", BooleanToHPYesNo(Me.chkIncludeRBEnc.Checked, False), False)
        __globalPreset.AddBulkTagValue("chkizb", BooleanToHPYesNo(Me.chkIncludeZBEnc.Checked, False), False)
        __globalPreset.SaveBulkTags(__globalPresetSystem, "FY1300", TELTANORClass.UserDiNo, "0001")
    End Sub

    Private Sub ClearPresets()

    End Sub

    ''' <summary>
    ''' Disabling the button also disables the matching menu item, through
    ''' CentralEnabledChangedHandler, while the request runs.
    ''' </summary>
    Private Sub SubmitJob(sender As Object, e As EventArgs)
        Me.tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        Me.tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets up the toolbar and Menus in this form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupToolbarAndMenus()
        Me.tsbSaveReportPreset.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"
        Me.tsbRetrieveReportPreset.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"
        Me.tsbPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsbPrintScreen.ToolTipText = "Print screen [F11]"
        Me.tsbUndoChanges.Image = GetTELTANORIcon("icoUNDO24").ToBitmap
        Me.tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"
        Me.tsbReset.Image = GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        Me.tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"

        Me.tsbSubmitJob.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
        Me.tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        Me.tsmSaveReportPreset.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tsmRetrieveReportPreset.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tsmPrintScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsmUndoChanges.Image = GetTELTANORIcon("icoUNDO24").ToBitmap
        Me.tsmReset.Image = GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        Me.tsmSubmitJob.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
    End Sub


    ''' <summary>
    ''' Under On Error Resume Next, a failure in one step does not stop the rest of startup. The
    ''' status strip is created before anything can call DisplayStatus, and the combos are filled
    ''' before ClearForm selects index 0.
    ''' </summary>
    Private Sub PeformStartupChores()
        On Error Resume Next
        SetupToolbarAndMenus()
        Me._SSManager = New TELTANORStatusStripManager(Me)
        Me._SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True,
                                        TELTANOREnumerations.TELTANORStatusStripMode.HistoricalMode,
                                        TELTANOREnumerations.DATA_FORM_MODE.EditMode)

        PopulateReportModes()
        PopulateReportSorts()

        ' Whether the fiscal year can be typed in depends on the user's security settings.
        Me.txtFY.Editable = UserSecurityManager.USERSEC_STRYRE.AllowUserToEnterFY

        Me.ClearForm()
    End Sub

    ''' <summary>
    ''' The correction mode is offered only when the user may update and a posting date rule is set.
    ''' Otherwise index 0 is the only choice.
    ''' </summary>
    Private Sub PopulateReportModes()
        With Me.cmbReportMode
            .Clear()
            .AddItem("1 - Report Only", "1")
            If UserSecurityManager.USERSEC_STRYRE.UpdateMode = UserSecurityManager.USERSEC_STRYRE.FY1300UpdateMode.UpdateOrReport AndAlso
        UserSecurityManager.USERSEC_STRYRE.PostDate <> UserSecurityManager.USERSEC_STRYRE.FY1300PostDate.NoDateRuleSet Then
                .AddItem("2 - Report and Correct 'NC' Type Encumbrances", "2")
            End If

            .SelectedIndex = 0
        End With
    End Sub

    Private Sub PopulateReportSorts()
        With Me.cmbReportSort
            .AddItem("1 - Issue No/Account", "1")
            .AddItem("2 - Site No/Issue No/Account", "2")
            .SelectedIndex = 0
        End With
    End Sub
#End Region



#Region "EventsH"

    ''' <summary>
    ''' Handles both txtWarehouse and txtFY, normalising whichever box raised the event.
    ''' </summary>
    Private Sub txtWarehouse_Validated(sender As Object, e As EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

#End Region

    ''' <summary>
    ''' Moving focus onto the strip takes it off the current input control, which lets that
    ''' control's validation events run before a button is clicked.
    ''' </summary>
    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter
        Try
            Me.tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CentralClickHandler(sender As Object, e As EventArgs) _
  Handles tsbSaveReportPreset.Click,
          tsbRetrieveReportPreset.Click,
          tsbPrintScreen.Click,
          tsbUndoChanges.Click,
          tsbReset.Click,
          tsbSubmitJob.Click,
          tsmShowStatus.Click,
          tsmViewJobScript.Click,
          tsmRetainParameters.Click,
          tsmClearOnExit.Click,
          tsmSaveReportPreset.Click,
          tsmRetrieveReportPreset.Click,
          tsmPrintScreen.Click,
          tsmUndoChanges.Click,
          tsmReset.Click,
          tsmSubmitJob.Click,
          tsmClose.Click

        ' Routes by substring of the item name, and the first matching Case wins. Contains is
        ' case-sensitive, so "Preset" does not match "Reset". Example: tsbSubmitJob and
        ' tsmSubmitJob both hit "Submit".
        If sender Is Nothing Then Exit Sub
        Dim tsmi As ToolStripItem = TryCast(sender, ToolStripItem)
        If tsmi Is Nothing Then Exit Sub
        Dim itemName As String = tsmi.Name
        Select Case True
            Case itemName.Contains("Submit")
                SubmitJob(sender:=sender, e:=e)
            Case itemName.Contains("Status")
                ShowStatus("Client server activity")
            Case itemName.Contains("JobScript")
                ' The job script is available only after a submission has stored a response.
                If Me.CurrReportRequestResponse IsNot Nothing Then
                    frmJobScriptViewer.DisplayJobScript(Me, Me.CurrReportRequestResponse.JobNumber, Me.CurrReportRequestResponse.JobScriptInfo)
                Else
                    MsgBox(prompt:="No jobs available to be evaluated",
                           title:="No job",
                           buttons:=MsgBoxStyle.Exclamation)
                End If

            Case itemName.Contains("Retain")
                ' Retain and ClearOnExit are mutually exclusive, so checking either one unchecks
                ' the other.
                Me.tsmRetainParameters.Checked = Not Me.tsmRetainParameters.Checked
                If Me.tsmRetainParameters.Checked Then Me.tsmClearOnExit.Checked = False
            Case itemName.Contains("ClearOnExit")
                Me.tsmClearOnExit.Checked = Not Me.tsmClearOnExit.Checked
                If Me.tsmClearOnExit.Checked Then Me.tsmRetainParameters.Checked = False
            Case itemName.Contains("SaveReportPreset")
                Me.tsmClearOnExit.Checked = False
                SavePresets()
            Case itemName.Contains("RetrieveReportPreset")
                LoadPresets()
            Case itemName.Contains("Print")
                PrintForm(Me)
            ' Undo and Reset both restore the defaults through ClearForm.
            Case itemName.Contains("Undo")
                ClearForm()
            Case itemName.Contains("Reset")
                ClearForm()
            Case itemName.Contains("Close")
                CloseForm(Me)
        End Select
    End Sub

    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) _
    Handles tsbSaveReportPreset.EnabledChanged,
            tsbRetrieveReportPreset.EnabledChanged,
            tsbUndoChanges.EnabledChanged,
            tsbReset.EnabledChanged,
            tsbPrintScreen.EnabledChanged,
            tsbSubmitJob.EnabledChanged

        ' Mirrors a toolbar button's Enabled state onto the menu item with the same suffix.
        ' Example: tsbSubmitJob becomes tsmSubmitJob.
        If sender Is Nothing Then Exit Sub
        Dim ts As ToolStripButton = CType(sender, ToolStripButton)
        Dim mnuItemName As String = "tsm" & ts.Name.Substring(3)
        Dim mnuItem As ToolStripMenuItem = Nothing
        ' Searches the drop-down of each top-level menu by key. Items that are not menu items
        ' throw on the cast and are skipped.
        For i As Integer = 0 To Me.MenuStrip1.Items.Count - 1
            Try
                mnuItem = CType(CType(Me.MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(mnuItemName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If mnuItem IsNot Nothing Then mnuItem.Enabled = ts.Enabled
        Next
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Undo is hidden on both the menu and the toolbar. The click handler still supports
            ' it.
            Me.tsmUndoChanges.Visible = False
            Me.tsbUndoChanges.Visible = False
        Catch ex As Exception

        End Try
    End Sub


    Private Sub frmFY1300_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            Me.txtReportTitle.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmFY1300_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmFY1300_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Any keystroke clears the previous status message.
            DisplayStatus(Nothing)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbReportMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbReportMode.SelectedIndexChanged
        Try
            HandleReportModeChange(idx:=Me.cmbReportMode.SelectedIndex)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Resets the posting date controls, then sets them and the Include boxes from the mode index
    ''' and the user's posting date rule. Report-only mode (index 0 or below) clears all three
    ''' boxes. Correction mode checks only NC.
    ''' </summary>
    Private Sub HandleReportModeChange(ByVal idx As Integer)
        Try
            Me.dtpPostingDate.Visible = False
            Me.lblPostingDate.Visible = True
            Me.lblPostingDate.ForeColor = Color.Black

            If idx <= 0 Then

                Me.chkIncludeNCEnc.Checked = False
                Me.chkIncludeRBEnc.Checked = False
                Me.chkIncludeZBEnc.Checked = False
                ' In report-only mode the label warns when no date rule is set, because correction
                ' mode would then not be offered.
                If UserSecurityManager.USERSEC_STRYRE.PostDate = UserSecurityManager.USERSEC_STRYRE.FY1300PostDate.NoDateRuleSet Then
                    Me.lblPostingDate.ForeColor = Color.Red
                    Me.lblPostingDate.Text = "No valid date rule set in user security STRYRE."
                Else
                    Me.lblPostingDate.Text = "Not Applicable"
                End If
            Else

                Me.chkIncludeNCEnc.Checked = True
                Me.chkIncludeRBEnc.Checked = False
                Me.chkIncludeZBEnc.Checked = False

                ' The earliest and latest rules only describe the date on the label. Only the
                ' user-specified rule shows a picker, and GetData reads that picker.
                If UserSecurityManager.USERSEC_STRYRE.PostDate = UserSecurityManager.USERSEC_STRYRE.FY1300PostDate.EarliestEncumbranceDate Then
                    Me.lblPostingDate.Text = "Earliest Date of the Issue Encumbrance will be used"
                ElseIf UserSecurityManager.USERSEC_STRYRE.PostDate = UserSecurityManager.USERSEC_STRYRE.FY1300PostDate.LatestEncumbranceDate Then
                    Me.lblPostingDate.Text = "Latest Date of the Issue Encumbrance will be used"
                ElseIf UserSecurityManager.USERSEC_STRYRE.PostDate = UserSecurityManager.USERSEC_STRYRE.FY1300PostDate.UserSpecifiedDate Then
                    Me.dtpPostingDate.Visible = True
                    Me.lblPostingDate.Visible = False
                    Me.dtpPostingDate.ClearDate()
                Else
                    Me.lblPostingDate.ForeColor = Color.Red
                    Me.lblPostingDate.Text = "No valid date rule set in user security STRYRE."
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' In correction mode NC cannot be unchecked: clearing it raises this event again, which sets
    ''' it back. The second set causes no further change.
    ''' </summary>
    Private Sub chkIncludeNCEnc_CheckedChanged(sender As Object, e As EventArgs) Handles chkIncludeNCEnc.CheckedChanged
        Try
            If Me.cmbReportMode.SelectedIndex = 1 Then
                Me.chkIncludeNCEnc.Checked = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fixed-width request record sent with a report request. Only the properties listed here are
    ''' serialised by ToString.
    ''' </summary>
    Public Class FY1300RequestParms
        Implements IReportRequestParms

        Public Shared ReadOnly SIZE As Integer = 4000

        ''' <summary>
        ''' Private, so a record can be built only with the required district, warehouse, year and
        ''' title.
        ''' </summary>
        Private Sub New()

        End Sub

        Public Sub New(dist As String,
                       wareHouse As String,
                       fy As String,
                       reptTitle As String,
                       Optional ByVal siteNumber As String = "0000")
            Me.Dist = dist
            Me.FY = fy
            Me.WareHouse = wareHouse
            Me.ReportTitle = reptTitle
            Me.SiteNumber = siteNumber
        End Sub

        ''' <summary>
        ''' Shadows rather than overrides Object.ToString, so the fixed-width text comes back only
        ''' through this type or IReportRequestParms; an Object reference gets the base version.
        ''' </summary>
        Public Shadows Function ToString() As String Implements IReportRequestParms.ToString
            ' Layout: 3-char district, full year, site number, 30-char stream file, district
            ' again, 2-char warehouse, full year again, 8-char date, mode number, three yes/no
            ' flags, sort tag and 30-char title.
            Dim sb As New StringBuilder(SIZE)
            With sb
                .Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
                .Append(getFullYear(Me.FY))
                .Append(Me.SiteNumber)
                .Append(GetFixedLengthString(Me.StreamFile, 30, " "c, True))
                .Append(GetFixedLengthString(Me.Dist, 3, "0"c, False))
                .Append(GetFixedLengthString(Me.WareHouse, 2, " "c, True))
                .Append(getFullYear(Me.FY))
                If Not isZeroDate(PostingDate) Then
                    .Append(getCCYYMMDDStringFromDate(Me.PostingDate))
                Else
                    ' Eight spaces hold the date slot when isZeroDate reports no date, so the
                    ' later fields keep their positions.
                    .Append(Space(8))
                End If

                ' CStr of an enum gives its numeric value, for example "1" for the first mode.
                .Append(CStr(ReportMode))
                .Append(BooleanToHPYesNo(Me.IncludeNC, False))
                .Append(BooleanToHPYesNo(Me.IncludeRB, False))
                .Append(BooleanToHPYesNo(Me.IncludeZB, False))
                .Append(Me.SortMode)
                .Append(GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
            End With
            ' Pads the record with trailing spaces to SIZE characters.
            Return sb.ToString.PadRight(SIZE)
        End Function

#Region "Parm Props"
        Public Property Dist As String
        Public Property FY As String
        Public Property IncludeZB As Boolean = False

        Public Property PostingDate As Date
        Public Property ReportMode As UserSecurityManager.USERSEC_STRYRE.FY1300UpdateMode
        Public Property SortMode As String
        Public Property WareHouse As String

        Public Property ReportTitle As String = Nothing
        Public Property IncludeNC As Boolean = False
        Public Property IncludeRB As Boolean = False
        ''' <summary>
        ''' Overwritten by the constructor's optional argument, which has the same default.
        ''' </summary>
        Public Property SiteNumber As String = "0000"
        Public Property StreamFile As String = "FY1300ST.!PJSTR.!PACT"

        Private _rfu As String = Space(3921)
#End Region

    End Class

End Class

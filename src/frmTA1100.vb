' Collects the inputs for the TA1100 report (warehouse, fiscal year, title, a date range and up to
' ten stock numbers), checks them and sends them as one fixed-width request to the report
' launcher. Both constructors run the same startup, which sets up toolbar icons, the status strip
' and the date pickers, clears the form and loads the user's saved preset when global preset
' saving is on. Submitting runs ValidateData, which normalises the stock boxes and then calls
' GetData to copy the controls into the Curr* fields and build a new TA1100RequestParms. SaveData
' then sends that object through the shared socket proxy and keeps the response for the job script
' viewer. All toolbar buttons and menu items go through one click handler that picks the action
' from the control's name, and a second handler keeps each menu item's Enabled state matching its
' toolbar button.
Option Explicit On
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls


Public Class frmTA1100

#Region "Summary"
    'For more information regarding this report form, specifically as pertaining to the Stream file - Please see the structure/definiation file - ta1100st.l

#End Region

#Region "Fields"
    ''' <summary>
    ''' Only read through the Caller property; the private setter is never called in this class, so
    ''' the field stays Nothing unless code elsewhere in the class sets it.
    ''' </summary>
    Private _caller As Object

    ''' <summary>
    ''' Rebuilt by every GetData call, so it always reflects the controls as they were at the last
    ''' validation, not as they are now.
    ''' </summary>
    Private _currReportReqParms As TA1100RequestParms
    ''' <summary>
    ''' Nothing until the first submission; the job script menu action checks for Nothing before
    ''' using it.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse

    Private _currWarehouse As String
    Private _currFY As String
    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currReportTitle As String = Nothing
    ''' <summary>
    ''' Ten slots, indexes 0 to 9, filled from txtStockNo_1 to txtStockNo_10 in order.
    ''' </summary>
    Private _currStockNumbers(9) As String

    Private _SSManager As TELTANORStatusStripManager
#End Region


#Region "Routines"

    ''' <summary>
    ''' Both constructors must call InitializeComponent before the startup chores, because those
    ''' chores use the designer-created controls.
    ''' </summary>
    Public Sub New(caller As Object, referenceNode As LinkNode, reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub

    Public Sub New(caller As Object, reportReq As ReportRequest)
        MyBase.New(caller, reportReq)
        InitializeComponent()
        PeformStartupChores()
    End Sub


    ''' <summary>
    ''' Order matters: the status strip manager must exist before SetUpStatusStrips, and the form is
    ''' cleared before presets load so that values a preset does not contain fall back to the
    ''' defaults.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()


        Me._SSManager = New TELTANORStatusStripManager(Me)
        ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.Horizontal)

        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True,
                                     TELTANORStatusStripMode.Visible, DATA_FORM_MODE.MODIFY_MODE)

        ClearDatesOnForm(Me)
        ClearForm()
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            LoadPresets()
        End If


    End Sub

    ''' <summary>
    ''' With On Error Resume Next, only a failure in GetBulkTags stops the load; an error on any
    ''' later line is skipped and the load continues with the next field.
    ''' </summary>
    Private Sub LoadPresets()
        On Error Resume Next
        ' The preset is looked up under the report id "TA1100" and the user's DiNo, so each user
        ' has their own saved values for this report.
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "TA1100", TELTANORClass.UserDiNo)
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            ' The second argument is used when a tag is missing, so the warehouse falls back to
            ' the global warehouse number and the year to the user's year.
            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORClass.UserYear)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title")
            ' Dates are stored as CCYYMMDD strings, and an empty stored value yields a zero date,
            ' which leaves the picker cleared.
            Dim d As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
            Me.qdtStartDate.ClearDate()
            If Not isZeroDate(d) Then
                If d = Date.Today Then
                    Me.qdtStartDate.Value = GetTomorrow()
                End If
                Me.qdtStartDate.Value = d

            End If
            d = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
            Me.qdtEndDate.ClearDate()
            If Not isZeroDate(d) Then
                If d = Date.Today Then
                    Me.qdtEndDate.Value = GetTomorrow()
                End If
                Me.qdtEndDate.Value = d
            End If


            ' Stock boxes are looked up by name, so a box that does not exist in grpStockNo is
            ' skipped instead of failing.
            For k = 1 To 10
                Dim cname As String = "txtStockNo_"
                Dim tb As TELTANORTextBox = grpStockNo.Controls.Item(cname & k.ToString())
                If tb IsNot Nothing Then
                    ' The tag key is the control name without its first five characters, so
                    ' txtStockNo_3 reads the key "ockNo_3"; SavePresets builds keys the same way,
                    ' and the two must stay in step or saved stock numbers will not reload.
                    tb.Text = __globalPreset.BulkTagsValue(tb.Name.Substring(5), "")
                End If

            Next k
            Me.txtReportTitle.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Writes the current screen values, not the Curr* fields, so unvalidated input is saved as
    ''' typed.
    ''' </summary>
    Private Sub SavePresets()
        ' Only this first call passes True as the third argument; all the others pass False.
        __globalPreset.AddBulkTagValue("wh", Me.txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", Me.txtFY.Text, False)
        __globalPreset.AddBulkTagValue("title", Me.txtReportTitle.Text, False)
        ' The dates come from DateOnScreen and are turned into CCYYMMDD strings, the format
        ' LoadPresets parses.
        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(Me.qdtStartDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(Me.qdtEndDate.DateOnScreen), False)

        For k = 1 To 10
            Dim cname As String = "txtStockNo_"
            Dim tb As TELTANORTextBox = grpStockNo.Controls.Item(cname & k.ToString())
            If tb IsNot Nothing Then
                __globalPreset.AddBulkTagValue(tb.Name.Substring(5), tb.Text, False)
            End If
        Next k

        ' Saved under the same report id and user DiNo that LoadPresets reads.
        __globalPreset.SaveBulkTags(__globalPresetSystem, "TA1100", TELTANORClass.UserDiNo, "0001")
    End Sub


    Private Sub ClearPresets()

    End Sub

    ''' <summary>
    ''' The button is disabled while SaveData runs; the EnabledChanged handler disables the matching
    ''' menu item too, so neither can start a second submission during the request.
    ''' </summary>
    Private Sub SubmitJob(sender As Object, e As EventArgs)
        tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        SaveData()
        tsbSubmitJob.Enabled = True

    End Sub

    ''' <summary>
    ''' Each menu item gets the same icon as its toolbar button; the menu items keep their designer
    ''' tooltips.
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

        tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap

    End Sub

#End Region


#Region "Properties"
    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        Get
            Return Me._currReportRequestResponse
        End Get
        Set(value As ReportLauncher.ReportRequestResponse)
            Me._currReportRequestResponse = value
        End Set
    End Property

    Public Property CurrWarehouse() As String
        Get
            Return Me._currWarehouse
        End Get
        Set(value As String)
            _currWarehouse = value
        End Set
    End Property

    Public Property CurrFY() As String
        Get
            Return Me._currFY
        End Get
        Set(value As String)
            Me._currFY = value
        End Set
    End Property


    Public Property CurrReportTitle() As String
        Get
            Return Me._currReportTitle
        End Get
        Set(value As String)
            Me._currReportTitle = value
        End Set
    End Property

    Public Property CurrEndDate() As Date
        Get
            Return Me._currEndDate
        End Get
        Set(value As Date)
            Me._currEndDate = value
        End Set
    End Property

    Public Property CurrStartDate() As Date
        Get
            Return Me._currStartDate
        End Get
        Private Set(value As Date)
            Me._currStartDate = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the form's own array, so a caller that changes its elements changes the values
    ''' GetData builds the request from.
    ''' </summary>
    Public Property CurrStockNumbers() As String()
        Get
            Return _currStockNumbers
        End Get
        Set(value As String())
            _currStockNumbers = value
        End Set
    End Property


    Public Property Caller() As Object
        Get
            Return Me._caller
        End Get
        Private Set(value As Object)
            Me._caller = value
        End Set
    End Property


    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return Me._SSManager
        End Get
    End Property

    Public Property CurrReportReqParms() As TA1100RequestParms
        Get
            Return Me._currReportReqParms
        End Get
        Private Set(value As TA1100RequestParms)
            Me._currReportReqParms = value
        End Set
    End Property


#End Region


#Region "Overridden Methods"

    ''' <summary>
    ''' Restores the defaults: the warehouse comes from __GlobalWarehouse.Key, while a preset with
    ''' no warehouse falls back to WhNo instead.
    ''' </summary>
    Public Overrides Sub ClearForm()
        ' Any exception is swallowed, so if one stock box cannot be found, the boxes after it stay
        ' uncleared and no message is shown.
        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = TELTANORClass.UserYear


            txtReportTitle.Clear()

            ClearDatesOnForm(Me)

            txtReportTitle.Focus()
            For k = 1 To 10

                CType(grpStockNo.Controls("txtStockNo_" & k.ToString()), TELTANORTextBox).Clear()
            Next k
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

    Public Overrides Sub DisplayData(data As Object, mode As TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Every status message in this form goes through here to the status strip manager; Nothing is
    ''' passed on a key press to clear it.
    ''' </summary>
    Public Overrides Sub DisplayStatus(msg As String)
        Me.SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Reads the controls in order, then builds the request object with site number "0000".
    ''' </summary>
    Public Overrides Sub GetData()
        CurrWarehouse = txtWarehouse.Text
        CurrFY = txtFY.Text
        CurrReportTitle = txtReportTitle.Text
        CurrStartDate = Me.qdtStartDate.DateOnScreen
        CurrEndDate = Me.qdtEndDate.DateOnScreen

        For k = 1 To 10

            CurrStockNumbers(k - 1) = CType(grpStockNo.Controls("txtStockNo_" & k.ToString()), TELTANORTextBox).Text

        Next k

        CurrReportReqParms = New TA1100RequestParms(TELTANORClass.UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle,
                                                    CurrStartDate, CurrEndDate, "0000")

        With CurrReportReqParms
            ' Copies the elements into the request's own ten-slot array, so the request does not
            ' share the form's array; the count comes from the request array's length (10).
            Array.Copy(CurrStockNumbers, .StockNumbers, .StockNumbers.Length)
        End With


    End Sub

    Public Overrides Sub GetData(parms As Object)
        GetData()
    End Sub

    Public Overrides Property HatchColor() As System.Drawing.Color
        Get
        End Get
        Set(value As System.Drawing.Color)
        End Set
    End Property


    ''' <summary>
    ''' ValidateData also calls GetData, so CurrReportReqParms is fresh by the time it is sent; if
    ''' validation fails, nothing is sent and the previous response is kept.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean

        If ValidateData() = False Then Return False

        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)

        ' The response's text is shown in the status strip whether or not the request succeeded;
        ' only IsOK decides the return value.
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
    ''' Step order matters: numeric checks, then ShuffleCodes, then the duplicate check, then
    ''' GetData, so the request is built from the boxes after they have been shuffled.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ' The warehouse and fiscal year are checked with 2 and each stock box with 6, matching
        ' their fixed widths of 2 and 6 in the request record.
        ValidateNumericValues(txtWarehouse, New EventArgs(), 2)
        ValidateNumericValues(txtFY, New EventArgs(), 2)

        For k = 1 To 10
            ValidateNumericValues(CType(grpStockNo.Controls("txtStockNo_" & k.ToString()), TELTANORTextBox), New EventArgs, 6)
        Next k
        ShuffleCodes(grpStockNo, txtStockNo_1, 10)

        ' The duplicate check runs on the shuffled boxes and rejects the whole submission before
        ' any field is copied.
        If CheckDuplicateCodes(grpStockNo, txtStockNo_1, 10) Then
            DisplayStatus("Duplicate Stock codes found")
            Return False
        End If


        GetData()

        ' Trim turns a warehouse of only spaces into an empty string, so it is treated as missing.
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

        ' An uncleared or blank picker gives a zero date, which counts as no date entered.
        If isZeroDate(CurrStartDate) Then
            DisplayStatus("Please enter the 'Starting date'")
            Me.qdtStartDate.MaskedTB.Focus()
            Return False
        End If


        If isZeroDate(CurrEndDate) Then
            DisplayStatus("Please enter the 'Ending date'")
            Me.qdtEndDate.MaskedTB.Focus()
            Return False

        End If

        ' Equal dates pass; a start of 03/01 with an end of 02/28 fails here, and focus goes to
        ' the start date.
        If CurrEndDate < CurrStartDate Then
            DisplayStatus("'Ending date' can't be less than 'Starting date'")
            Me.qdtStartDate.MaskedTB.Focus()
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

#End Region


#Region "SystemDefinedEventHandlers"

    ''' <summary>
    ''' Handles both the warehouse and fiscal year boxes with the same width of 2.
    ''' </summary>
    Private Sub txtWarehouse_Validated(sender As Object, e As EventArgs) Handles txtFY.Validated, txtWarehouse.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    Private Sub txtStockNo_Validated(sender As Object, e As EventArgs) Handles txtStockNo_10.Validated,
                                                                   txtStockNo_9.Validated,
                                                                   txtStockNo_8.Validated,
                                                                   txtStockNo_7.Validated,
                                                                   txtStockNo_6.Validated,
                                                                   txtStockNo_5.Validated,
                                                                   txtStockNo_4.Validated,
                                                                   txtStockNo_3.Validated,
                                                                   txtStockNo_2.Validated,
                                                                   txtStockNo_1.Validated
        ValidateNumericValues(sender, e, 6)
        ' Shuffling after each stock box loses focus keeps the group in the same order that
        ' ValidateData checks for duplicates.
        ShuffleCodes(grpStockNo, txtStockNo_1, 10)

    End Sub

    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The action is chosen from the sender's name by substring, and the first match in this chain
    ''' wins; for example "tsbSubmitJob" hits "Submit" before "JobScript" is tested, so new control
    ''' names must not contain an earlier keyword.
    ''' </summary>
    Private Sub CentralClickHandler(sender As Object, e As EventArgs) Handles _
                                                        tsmShowStatus.Click,
                                                        tsmViewJobScript.Click,
                                                        tsmReset.Click,
                                                        tsmPrintScreen.Click,
                                                        tsmSubmitJob.Click,
                                                        tsmClose.Click,
                                                        tsmClearOnExit.Click,
                                                        tsmRetainParameters.Click,
                                                        tsmUndoChanges.Click,
                                                        tsmSaveReportPreset.Click,
                                                        tsmRetrieveReportPreset.Click,
                                                        tsbSaveReportPreset.Click,
                                                        tsbRetrieveReportPreset.Click,
                                                        tsbUndoChanges.Click,
                                                        tsbReset.Click,
                                                        tsbPrintScreen.Click,
                                                        tsbSubmitJob.Click


        If sender IsNot Nothing Then
            ' Non-ToolStripItem senders are ignored, because the name is the only thing the
            ' handler dispatches on.
            Dim tsndr As ToolStripItem = TryCast(sender, ToolStripItem)
            If tsndr IsNot Nothing Then

                Dim action As String = tsndr.Name
                If action.Contains("Submit") Then
                    SubmitJob(sender, e)
                ElseIf action.Contains("Status") Then
                    TELTANORGlobal.ShowStatus("Client server activity")
                ElseIf action.Contains("JobScript") Then
                    If CurrReportRequestResponse IsNot Nothing Then
                        frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber,
                                                            CurrReportRequestResponse.JobScriptInfo)
                    Else
                        MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
                    End If

                ElseIf action.Contains("Retain") Then
                    ' Retain parameters and clear on exit are kept mutually exclusive: checking
                    ' either one unchecks the other, and unchecking leaves the other as it was.
                    tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                    If tsmRetainParameters.Checked Then tsmClearOnExit.Checked = False
                ElseIf action.Contains("ClearOnExit") Then
                    tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                    If tsmClearOnExit.Checked Then tsmRetainParameters.Checked = False
                ElseIf action.Contains("SaveReportPreset") Then
                    ' Saving a preset also turns off clear on exit.
                    tsmClearOnExit.Checked = False
                    SavePresets()
                ElseIf action.Contains("RetrieveReportPreset") Then
                    LoadPresets()
                ElseIf action.Contains("Print") Then
                    TELTANORFormPrinter.PrintForm(Me, True, True)
                ElseIf action.Contains("Undo") Then
                    ' Undo and reset both restore the defaults through ClearForm; neither reloads
                    ' a preset.
                    ClearForm()
                ElseIf action.Contains("Reset") Then
                    ClearForm()
                ElseIf action.Contains("Close") Then
                    CloseForm(Me)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Every handled sender is a toolbar button, so DirectCast to ToolStripButton holds for all of
    ''' them.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) Handles _
                                                                          tsbSaveReportPreset.EnabledChanged,
                                                                             tsbRetrieveReportPreset.EnabledChanged,
                                                                             tsbUndoChanges.EnabledChanged,
                                                                             tsbReset.EnabledChanged,
                                                                             tsbPrintScreen.EnabledChanged,
                                                                             tsbSubmitJob.EnabledChanged
        If sender IsNot Nothing Then

            Dim tsndr As ToolStripButton = DirectCast(sender, ToolStripButton)
            ' Maps a toolbar name to its menu twin by swapping the prefix, e.g. "tsbPrintScreen"
            ' becomes "tsmPrintScreen"; a menu item named any other way will not follow its
            ' button.
            Dim tsm As String = "tsm" & tsndr.Name.Substring(3)
            Dim tsStripMenu As ToolStripMenuItem = Nothing

            ' The twin's parent menu is not known, so every top-level menu's drop-down is searched
            ' by key.
            For k As Integer = 0 To MenuStrip1.Items.Count - 1
                Try
                    ' A top-level item that is not a ToolStripMenuItem makes the cast throw, and
                    ' that menu is skipped.
                    tsStripMenu = CType(CType(MenuStrip1.Items.Item(k), ToolStripMenuItem).DropDownItems.Item(tsm), ToolStripMenuItem)
                Catch ex As Exception
                    Continue For
                End Try

                If tsStripMenu IsNot Nothing Then
                    tsStripMenu.Enabled = tsndr.Enabled
                End If
            Next k

        End If
    End Sub


    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Undo is hidden at load, so its actions can still be reached only through code or
            ' shortcut keys.
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmTA1100_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmTA1100_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            ' Passing Nothing clears the status message as soon as the user types.
            DisplayStatus(Nothing)

        Catch ex As Exception

        End Try


    End Sub

#End Region


#Region "Nested class"

    ''' <summary>
    ''' Holds one TA1100 request and turns it into the fixed-width record the report launcher sends;
    ''' field order and widths in ToString define the record layout.
    ''' </summary>
    Public Class TA1100RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' Used only as the StringBuilder's starting capacity; the real length comes from the
        ''' fields appended in ToString.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000   '<--according to stream file structure - includes header line ('.!PACT')


        Private _dist As String
        Private _FY As String
        ''' <summary>
        ''' Site "0000" is the default here and in the constructor, and the form always passes
        ''' "0000".
        ''' </summary>
        Private _siteNumber As String = "0000"
        Private _streamFile As String = "TA1100ST.!PJSTR.!PACT"
        Private _wareHouse As String
        Private _reportTitle As String = Nothing
        Private _startDate As Date = TELTANORDateTimePicker.ZERO_DATE
        Private _endDate As Date = TELTANORDateTimePicker.ZERO_DATE
        ''' <summary>
        ''' Ten slots, matching the ten stock numbers the form copies in.
        ''' </summary>
        Private _stockNumbers(9) As String

        ''' <summary>
        ''' Filler after the stock numbers: 147 characters of fixed fields plus these 3853 spaces
        ''' make 4000, when the year gives four characters, the site number is four characters and
        ''' each date gives six.
        ''' </summary>
        Private _rfu As String = Space(3853)

        ''' <summary>
        ''' Private, so a request can only be made through the full constructor below.
        ''' </summary>
        Private Sub New()

        End Sub


        Public Sub New(dist As String, wareHouse As String, fy As String, reptTitle As String,
                       startDate As Date, endDate As Date, Optional ByVal siteNumber As String = "0000")
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            Me.ReportTitle = reptTitle
            Me.StartDate = startDate
            Me.EndDate = endDate
            Me.SiteNumber = siteNumber
        End Sub

        ''' <summary>
        ''' Overloads, not Overrides, so this layout is used through IReportRequestParms or the
        ''' TA1100RequestParms type; a call through an Object reference gets Object.ToString
        ''' instead.
        ''' </summary>
        Public Overloads Function ToString() As String Implements IReportRequestParms.ToString

            Dim builder As StringBuilder = New StringBuilder(TA1100RequestParms.SIZE)
            With builder
                ' The district is fitted to 3 characters with zero fill, while the text fields
                ' below use space fill.
                .Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
                .Append(getFullYear(Me.FY))
                ' The site number is appended without padding, so any value other than four
                ' characters shifts every field after it.
                .Append(Me.SiteNumber)
                .Append(CoreRoutines.GetFixedLengthString(Me.StreamFile, 30, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(Me.WareHouse, 2, " "c, True))
                ' Characters 3 and 4 of the full year, so a year of 2024 gives "24" here after the
                ' full "2024" earlier in the record.
                .Append(getFullYear(Me.FY).Substring(2, 2))
                .Append(CoreRoutines.GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
                ' Each date is written as MMDDYY, and the end date follows the start date
                ' directly.
                .Append(getMMDDYYDateFromDate(Me.StartDate))
                .Append(getMMDDYYDateFromDate(Me.EndDate))

                ' Each stock number takes 6 characters, 60 in all for the ten slots.
                For k As Integer = 0 To Me.StockNumbers.Length - 1
                    .Append(CoreRoutines.GetFixedLengthString(Me.StockNumbers(k), 6, " "c, True))
                Next
                .Append(_rfu)

            End With


            Return builder.ToString()
        End Function

        Public Property Dist() As String
            Get
                Return Me._dist
            End Get
            Set(value As String)
                Me._dist = value
            End Set
        End Property

        Public Property WareHouse() As String
            Get
                Return Me._wareHouse
            End Get
            Set(value As String)
                Me._wareHouse = value
            End Set
        End Property

        Public Property EndDate() As Date
            Get
                Return Me._endDate
            End Get
            Set(value As Date)
                Me._endDate = value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return Me._FY
            End Get
            Set(value As String)
                Me._FY = value
            End Set
        End Property

        Public Property ReportTitle() As String
            Get
                Return Me._reportTitle
            End Get
            Set(value As String)
                Me._reportTitle = value
            End Set
        End Property

        Public Property StartDate() As Date
            Get
                Return Me._startDate
            End Get
            Set(value As Date)
                Me._startDate = value
            End Set
        End Property

        Public Property SiteNumber() As String
            Get
                Return Me._siteNumber
            End Get
            Set(value As String)
                Me._siteNumber = value
            End Set
        End Property

        ''' <summary>
        ''' The setter replaces the array, so its length sets how many 6-character stock fields
        ''' ToString writes and can move the filler away from the 4000-character layout.
        ''' </summary>
        Public Property StockNumbers() As String()
            Get
                Return _stockNumbers
            End Get
            Set(value As String())
                _stockNumbers = value
            End Set
        End Property

        Public Property StreamFile() As String
            Get
                Return Me._streamFile
            End Get
            Set(value As String)
                Me._streamFile = value
            End Set
        End Property

    End Class

#End Region

    
End Class

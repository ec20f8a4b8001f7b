' Builds a stock year-end request form. The user picks a warehouse, a From and To fiscal year and
' one of two stock-balance options, and submitting sends a fixed-width FY1200 parameter string to
' the server. Control runs from the submit click through SaveData. SaveData requires the form to
' be dirty, runs ValidateData (warehouse lookup, open-fiscal-year checks, then GetData to build
' CurrReportReqParms), shows the record-count dialog in warning mode and launches the job only if
' that dialog returns OK. CurrWH, CurrFromFY and CurrToFY are shared state that the validation
' handlers refresh and that the count viewer and the job launch read.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Imports TalveVo.modGlobal

''' <summary>
''' Most base overrides (delete, display, form mode, hatch colour) are left empty here; the working
''' path is ClearForm, GetData, ValidateData and SaveData.
''' </summary>
Public Class frmSTRYRE
    Inherits TalveVo.VirtualReportForm

#Region "Class constructors"

    ''' <summary>
    ''' Field initializers, such as the From/To years and the rules array, have already run after
    ''' MyBase.New, so PeformStartupChores sees their values.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode, ByVal reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)

        'This call is required by the designer
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        PeformStartupChores()

    End Sub

    ''' <summary>
    ''' InitializeComponent must come before PeformStartupChores because the chores set properties
    ''' on the designer's controls.
    ''' </summary>
    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        'This call is required by the designer
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        PeformStartupChores()
    End Sub

#End Region

#Region "Private/not overriden methods"

    ''' <summary>
    ''' Order matters here: the status strip manager is created before PopulateSetupOptions and
    ''' ClearForm. Both set the combo's index, and the combo handler ends in ValidateFYFields, which
    ''' writes through DisplayStatus and therefore through SSManager.
    ''' </summary>
    Private Sub PeformStartupChores()
        SetupToolbarAndMenus()

        ' img is a shared bitmap loaded once for the type, so the stock-counts button and menu
        ' item of every instance point at the same image.
        tsbStockCounts.Image = img
        tsmStockCounts.Image = img

        'Create the status strip manager
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, TELTANORStatusStripMode.Normal, DATA_FORM_MODE.Edit)

        PopulateSetupOptions()

        'Set user's access levels
        Dim allowChangingFY As Boolean = UserSecurityManager.USERSEC_STRYRE.AllowUserToEnterFY
        txtFY1.Editable = allowChangingFY
        txtFY2.Editable = allowChangingFY

        ClearForm()
        LoadPresets()
    End Sub

    ''' <summary>
    ''' Builds the two processing choices from the current From/To years. The combo index later
    ''' becomes the processing option sent to the server: index 0 gives "1" and index 1 gives "2".
    ''' </summary>
    Private Sub PopulateSetupOptions()
        With cmbProcessStockBalances
            .Clear()

            .AddItem("1 - Initialize stock balances to zero in " & getFullYear(CurrToFY), "1")
            .AddItem("2 - Carry forward " & getFullYear(CurrFromFY) & " ending stock balances to " & getFullYear(CurrToFY) & " beginning stock balances")

            'Initialize the rules based on the current FY's
            rules = {"(" & getFullYear(CurrFromFY) & " and " & getFullYear(CurrToFY) & " must be open)",
                    "(" & getFullYear(CurrFromFY) & " must be closed, " & getFullYear(CurrToFY) & " must be open)"}

            ' If the combo raises SelectedIndexChanged here, the handler reads rules(0) and calls
            ' ValidateFYFields, so rules must already hold the year-specific text built just
            ' above.
            .SelectedIndex = 0
        End With
    End Sub

#Region "Presets save/load code"

    Private Sub LoadPresets()
    End Sub

    Private Sub SavePresets()
    End Sub

    Private Sub ClearPresets()
    End Sub

#End Region

    ''' <summary>
    ''' The submit button is disabled while SaveData runs so it can't be clicked again meanwhile;
    ''' the Finally re-enables it even if SaveData throws.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As System.EventArgs)
        tsbSubmitJob.Enabled = False
        Try
            DisplayStatus("Submitting report. Please wait...")

            ' IsDirty is cleared only after a successful launch. SaveData then refuses an
            ' identical resubmission until a text, checkbox or combo change sets IsDirty again.
            If (SaveData()) Then IsDirty = False
        Finally
            tsbSubmitJob.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Assigns icons and shortcut-hint tooltips to the toolbar buttons, and the same icons to the
    ''' matching menu items; the tooltips only describe the keys.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        With tsbSaveReportPreset
            .Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
            .ToolTipText = "Save report preset [Ctrl+A]"
        End With

        With tsbRetrieveReportPreset
            .Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
            .ToolTipText = "Retrieve report preset [Ctrl+T]"
        End With

        With tsbPrintScreen
            .Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
            .ToolTipText = "Print screen [F11]"
        End With

        With tsbUndoChanges
            .Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
            .ToolTipText = "Undo changes [Ctrl+U]"
        End With

        With tsbReset
            .Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
            .ToolTipText = "Reset back to defaults [Ctrl+R]"
        End With

        With tsbSubmitJob
            .Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
            .ToolTipText = "Submit job [Ctrl+S]"
        End With

        With tsmSaveReportPreset
            .Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        End With

        With tsmRetrieveReportPreset
            .Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        End With

        With tsmPrintScreen
            .Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        End With

        With tsmUndoChanges
            .Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        End With

        With tsmReset
            .Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        End With

        With tsmSubmitJob
            .Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        End With
    End Sub

    ''' <summary>
    ''' Returns the year after thisYear as a string, going through getFullYear first. For example,
    ''' "2023" read by Val gives 2023, and the result is "2024". A Nothing input returns Nothing
    ''' instead of a year.
    ''' </summary>
    Private Function GetNextYear(ByVal thisYear As String) As String
        If (thisYear Is Nothing) Then
            Return Nothing
        Else
            thisYear = getFullYear(thisYear)
            Return CStr(Val(thisYear) + 1)
        End If
    End Function

#End Region

#Region "Normal properties"

    'From FY based on user's system year
    Private _currFromFY As String = getFullYear(TELTANORClass.UserYear)
    ''' <summary>
    ''' Gets or sets the "From FY" that is currently selected on the form
    ''' </summary>
    ''' <value>The "From FY" that is entered on the form</value>
    ''' <returns>The "From FY" stored in the form</returns>
    ''' <remarks></remarks>
    Public Property CurrFromFY() As String
        Get
            Return _currFromFY
        End Get
        Set(ByVal nKey As String)
            _currFromFY = nKey
            ' Every assignment, even of an unchanged year, rewrites the rule texts and both combo
            ' items; ValidateFYFields compares before assigning to avoid needless rewrites.
            UpdateComboAndLabelDescription(Me, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds rules and the two combo item texts from CurrFromFY and CurrToFY. With full years
    ''' 2023 and 2024, option 2's rule reads "(2023 must be closed, 2024 must be open)". Any
    ''' exception is swallowed, so rules may already be updated while the item texts keep their old
    ''' values.
    ''' </summary>
    Private Sub UpdateComboAndLabelDescription(ByVal sender As Object, ByVal e As EventArgs)
        Try
            'Initialize the rules based on the current FY's
            rules = {"(" & getFullYear(CurrFromFY) & " and " & getFullYear(CurrToFY) & " must be open)",
                    "(" & getFullYear(CurrFromFY) & " must be closed, " & getFullYear(CurrToFY) & " must be open)"}

            'Change the available combo options
            With cmbProcessStockBalances
                .Items(0) = "1 - Initialize stock balances to zero in " & getFullYear(CurrToFY)
                .Items(1) = "2 - Carry forward " & getFullYear(CurrFromFY) & " ending stock balances to " & getFullYear(CurrToFY) & " beginning stock balances"
            End With
        Catch ex As Exception
            'Leave this empty
        End Try
    End Sub

    ''' <summary>
    ''' Open-fiscal-year summary fetched by ValidateFYFields for the current warehouse; that method
    ''' reads Nothing here as more than two open years.
    ''' </summary>
    Private _currOpenFYInfo As MasterfileBroker.OpenFYInfo = Nothing
    Public Property CurrOpenFYInfo() As MasterfileBroker.OpenFYInfo
        Get
            Return _currOpenFYInfo
        End Get
        Set(ByVal open As MasterfileBroker.OpenFYInfo)
            _currOpenFYInfo = open
        End Set
    End Property

    ''' <summary>
    ''' Server answer from the last launch. SaveData sets it and the job-script menu item reads its
    ''' job number and script info, so it stays Nothing until a job has been submitted.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal response As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = response
        End Set
    End Property

    'To FY is the year following the From FY
    Private _currToFY As String = GetNextYear(CurrFromFY)
    ''' <summary>
    ''' Gets or sets the "To FY" that is currently selected on the form
    ''' </summary>
    ''' <value>The "To FY" that is entered on the form</value>
    ''' <returns>The "To FY" stored in the form</returns>
    ''' <remarks></remarks>
    Public Property CurrToFY() As String
        Get
            ' The backing field is initialized from CurrFromFY. This works only because
            ' _currFromFY is declared, and so initialized, earlier in the class; with the opposite
            ' order GetNextYear would receive Nothing and return Nothing.
            Return _currToFY
        End Get
        Set(ByVal nKey As String)
            _currToFY = nKey
            UpdateComboAndLabelDescription(Me, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Warehouse text copied from the form by GetData and passed as the job warehouse.
    ''' </summary>
    Private _currWarehouse As String
    Public Property CurrWarehouse() As String
        Get
            Return _currWarehouse
        End Get
        Set(ByVal nKey As String)
            _currWarehouse = nKey
        End Set
    End Property

    ''' <summary>
    ''' GetData resets this to the user's year rather than reading the FY boxes.
    ''' </summary>
    Private _currFY As String = TELTANORClass.UserYear
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal nKey As String)
            _currFY = nKey
        End Set
    End Property

    ''' <summary>
    ''' Warehouse record resolved by HandleWarehouseValidation. Nothing means no record was found or
    ''' the box is empty. An inaccessible record is still kept here, so the validators can report
    ''' "not accessible".
    ''' </summary>
    Private _currWH As MasterfileBroker.WAREHOUSERecord = Nothing
    Public Property CurrWH() As MasterfileBroker.WAREHOUSERecord
        Get
            Return _currWH
        End Get
        Set(ByVal nKey As MasterfileBroker.WAREHOUSERecord)
            _currWH = nKey
        End Set
    End Property

    Private _currReportTitle As String = Nothing
    Public Property CurrReportTitle() As String
        Get
            Return _currReportTitle
        End Get
        Set(ByVal nKey As String)
            _currReportTitle = nKey
        End Set
    End Property

    Private _currReportType As String = "1"
    Public Property CurrReportType() As String
        Get
            Return _currReportType
        End Get
        Set(ByVal nKey As String)
            _currReportType = nKey
        End Set
    End Property

    Private _currInclude As String = "3"
    Public Property CurrInclude() As String
        Get
            Return _currInclude
        End Get
        Set(ByVal nKey As String)
            _currInclude = nKey
        End Set
    End Property

    Private _currPrintAddtl As Boolean = False
    Public Property CurrPrintAdditional() As Boolean
        Get
            Return _currPrintAddtl
        End Get
        Set(ByVal nKey As Boolean)
            _currPrintAddtl = nKey
        End Set
    End Property

    Private _currPrintLastOrder As Boolean = False
    Public Property CurrPrintLastOrder() As Boolean
        Get
            Return _currPrintLastOrder
        End Get
        Set(ByVal nKey As Boolean)
            _currPrintLastOrder = nKey
        End Set
    End Property

    Private _caller As Object
    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property

    ''' <summary>
    ''' Created in PeformStartupChores; DisplayStatus goes through it, so status messages can only
    ''' be shown after that point.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ''' <summary>
    ''' Built by GetData from the form controls. The setter is private, so only this form replaces
    ''' it, and SaveData passes it to the server.
    ''' </summary>
    Private _currReportReqParms As FY1200RequestParms
    Public Property CurrReportReqParms() As FY1200RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal reportParms As FY1200RequestParms)
            _currReportReqParms = reportParms
        End Set
    End Property

#End Region

#Region "Public properties"

    ''' <summary>
    ''' Restores defaults: the global warehouse, the user's year as From FY, and the following year
    ''' as a two-digit To FY. For example, "2024".Substring(2) gives "24" when GetNextYear returns a
    ''' four-digit year. Any exception stops the reset at that point and is swallowed, leaving later
    ''' fields as they were.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY1.Text = TELTANORClass.UserYear
            txtFY2.Text = GetNextYear(txtFY1.Text).Substring(2)
            cmbProcessStockBalances.SelectedIndex = 0
            chkGenerateNewFYRecord.Checked = False
            chkInitVendorInfo.Checked = False

            cmbProcessStockBalances.Focus()
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Both CloseForm overloads just close the form; FormClosing then clears presets if Clear On
    ''' Exit is checked.
    ''' </summary>
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    Public Overrides Sub CloseForm(ByVal caller As Object)
        Me.Close()
    End Sub

    Public Overrides Function DeleteData() As Boolean
        'Does Nothing
    End Function

    Public Overrides Function DeleteData(ByVal data As Object) As Boolean
        'Does nothing
    End Function

    Public Overrides Sub DisplayData()
        'Do nothing
    End Sub

    Public Overrides Sub DisplayData(ByVal data As Object)
        'Does NOTHING
    End Sub

    Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        'Does NOTHING
    End Sub

    ''' <summary>
    ''' Routes messages to the status strip; Nothing is passed elsewhere to clear it.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Copies the screen into CurrReportReqParms in the constructor's order: district, logon
    ''' warehouse, user year, typed warehouse, generate-records flag, the raw From/To FY texts, the
    ''' option number and, in the last-order position, the init-vendor-info checkbox.
    ''' </summary>
    Public Overrides Sub GetData()
        'Fill these properties up from form values
        CurrWarehouse = txtWarehouse.Text
        ' CurrFY takes the user's year, not the From FY box.
        CurrFY = TELTANORClass.UserYear

        ' SelectedIndex + 1 turns the combo's 0-based index into the option code, so index 1 gives
        ' "2" and a -1 index would give "0".
        CurrReportReqParms = New FY1200RequestParms(TELTANORClass.UserDiNo, __GlobalWarehouse.WhNo,
                                                    CurrFY, CurrWarehouse,
                                                    chkGenerateNewFYRecord.Checked, txtFY1.Text, txtFY2.Text,
                                                    (cmbProcessStockBalances.SelectedIndex + 1).ToString, chkInitVendorInfo.Checked)

        Dim reportParms = CurrReportReqParms
    End Sub

    ''' <summary>
    ''' Ignores parms and reads the form instead.
    ''' </summary>
    Public Overrides Sub GetData(ByVal parms As Object)
        GetData()
    End Sub

    Public Overrides Property HatchColor() As System.Drawing.Color
        Get
            'Does nothing
        End Get
        Set(ByVal value As System.Drawing.Color)
            'Does nothing
        End Set
    End Property

    ''' <summary>
    ''' Runs the submission gates in order, and each failing gate returns False before the job
    ''' launcher is called. The gates are: the form must have changed, validation must pass, and the
    ''' record-count dialog must be confirmed.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        'Check for changes
        If (Not IsDirty) Then
            DisplayStatus("You are trying to launch a job identical to the previous one. Please try changing one or more fields on the screen and submit again")
            Return False
        End If

        'Validate data from the screen
        If (Not ValidateData()) Then
            Return False
        End If

        'Confirm the year-end record counts
        If (LaunchStockCountsViewer(Me, EventArgs.Empty, True) <> Windows.Forms.DialogResult.OK) Then
            Return False
        End If

        'Launch the year-end job on the server
        CurrReportRequestResponse = MasterfileBroker.LaunchFYEndJobFY1200(EntryPoint._MySocketProxy, CurrReportReqParms)
        ' The response's text goes to the status bar whether or not the launch succeeded.
        DisplayStatus(CurrReportRequestResponse.ToString)

        ' IsOK decides whether SubmitJob clears IsDirty.
        Return CurrReportRequestResponse.IsOK
    End Function

    Public Overrides Function SaveData(ByVal data As Object) As Boolean
        Return SaveData()
    End Function

    'SetFormMode() and SetFormMode(ByVal mode as DATA_FORM_MODE) don't do anything here.
    Public Overrides Sub SetFormMode()
        'Does nothing here
    End Sub

    Public Overrides Sub SetFormMode(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        'Does NOTHING HERE
    End Sub

    ''' <summary>
    ''' Refreshes the warehouse first so CurrWH matches the box, then builds the request parameters.
    ''' Only then does it check the warehouse, the fiscal-year rules and the two FY boxes, stopping
    ''' at the first failure with focus moved to the offending control.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        'Check warehouse
        HandleWarehouseValidation(Me, EventArgs.Empty)
        GetData()

        ' CurrWH here is the record just refreshed by HandleWarehouseValidation.
        If (CurrWH Is Nothing) Then
            DisplayStatus("Warehouse not defined")
            txtWarehouse.Focus()
            Return False
        ElseIf (Not CurrWH.IsAccessible) Then
            DisplayStatus("Warehouse not accessible")
            txtWarehouse.Focus()
            Return False
        ElseIf Not ValidateFYFields(Me, EventArgs.Empty) Then
            Return False
        ElseIf String.IsNullOrEmpty(Trim(txtFY1.Text)) Then
            DisplayStatus("'From FY' is missing")
            txtFY1.Focus()
            Return False
        ElseIf String.IsNullOrEmpty(Trim(txtFY2.Text)) Then
            DisplayStatus("'To FY' is missing")
            txtFY2.Focus()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Checks the FY pair against the selected option using server data. It fetches the warehouse's
    ''' open-year info, syncs CurrFromFY/CurrToFY with the boxes, loads both FiscalYear records and
    ''' then applies the option's rule. When the combo is the sender, the (Open)/(Closed) labels are
    ''' left alone. Any exception returns False.
    ''' </summary>
    Private Function ValidateFYFields(ByVal sender As Object, ByVal e As EventArgs) As Boolean
        Try
            DisplayStatus(Nothing)

            'Clear the label texts if we are not validating stepcode combobox
            If (sender IsNot cmbProcessStockBalances) Then
                ' Labels are reset to (None) first, so a failure before the year lookups leaves no
                ' stale Open/Closed text.
                lblFY1.Text = "(None)"
                lblFY2.Text = "(None)"
            End If

            'Open Fiscal Year info -- get and validate entry
            If (CurrWH Is Nothing) Then
                DisplayStatus("Please enter a valid warehouse number.")
                Return False
            Else
                CurrOpenFYInfo = MasterfileBroker.GetOpenFYInfo(EntryPoint._MySocketProxy,
                                                                New MasterfileBroker.OpenFYInfoGetParms(__GlobalDistrict.DistNo, CurrWH.WhNo))
            End If

            ' A Nothing reply is reported as more than two open years, and a count of zero or less
            ' as none open; either stops validation before the year records are read.
            If (CurrOpenFYInfo Is Nothing) Then
                DisplayStatus("There are more than two open fiscal years for this warehouse. Can't continue.")
                Return False
            ElseIf (CurrOpenFYInfo.NoOfOpenFY <= 0) Then
                DisplayStatus("No fiscal years are open for this warehouse. Can't continue.")
                Return False
            End If

            'See what step code we have been given
            Dim stepcode As Integer = cmbProcessStockBalances.SelectedIndex
            If (stepcode < 0) Then Return False

            'Set CurrFromFY and CurrToFY
            If (CurrFromFY <> getFullYear(txtFY1.Text)) Then CurrFromFY = getFullYear(txtFY1.Text)
            If (CurrToFY <> getFullYear(txtFY2.Text)) Then CurrToFY = getFullYear(txtFY2.Text)

            'Set up fiscal years
            Dim fyFrom As MasterfileBroker.FiscalYear = New MasterfileBroker.FiscalYear(CurrWH.WhNo, CurrFromFY)
            Dim fyTo As MasterfileBroker.FiscalYear = New MasterfileBroker.FiscalYear(CurrWH.WhNo, CurrToFY)

            If (Not fyFrom.IsValid) Then
                If (sender IsNot cmbProcessStockBalances) Then lblFY1.Text = "(None)"
                DisplayStatus("The fiscal year control file for " & CurrFromFY & " is not defined")
                Return False
            Else
                If (sender IsNot cmbProcessStockBalances) Then lblFY1.Text = IIf(fyFrom.Open, "(Open)", "(Closed)")
            End If

            If (Not fyTo.IsValid) Then
                If (sender IsNot cmbProcessStockBalances) Then lblFY2.Text = "(None)"
                DisplayStatus("The fiscal year control file for " & CurrToFY & " is not defined")
                Return False
            Else
                If (sender IsNot cmbProcessStockBalances) Then lblFY2.Text = IIf(fyTo.Open, "(Open)", "(Closed)")
            End If

            'Now check to see if what we have picked makes sense
            If (stepcode = 0) Then
                If (Not New MasterfileBroker.FiscalYear(CurrWH.WhNo, CurrFromFY).Open) Then
                    DisplayStatus("You can't make that selection since " & CurrFromFY & " is not open.")
                    Try
                        cmbProcessStockBalances.Focus()
                        Return False
                    Catch ex As Exception
                        'Do nothing
                    End Try
                Else
                    If (Not New MasterfileBroker.FiscalYear(CurrWH.WhNo, CurrToFY).Open) Then
                        DisplayStatus("You can't make that selection since " & CurrToFY & " is not open.")
                        Try
                            cmbProcessStockBalances.Focus()
                            Return False
                        Catch ex As Exception
                            'Do nothing
                        End Try
                    End If
                End If
            Else ' StepCode = 2
                If (New MasterfileBroker.FiscalYear(CurrWH.WhNo, CurrFromFY).Open) Then
                    DisplayStatus("You can't make that selection since " & CurrFromFY & " is open.")
                    Try
                        cmbProcessStockBalances.Focus()
                        Return False
                    Catch ex As Exception
                        'Do nothing
                    End Try
                Else
                    If (Not New MasterfileBroker.FiscalYear(CurrWH.WhNo, CurrToFY).Open) Then
                        DisplayStatus("You can't make that selection since " & CurrToFY & " is not open.")
                        Try
                            cmbProcessStockBalances.Focus()
                            Return False
                        Catch ex As Exception
                            'Do nothing
                        End Try
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return ValidateData()
    End Function

#End Region

#Region "Methods proper to this report"

#Region "Control events"
    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        lblReportInfo.Text = str
    End Sub

    ''' <summary>
    ''' Handles Validated for the warehouse and both FY boxes. It runs ValidateNumericValues on the
    ''' sender, then revalidates the FY pair only when an FY box was left and the user may edit FY
    ''' values. HandleWarehouseValidation also handles txtWarehouse.Validated and covers the
    ''' warehouse side.
    ''' </summary>
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtWarehouse.Validated, txtFY1.Validated, txtFY2.Validated
        Try
            ValidateNumericValues(sender, e, 2)

            'Validate the FY fields only if the user may enter them
            If (UserSecurityManager.USERSEC_STRYRE.AllowUserToEnterFY) Then
                If (sender Is txtFY1 OrElse sender Is txtFY2) Then ValidateFYFields(sender, e)
            End If
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the typed warehouse number for the current district and stores the result in
    ''' CurrWH. The name label is painted blue when the warehouse is accessible and maroon
    ''' otherwise, and the record is kept in the label's Tag. The method ends by revalidating the FY
    ''' pair against the new warehouse.
    ''' </summary>
    Private Sub HandleWarehouseValidation(ByVal sender As Object, ByVal e As EventArgs) Handles txtWarehouse.Validated
        Dim ctlVal As String = txtWarehouse.Text
        Dim goodfc As Color = Color.Blue
        Dim badfc As Color = Color.Maroon

        'Validate entered value
        If (Not String.IsNullOrEmpty(ctlVal)) Then
            Dim lRec As MasterfileBroker.WAREHOUSERecord = Nothing

            ' An unchanged warehouse number jumps to the end, skipping both the server lookup and
            ' the FY revalidation.
            If (CurrWH IsNot Nothing AndAlso CurrWH.WhNo = ctlVal) Then GoTo CheckAndExit
            lRec = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                                                                New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo,
                                                                ctlVal)), MasterfileBroker.WAREHOUSERecord)

            'Set appropriate values
            If (Not lRec Is Nothing) Then
                ' Accessible records get IsAccessible set to True here. An inaccessible record is
                ' still stored, so ValidateData can tell "not accessible" from "not defined".
                If (GlobalServerCalls.IsWarehouseAccessible(lRec.WhNo)) Then
                    'Set accessibility and current warehouse
                    lRec.IsAccessible = True
                    CurrWH = lRec

                    'Set name
                    With lblWHName
                        .ForeColor = goodfc
                        .Text = Trim(CType(lRec.Value, TELTANORSystem.Databases.STRSYS.WAREHOUSE).NameAbbr)
                        .Tag = lRec
                    End With
                Else
                    CurrWH = lRec

                    'Set name
                    With lblWHName
                        .ForeColor = badfc
                        .Text = "<INACCESSIBLE>"
                        .Tag = lRec
                    End With
                End If
            Else
                'Set name
                With lblWHName
                    .ForeColor = badfc
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                End With
                CurrWH = Nothing
            End If
        Else
            'Set name
            With lblWHName
                .ForeColor = badfc
                .Text = "<WH NOT DEFINED>"
                .Tag = Nothing
            End With
            CurrWH = Nothing
        End If

        ValidateFYFields(sender, EventArgs.Empty)
CheckAndExit:
    End Sub

#End Region

    ''' <summary>
    ''' Moving focus to the toolbar on hover takes it off the current input control.
    ''' </summary>
    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Single dispatcher for toolbar and menu clicks, matched by substrings of the item's Name and
    ''' tested in order, so the first matching branch wins. A new item whose name contains an
    ''' earlier keyword such as "Submit" or "Print" would be routed there. Undo and Reset both just
    ''' call ClearForm.
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSubmitJob.Click, _
    tsmSubmitJob.Click, tsmShowStatus.Click, tsmViewJobScript.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, _
    tsbSaveReportPreset.Click, tsmSaveReportPreset.Click, tsbRetrieveReportPreset.Click, tsmRetrieveReportPreset.Click, _
    tsbPrintScreen.Click, tsmPrintScreen.Click, tsbUndoChanges.Click, tsbReset.Click, tsmUndoChanges.Click, _
    tsmReset.Click, tsmClose.Click, tsbStockCounts.Click, tsmStockCounts.Click

        If sender Is Nothing Then Exit Sub

        Dim ctl As ToolStripItem = TryCast(sender, ToolStripItem)

        If ctl IsNot Nothing Then
            Dim ctlName = ctl.Name

            If ctlName.Contains("Submit") Then
                SubmitJob(sender, e)
            ElseIf ctlName.Contains("Status") Then
                TELTANORGlobal.ShowStatus("Client server activity")
            ElseIf ctlName.Contains("JobScript") Then
                If (CurrReportRequestResponse IsNot Nothing) Then
                    frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                Else
                    MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
                End If
            ElseIf ctlName.Contains("Retain") Then
                ' Retain Parameters and Clear On Exit act as a pair: checking one unchecks the
                ' other, while unchecking leaves the other as it was.
                tsmRetainParameters.Checked = Not tsmRetainParameters.Checked

                'Checking one must uncheck the other
                If (tsmRetainParameters.Checked) Then tsmClearOnExit.Checked = False
            ElseIf ctlName.Contains("ClearOnExit") Then
                tsmClearOnExit.Checked = Not tsmClearOnExit.Checked

                'Checking one must uncheck the other
                If (tsmClearOnExit.Checked) Then tsmRetainParameters.Checked = False
            ElseIf ctlName.Contains("SaveReportPreset") Then
                ' Saving a preset unchecks Clear On Exit, so closing the form does not run
                ' ClearPresets.
                tsmClearOnExit.Checked = False
                SavePresets()
            ElseIf ctlName.Contains("RetrieveReportPreset") Then
                LoadPresets()
            ElseIf ctlName.Contains("Print") Then
                TELTANORFormPrinter.PrintForm(Me, True, True)
            ElseIf ctlName.Contains("Undo") Then
                ClearForm()
            ElseIf ctlName.Contains("Reset") Then
                ClearForm()
            ElseIf ctlName.Contains("Close") Then
                CloseForm(Me)
            ElseIf ctlName.Contains("StockCounts") Then
                ' The stock-counts viewer opened from here is informational: its dialog result is
                ' ignored, unlike the warning-mode call in SaveData.
                If ValidateStockCountsLaunchability(sender, e) Then _
                    LaunchStockCountsViewer(sender, e, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors each toolbar button's Enabled value onto the menu item named with "tsm" in place of
    ''' the first three characters, e.g. tsbSubmitJob to tsmSubmitJob. It searches the dropdown of
    ''' every top-level menu.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSubmitJob.EnabledChanged, _
    tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbPrintScreen.EnabledChanged, _
    tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, tsbStockCounts.EnabledChanged

        'Updates menu items status to that of toolbar items' enabled status
        If sender Is Nothing Then Exit Sub

        Dim ctl As ToolStripButton = CType(sender, ToolStripButton)
        Dim toBeFoundCtl As String = "tsm" & ctl.Name.Substring(3)
        Dim foundCtl As ToolStripMenuItem = Nothing

        For i As Integer = 0 To MenuStrip1.Items.Count - 1
            Try
                ' A lookup by a name that is absent returns Nothing. A top-level item that is not
                ' a ToolStripMenuItem makes the cast throw, and the loop just moves on.
                foundCtl = CType(CType(MenuStrip1.Items.Item(i), ToolStripMenuItem).DropDownItems.Item(toBeFoundCtl), ToolStripMenuItem)
            Catch ex As Exception
                'Do Nothing
                Continue For
            End Try

            If foundCtl IsNot Nothing Then foundCtl.Enabled = ctl.Enabled
        Next
    End Sub

    ''' <summary>
    ''' This array belongs to each instance of this form.
    ''' PopulateSetupOptions and UpdateComboAndLabelDescription replace it with year-specific text.
    ''' Its entries are indexed by the combo's SelectedIndex and must match the items one for one.
    ''' </summary>
    Private rules() As String = {"('From year' and 'To year' must be open)",
                                 "('From year' must be closed, 'To year' must be open)"}
    ''' <summary>
    ''' Shows the rule text for the picked option and revalidates the FY pair with the combo as
    ''' sender, so the FY labels are left as they are. It then marks the form dirty so a changed
    ''' option can be submitted.
    ''' </summary>
    Private Sub cmbProcessStockBalances_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbProcessStockBalances.SelectedIndexChanged
        Try
            If cmbProcessStockBalances.SelectedIndex >= 0 Then
                lblProcessStockBalances.Text = rules(cmbProcessStockBalances.SelectedIndex)
            Else
                lblProcessStockBalances.Text = Nothing
            End If

            ValidateFYFields(sender, EventArgs.Empty)
            IsDirty = True
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Gate for the stock-counts menu. It runs ValidateData only for its side effects (refreshed
    ''' CurrWH, rebuilt parameters, status text) and ignores its result. It then repeats the
    ''' warehouse and empty-box checks and requires both fiscal-year control records to exist,
    ''' reporting missing years in a message box.
    ''' </summary>
    Private Function ValidateStockCountsLaunchability(ByVal sender As Object, ByVal e As EventArgs) As Boolean
        Try
            'Check warehouse
            ValidateData()

            If (CurrWH Is Nothing) Then
                DisplayStatus("Warehouse not defined")
                txtWarehouse.Focus()
                Return False
            ElseIf (Not CurrWH.IsAccessible) Then
                DisplayStatus("Warehouse not accessible")
                txtWarehouse.Focus()
                Return False
            ElseIf String.IsNullOrEmpty(Trim(txtFY1.Text)) Then
                DisplayStatus("'From FY' is missing")
                txtFY1.Focus()
                Return False
            ElseIf String.IsNullOrEmpty(Trim(txtFY2.Text)) Then
                DisplayStatus("'To FY' is missing")
                txtFY2.Focus()
                Return False
            End If

            ' These records are built from the raw box text rather than from the full-year
            ' CurrFromFY/CurrToFY, and the messages pass FY through getFullYear for display.
            Dim fromFY = New MasterfileBroker.FiscalYear(CurrWH.WhNo, txtFY1.Text)
            Dim toFY = New MasterfileBroker.FiscalYear(CurrWH.WhNo, txtFY2.Text)
            If Not fromFY.IsValid Then
                MsgBox("The fiscal year control file for " & getFullYear(fromFY.FY) & " is not defined", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "FY undefined")
                Return False
            ElseIf Not toFY.IsValid Then
                MsgBox("The fiscal year control file for " & getFullYear(toFY.FY) & " is not defined", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "FY undefined")
                Return False
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fetches the year-end record counts for CurrFromFY/CurrToFY and shows them in
    ''' dlgFYRecordCounts, together with the warehouse, both FiscalYear records, the 1-based option
    ''' code and the generate-records flag. warningMode is True only on the submit path. If CurrWH
    ''' is Nothing or the server call throws, the Catch returns Cancel, which SaveData treats as not
    ''' confirmed.
    ''' </summary>
    Private Function LaunchStockCountsViewer(ByVal sender As Object, ByVal e As EventArgs, ByVal warningMode As Boolean) As DialogResult
        Try
            Dim getParms = New MasterfileBroker.YearEndRecCountInfoGetParms(__GlobalDistrict.DistNo, CurrWH.WhNo, CurrFromFY, CurrToFY)
            Dim data As MasterfileBroker.YearEndRecCountInfo = MasterfileBroker.GetYearEndRecCountInfo(EntryPoint._MySocketProxy, getParms)
            With dlgFYRecordCounts
                .IsWarningMode = warningMode
                .CurrData = data
                .CurrWH = CurrWH
                .CurrFromFY = New MasterfileBroker.FiscalYear(CurrWH.WhNo, txtFY1.Text)
                .CurrToFY = New MasterfileBroker.FiscalYear(CurrWH.WhNo, txtFY2.Text)
                .CurrStepCode = cmbProcessStockBalances.SelectedIndex + 1
                .CurrGenerateNewRecsFlag = chkGenerateNewFYRecord.Checked
                .ShowDialog(Me)
            End With
        Catch ex As Exception
            'The counts could not be shown, so the job is not confirmed
            Return Windows.Forms.DialogResult.Cancel
        End Try

        ' After ShowDialog returns, the dialog's DialogResult is the caller's answer.
        Return dlgFYRecordCounts.DialogResult
    End Function

    ''' <summary>
    ''' Any edit in the warehouse or FY boxes makes submission possible again by marking the form
    ''' dirty; the two checkboxes are handled the same way below.
    ''' </summary>
    Private Sub txtWarehouse_TextChanged(sender As Object, e As EventArgs) Handles txtWarehouse.TextChanged, txtFY1.TextChanged, txtFY2.TextChanged
        IsDirty = True
    End Sub

    Private Sub chkGenerateNewFYRecord_CheckedChanged(sender As Object, e As EventArgs) Handles chkGenerateNewFYRecord.CheckedChanged, chkInitVendorInfo.CheckedChanged
        IsDirty = True
    End Sub

    ''' <summary>
    ''' Clear On Exit wipes presets however the form is closed.
    ''' </summary>
    Private Sub frmSTRYRE_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If tsmClearOnExit.Checked Then ClearPresets()
    End Sub

    ''' <summary>
    ''' When the form receives a key press, the status message is cleared.
    ''' </summary>
    Private Sub frmSTRYRE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Users without access get a message and the form closes before anything else runs in this
    ''' handler. IsDirty starts True so the first SaveData passes its unchanged-job check.
    ''' </summary>
    Private Sub frmSTRYRE_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            'Exit here if user has no access
            If (Not UserSecurityManager.USERSEC_STRYRE.AllowAccess) Then
                MsgBox("You do not have access to this module", MsgBoxStyle.Critical, "Access denied")
                Me.Close()
                Exit Sub
            End If

            'Set ISDIRTY to TRUE here so that the form can actually run
            IsDirty = True
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    Private Sub frmSTRYRE_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            cmbProcessStockBalances.Focus()
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

#End Region

#Region "Helper class to define report elements"

    ''' <summary>
    ''' Holds the FY1200 job parameters and serializes them in a fixed field order. The
    ''' parameterless constructor is private, so callers must supply all nine values.
    ''' </summary>
    Public Class FY1200RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' Initial StringBuilder capacity. With four-character years and one-character yes/no
        ''' flags, the fields add up to 3+2+4+2+1+4+4+1+1 = 22; the builder grows past this if they
        ''' are longer.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 22

        Private _dist As String
        Private _logonWH As String
        Private _FY As String
        Private _jobWH As String
        Private _generateRecords As Boolean
        Private _fromFY As String
        Private _toFY As String
        Private _processingOption As String
        Private _lastOrderFlag As Boolean

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Stores the values as given; no trimming or width checks happen until ToString.
        ''' </summary>
        Public Sub New(ByVal dist As String,
                ByVal logonWH As String,
                ByVal fy As String,
                ByVal jobWH As String,
                ByVal generateRecsFlag As Boolean,
                ByVal fromFY As String,
                ByVal toFY As String,
                ByVal processingOption As String,
                ByVal lastOrderFlag As Boolean)

            Me.Dist = dist
            Me.LogonWH = logonWH
            Me.FY = fy
            Me.JobWH = jobWH
            Me.GenerateRecords = generateRecsFlag
            Me.FromFY = fromFY
            Me.ToFY = toFY
            Me.ProcessingOption = processingOption
            Me.LastOrderFlag = lastOrderFlag
        End Sub

        ''' <summary>
        ''' Concatenates the fields with no separators, so field order and widths form the layout of
        ''' the request string. The district is 3 characters filled with "0", both warehouses 2
        ''' characters filled with spaces, and the option 1 character. Years come from getFullYear
        ''' and flags from BooleanToHPYesNo. Shadows means Object.ToString still runs when called
        ''' through an Object reference.
        ''' </summary>
        Public Shadows Function ToString() As String Implements IReportRequestParms.ToString
            Dim sRet As New System.Text.StringBuilder(SIZE)

            sRet.Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
            sRet.Append(CoreRoutines.GetFixedLengthString(Me.LogonWH, 2, " "c, True))
            sRet.Append(getFullYear(Me.FY))
            sRet.Append(CoreRoutines.GetFixedLengthString(Me.JobWH, 2, " "c, True))
            sRet.Append(BooleanToHPYesNo(Me.GenerateRecords, False))
            sRet.Append(getFullYear(Me.FromFY))
            sRet.Append(getFullYear(Me.ToFY))
            sRet.Append(CoreRoutines.GetFixedLengthString(Me.ProcessingOption, 1, " "c, True))
            sRet.Append(BooleanToHPYesNo(Me.LastOrderFlag, False))

            Return sRet.ToString
        End Function

        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property

        Public Property GenerateRecords() As Boolean
            Get
                Return _generateRecords
            End Get
            Set(ByVal value As Boolean)
                _generateRecords = value
            End Set
        End Property

        ''' <summary>
        ''' GetData fills this from the init-vendor-info checkbox.
        ''' </summary>
        Public Property LastOrderFlag() As Boolean
            Get
                Return _lastOrderFlag
            End Get
            Set(ByVal value As Boolean)
                _lastOrderFlag = value
            End Set
        End Property

        Public Property LogonWH() As String
            Get
                Return _logonWH
            End Get
            Set(ByVal value As String)
                _logonWH = value
            End Set
        End Property

        Public Property ToFY() As String
            Get
                Return _toFY
            End Get
            Set(ByVal value As String)
                _toFY = value
            End Set
        End Property

        Public Property FY() As String
            Get
                Return _FY
            End Get
            Set(ByVal value As String)
                _FY = value
            End Set
        End Property

        ''' <summary>
        ''' Option code "1" or "2" from the combo, written as one character.
        ''' </summary>
        Public Property ProcessingOption() As String
            Get
                Return _processingOption
            End Get
            Set(ByVal value As String)
                _processingOption = value
            End Set
        End Property

        Public Property JobWH() As String
            Get
                Return _jobWH
            End Get
            Set(ByVal value As String)
                _jobWH = value
            End Set
        End Property

        Public Property FromFY() As String
            Get
                Return _fromFY
            End Get
            Set(ByVal value As String)
                _fromFY = value
            End Set
        End Property
    End Class

#End Region

    ''' <summary>
    ''' Shared icon loaded once when the type is first used and assigned to the stock-counts button
    ''' and menu item of every instance.
    ''' </summary>
    Private Shared img As Bitmap = TELTANORGlobal.GetTELTANORIcon("icoQSSXML24").ToBitmap

End Class

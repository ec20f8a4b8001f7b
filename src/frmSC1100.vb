Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORConstants
Imports TELTANORNetWCFServicesWrapper.BusObj_Module
Imports System.Text


''' <summary>
''' This is a report request screen. It collects a warehouse and a title, builds an
''' SC1100RequestParms record and submits it through ReportLauncher.
''' </summary>
Public Class frmSC1100
    Inherits VirtualReportForm

#Region "Constructor"

    ''' <summary>
    ''' Constructor used to launce a report
    ''' </summary>
    ''' <param name="caller"></param>
    ''' <param name="referenceNode">Original LinkNode selected by the User, this item holds information about what 
    ''' report the user requested</param>
    ''' <param name="reportReq">Holds information about what report instance the user wants to run or view</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal caller As Object, ByVal referenceNode As LinkNode,
                   ByVal reportReq As ReportRequest)
        ' InitializeComponent and PeformStartupChores come after the base constructor, and startup
        ' chores come after InitializeComponent because they use the controls it creates.
        MyBase.New(caller, referenceNode, reportReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' Other startup chores
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Constructor used to view a report already run or in the process of running
    ''' </summary>
    ''' <param name="caller"></param>
    ''' <param name="reportReq">Holds information about what report and rep args</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal caller As Object, ByVal reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' Other startup chores
        PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Holds chores all constructors need to do
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PeformStartupChores()
        ' Setup toolbar
        SetupToolbarAndMenus()

        ' New SCC
        _SSManager = New TELTANORStatusStripManager(Me)
        ' The status strip manager must exist before any DisplayStatus call, because DisplayStatus
        ' calls through SSManager.
        _SSManager.SetUpStatusStrips(True, True, True, False, False, _
            False, True, True, True, TELTANORStatusStripMode.NotGridded, DATA_FORM_MODE.ENTER_MODE)

        ' Clear form
        ClearForm()

        ' Load global presets. The (global) presets are composed of bulktags. This is as of using a global class
        ' to manage presets. Reports that do not use the global class, are to retrieve the Globla Presets as 
        '  I used to do.
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            ' This runs after ClearForm, so saved presets overwrite the defaults ClearForm just
            ' set.
            LoadPresets()
        End If
    End Sub


    ''' <summary>
    ''' Loads global presets. In the past this code was at every single report. With
    ''' the advent of the new reports and since all use the same screen, it is now very
    ''' advantageous to centralize this code in one place instead of making changes in 
    ''' every report
    ''' </summary>
    ''' <remarks>Pilot version, to see if the new system works
    ''' </remarks>
    Private Sub LoadPresets()
        ' Any failing statement below is skipped and the next one runs. One bad tag therefore
        ' leaves that field unchanged while the others still load.
        On Error Resume Next  ' To prevent error if file does not exist

        ' Use  global presets only is needed, i.e. when you wish to actually save presets
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "SC1100", TELTANORClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then

            txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)

            ' While this runs from the constructor, the form is not yet shown and Focus has no
            ' effect. Focus is then set to the title in the Shown handler.
            txtWarehouse.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Saves global presets. See description in LoadPresets()
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SavePresets()
        ' Update screen data 
        __globalPreset.AddBulkTagValue("wh", txtWarehouse.Text, True)
        ' These tag names and the key values on the next line must match those read in
        ' LoadPresets, or a saved preset will never be found.
        __globalPreset.AddBulkTagValue("title", txtReportTitle.Text, False)
        __globalPreset.SaveBulkTags(__globalPresetSystem, "SC1100", TELTANORClass.UserDiNo, "0001")
    End Sub

    ''' <summary>
    ''' Clears presets
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearPresets()
    End Sub


    ''' <summary>
    ''' Submits the job
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As EventArgs)
        ' Disable submitbutton
        Me.tsbSubmitJob.Enabled = False

        ' Display prompt
        DisplayStatus("Submitting report. Please wait...")

        ' Call the SaveData Method to save and run the report. The business object class should disable or 
        ' If report is already running, it will not be submitted again (trapped at business object level)
        SaveData()

        ' Re-enable submit button
        tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets toolbar and main menu button images
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupToolbarAndMenus()
        '''''''''''''''''''''''''''''''''''''''''''
        ' Assign toolbar and menu images
        '''''''''''''''''''''''''''''''''''''''''''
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
    ' Demonstrates traditional use of presets
    Friend ReadOnly Property CurrPresets As ReportPresets.SC1100Presets
        Get
            Return _currPresets
        End Get
    End Property

    ''' <summary>
    ''' This is taken from the shared defaults once, when the form is constructed.
    ''' </summary>
    Private ReadOnly _currPresets As ReportPresets.SC1100Presets = ReportPresets.DefaultWarrantPresets.SC1100

    ' Demonstrates updated use of report response object.
    ' In VirtualReportForm, the most recent (last) report response object is
    ' automatically saved in module variable _currReportRequestResponse. You can
    ' (should) use this approach to show the user the job number information
    ' returned by the server for as long as you want in every report you make. Upon closing
    ' the report's window, the response type object is automatically flushed or overwritten.
    ' Note that the report response object (class) is fully encapsulated/valid. So once you assign 
    ' a return return type from a method, you can use its methods and properties right away.
    ' You should really try to use the report response class if your report requires launching
    ' a job at the server instead of duplicating some of the code that ties up with it
    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal Value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = Value
        End Set
    End Property

    ' Used to capture screen entry
    Public Property CurrWarehouse() As String
        Get
            Return _currWarehouse
        End Get
        Set(ByVal Value As String)
            _currWarehouse = Value
        End Set
    End Property

    ' Used to capture screen entry
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal Value As String)
            _currFY = Value
        End Set
    End Property

    ' Used to capture screen entry
    Public Property CurrReportTitle() As String
        Get
            Return _currReportTitle
        End Get
        Set(ByVal Value As String)
            _currReportTitle = Value
        End Set
    End Property

    '''''''''''''''''''''''''''''''''''''
    ' Required properties -- you can make these read-only 
    ' and have them set in private methods if you wish
    '''''''''''''''''''''''''''''''''''''
    ' Used to pass back stuff to the calling module, if any
    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal Value As Object)
            _caller = Value
        End Set
    End Property

    ' Used to display messages
    Public ReadOnly Property SSManager() As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ' Used to submit/rerun a screen, in case you need to set these values
    ' (add a property like this for every major piece of data used in screen input. 
    'Thos piece of data may be used to submit a job at the server -- or to re-run a report
    Public Property CurrReportReqParms() As SC1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal Value As SC1100RequestParms)
            _currReportReqParms = Value
        End Set
    End Property


    ''' <summary>
    ''' This stays Nothing until GetData runs.
    ''' </summary>
    Private _currReportReqParms As SC1100RequestParms
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse

    '''''''''''''''''''''''''''''''''''''''''''
    ' Updated to store items the user will need to re-run a reports
    ' These will typically be enough to re-instantiate an object from
    ' the server or call the server for the last observation, most recent data etc
    '''''''''''''''''''''''''''''''''''''''''''
    Private _caller As Object
    ' Messaging module
    Private _SSManager As TELTANORStatusStripManager


    ' Add as many properties as you want to capture your screen input here

    '''''''''''''''''''''''''''''''''''''
    ' Module-level variables
    '''''''''''''''''''''''''''''''''''''

    Private _currFY As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear ' e.g. 2018, 
    Private _currWarehouse As String  ' e.g. 1, 7
    Private _currReportTitle As String = Nothing
#End Region

#Region "Utility subs"

    ' Validates the warehouse entry as a numeric value
    Private Sub txtWarehouse_Validated(ByVal sender As Object, ByVal e As EventArgs) _
      Handles txtWarehouse.Validated

        ' The width 2 matches the MaxLength of txtWarehouse and the 2-character warehouse field in
        ' the request record.
        ValidateNumericValues(sender, e, 2)

    End Sub

#End Region

#Region "Properties for Control Arrays"
#End Region

#Region "Implementation of the IDataForm interface"
    ' Configure this routine to clear the form and restore any defaults etc
    ' Initlaize reference number when applicable
    ' Routine does not clear the form mode (set formmode takes care of that
    Public Overrides Sub ClearForm()

        ' Use try/catch method to ignore any error that may occur if controls do not exist etc
        Try
            ' If anything here throws, the sub exits at once and the remaining steps are skipped.
            txtWarehouse.Text = __GlobalWarehouse.Key

            txtReportTitle.Clear()

            txtReportTitle.Focus()

        Catch ex As Exception  ' we could log this instead
            Exit Sub
        End Try

        ' Clear presets? No; we either load globals presets, or fiddle with form data as a user fixes an entry

    End Sub    ' ClearForm

    ' Use this method to close a form
    ' Some implementations may not even need a class-level declaration of _caller; so we will never set it here
    Public Overrides Sub CloseForm()

        Me.Close()

    End Sub
    Public Overrides Sub CloseForm(ByVal caller As Object)

        ' May not actually need to do anything with the caller (since I normally 
        ' return int data back to the calling form thru a public property)

        Me.Close()  ' close the form

    End Sub

    ''' <summary>
    ''' This screen has nothing to delete, so both overloads report that nothing was deleted.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean
        ' No data to delete, but return False
        Return False
    End Function

    ' Deletes nonary object; enter keys
    Public Overrides Function DeleteData(ByVal data As Object) As Boolean
        Return False
    End Function


    ' Not used in this report
    Public Overrides Sub DisplayData()
    End Sub

    ' Not used in this report
    Public Overrides Sub DisplayData(ByVal data As Object)
    End Sub

    ' Not used in this report
    Public Overrides Sub DisplayData(ByVal data As Object, ByVal mode As DATA_FORM_MODE)
    End Sub

    ''' <summary>
    ''' This dereferences SSManager, so it must not be called before PeformStartupChores has run.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    ' Retrieves info from the various screen controls and binds it to the class object's corresponding property
    Public Overrides Sub GetData()
        ' All edits passed? If yes, produce pine-smelling results
        CurrWarehouse = txtWarehouse.Text
        CurrReportTitle = txtReportTitle.Text

        ' done!
        CurrReportReqParms = New SC1100RequestParms(TELTANORClass.UserDiNo, CurrWarehouse, TELTANORClass.UserYear, CurrReportTitle)

    End Sub

    ' Takes an  object and performs a getdata call. After the getdata call, the
    ' object is set thru its properties
    Public Overrides Sub GetData(ByVal parms As Object)

        ' Not used; call GetData above in lieu of this
        Me.GetData()
    End Sub

    ' Use if you intend to change the hatch color of your form in code 
    Public Overrides Property HatchColor() As System.Drawing.Color
        Get
        End Get
        Set(ByVal Value As System.Drawing.Color)
        End Set
    End Property

    ' Updates/adds data to the database, using class properties as the input data
    Public Overrides Function SaveData() As Boolean
        ' Validate data
        If Not ValidateData() Then
            ' ValidateData has already shown the message and moved focus, so only the result is
            ' passed back.
            Return False
        End If

        ' Submit data for execution at the server. In this call, CurrReportRequestResponse  is
        ' populated
        CurrReportRequestResponse = ReportLauncher.RequestReport(EntryPoint._MySocketProxy, CurrReportReqParms)

        ' The response is kept in CurrReportRequestResponse after this call. View job script reads
        ' it later, so it must be assigned before anything else uses it.
        DisplayStatus(CurrReportRequestResponse.ToString)

        ' Return the result property
        Return CurrReportRequestResponse.IsOK

    End Function

    ' Use this when sending a specific set of data, not a screen full of data
    Public Overrides Function SaveData(ByVal data As Object) As Boolean
        ' The property reporting a particular system value (cust #, AR number etc) to be deleted should 
        ' already be loaded with the right value](listkey etc). Simply call savedata
        ' The sole changed properties after a successful delete can be overriden here

        ' For my account management report, simple call SaveData (GetData will be called as apporpiate to sanitize the entries
        ' on the screen
        Return SaveData()

    End Function

    ' Sets control and form view characteristics
    Public Overrides Sub SetFormMode()

        ' Do nothing with the approach I use
    End Sub

    ' The param is ignored
    Public Overrides Sub SetFormMode(ByVal mode As DATA_FORM_MODE)

        ' Transform data as req'd. no data, do nothing
        ' Save, nothing to save. Do nothing
    End Sub

    ' Use this method to code your methods that validate the form data
    Public Overrides Function ValidateData() As Boolean

        ' Validate the warehouse entry
        ValidateNumericValues(txtWarehouse, New EventArgs, 2)

        ' GetData is what builds CurrReportReqParms. SaveData submits whatever ValidateData left
        ' there, so without this call SaveData would send Nothing or values from an earlier entry.
        GetData()
        ' Trim makes a warehouse of only spaces count as empty.
        If String.IsNullOrEmpty(Trim(CurrWarehouse)) Then
            DisplayStatus("Please enter the warehouse number")
            txtWarehouse.Focus()
            Return (False)
        End If


        ' Data has been validated, return success
        Return (True)
    End Function

    ' Just calls validate data(); the param is ignored
    Public Overrides Function ValidateData(ByVal data As Object) As Boolean

        Return Me.ValidateData()

    End Function


#End Region

#Region "VirtualReportFormMembers"

    ''' <summary>
    ''' lblReportInfo shows its designer text until this is called.
    ''' </summary>
    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        lblReportInfo.Text = str
    End Sub

#End Region

#Region "Designer code"

#Region "ToolStrip Event Handlers"


    Private Sub tsMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Toolstrip and menu eventhandlers"
    Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As EventArgs) _
     Handles tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click, _
             tsbUndoChanges.Click, tsbReset.Click, tsbPrintScreen.Click, _
             tsmShowStatus.Click, _
             tsmViewJobScript.Click, _
             tsmRetainParameters.Click, tsmClearOnExit.Click, _
             tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click, _
            tsmUndoChanges.Click, tsmReset.Click, tsmPrintScreen.Click, _
            tsmSubmitJob.Click, tsmClose.Click, tsbSubmitJob.Click

        ' Do nothing if sender is nothing
        If sender Is Nothing Then Exit Sub

        ' All items are tool menu items
        Dim tsi As ToolStripItem = TryCast(sender, ToolStripItem)
        If tsi Is Nothing Then Exit Sub

        ' Act on the item according to its name
        Dim tsiName As String = tsi.Name
        ' Select Case True takes the first case whose test is true, and each test is a
        ' case-sensitive substring match on the control name. Renaming a control, or reordering
        ' these cases, can change which action a button or menu item runs.
        Select Case True
            ' Handle submit job release chores
            Case tsiName.Contains("Submit")
                ' Both tsbSubmitJob and tsmSubmitJob match here.
                SubmitJob(sender, e)

            Case tsiName.Contains("Status")
                TELTANORGlobal.ShowStatus("Client server activity")

            Case tsiName.Contains("JobScript")
                ' This is Nothing until the first submit passes validation and reaches
                ' ReportLauncher.RequestReport.
                If Not CurrReportRequestResponse Is Nothing Then
                    frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                Else
                    ' No job script available
                    MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "No job")
                End If

            ' Retain and Clear on exit are kept mutually exclusive: turning one on turns the other
            ' off.
            Case tsiName.Contains("Retain")
                tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                If tsmRetainParameters.Checked Then tsmClearOnExit.Checked = False

            Case tsiName.Contains("ClearOnExit")
                tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                If tsmClearOnExit.Checked Then tsmRetainParameters.Checked = False

            Case tsiName.Contains("SaveReportPreset")
                tsmClearOnExit.Checked = False ' make sure we dont accidentally clear next time in if user chooses Retain & Clear 
                SavePresets()
            Case tsiName.Contains("RetrieveReportPreset")
                LoadPresets()
            Case tsiName.Contains("Print")
                TELTANORFormPrinter.PrintForm(Me, True, True)
            ' Undo and Reset both restore the defaults through ClearForm.
            Case tsiName.Contains("Undo")
                ClearForm()

            ' "Preset" does not contain "Reset" because Contains is case-sensitive. This is why
            ' the preset items never reach this case.
            Case tsiName.Contains("Reset")
                ClearForm()

            Case tsiName.Contains("Close")
                ' Close this screen
                CloseForm(Me)
        End Select
    End Sub

    ''' <summary>
    ''' The Handles list contains only ToolStripButtons, so the CType below will not fail. Adding a
    ''' handler for any other item type would make it throw.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As EventArgs) _
    Handles tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged _
            , tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, tsbPrintScreen.EnabledChanged, _
            tsbSubmitJob.EnabledChanged

        ' This handler is used to synchronize the enabled property of toolstrip buttons to 
        ' their corresponding menus options

        ' Do nothing if sender is nothing
        If sender Is Nothing Then Exit Sub

        ' Get a reference to the originating toolstripbutton
        Dim tsi As ToolStripButton = CType(sender, ToolStripButton)

        ' From this guy deduce the name of the corresponding menu item since by convention
        ' they are all built with tsb as the prefix instead of tsm -- everything else the same
        ' which makes it easy to replicate the state the toolbar button is in into the menu
        Dim targetName = "tsm" & tsi.Name.Substring(3)

        ' Iterate thru all the item in the MenuStrip to see who has a matching name; 
        ' There can be only one
        Dim tsmi As ToolStripMenuItem = Nothing
        ' Each top-level menu's drop-down is searched by name. The string indexer returns Nothing
        ' when no item has that name. A top-level item that is not a ToolStripMenuItem fails the
        ' cast and is skipped.
        For Ix As Integer = 0 To MenuStrip1.Items.Count - 1
            Try
                tsmi = CType(CType(MenuStrip1.Items(Ix), ToolStripMenuItem).DropDownItems(targetName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            ' Effect the state change onto the target menu item
            If tsmi IsNot Nothing Then tsmi.Enabled = tsi.Enabled
        Next
    End Sub
#End Region

    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' Hide undo changes
            tsmUndoChanges.Visible = False
            ' Undo is hidden on both the toolbar and the menu.
            tsbUndoChanges.Visible = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmSC1100_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
      Handles MyBase.FormClosing

    End Sub


    Private Sub frmSC1100_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
           Handles MyBase.KeyPress
        Try

            ' Allow the form to show messages because the user made an input entry
            DisplayStatus(Nothing)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmSC1100_Shown(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Shown

        ' Set focus to first control to 
        Try
            ' Focus works here because the form is visible now. This runs after construction and
            ' after any preset load, so the title box always starts with focus.
            txtReportTitle.Focus()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Screen Request Parms class"
    ' OODD: This is a great way to send/receive small bits of data exchanged in a commun
    Public Class SC1100RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' GetData never passes siteNumber, so requests built by this form always carry the default
        ''' "0000".
        ''' </summary>
        Public Sub New(dist As String, wareHouse As String,
                       fy As String, reptTitle As String, Optional siteNumber As String = "0000")
            Me.Dist = dist
            Me.FY = fy
            Me.WareHouse = wareHouse
            Me.ReportTitle = reptTitle
            Me.SiteNumber = siteNumber
        End Sub

        ''' <summary>
        ''' This keeps callers outside the class from creating an instance whose fields are all
        ''' unset.
        ''' </summary>
        Private Sub New()

        End Sub

        ' Builds and returns the sc1010.st parameter from info known to this object
        ' IMPORTANT: ToString MUST be overriden and represent the return LUW input parameter
        Public Function ToString() As String Implements IReportRequestParms.ToString
            ' The record is fixed-length and read by position. The widths are Dist 3 + FY 4 +
            ' SiteNumber 4 + StreamFile 30 + Warehouse 2 + ReportTitle 30 = 73, plus 3927
            ' characters of filler, giving SIZE 4000. Changing any width, or the order of the
            ' appends, shifts every later field.
            Dim stb As New StringBuilder(SIZE)

            'Dist (3 bytes, left-filled)
            stb.Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
            'FY (4 bytes, left-filled)
            stb.Append(getFullYear(FY))      ' Good if the user sends YY but not so good if the user sends YYYY
            'Site Number. We should use the calling menu requested
            stb.Append(Me.SiteNumber)
            'Stream File   
            stb.Append(CoreRoutines.GetFixedLengthString(Me.StreamFile, 30, " "c, True))
            'Warehouse (2 bytes, right-filled
            stb.Append(CoreRoutines.GetFixedLengthString(Me.WareHouse, 2, " "c, True))
            'Report Title
            stb.Append(CoreRoutines.GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
            'RFU Field
            stb.Append(_rfu)


            ' Done
            Return stb.ToString
        End Function


        ''' <summary>
        ''' The filler length is 4000 minus the 73 characters of real fields. If a field is added or
        ''' resized, this must shrink or grow by the same amount to keep the record at SIZE.
        ''' </summary>
        Private _rfu As String = Space(3927)
        ''' <summary>
        ''' This is used only as the StringBuilder capacity. Nothing here checks that the built
        ''' string is exactly this long.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

        Public Property Dist As String
        Public Property FY As String
        Public Property WareHouse As String
        ''' <summary>
        ''' The title box has MaxLength 30, which matches the 30-character title field in the
        ''' record.
        ''' </summary>
        Public Property ReportTitle As String = Nothing

        ''' <summary>
        ''' SiteNumber is appended without padding, so it must always be exactly 4 characters. A
        ''' shorter or longer value moves every field after it.
        ''' </summary>
        Public Property SiteNumber As String = "0000"
        ''' <summary>
        ''' This is padded to 30 characters in ToString, so any replacement value must fit in 30.
        ''' </summary>
        Public Property StreamFile As String = "SC1100ST.!PJSTR.!PACT"

    End Class

#End Region

End Class

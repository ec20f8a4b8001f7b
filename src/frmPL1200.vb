' Collects the inputs for a picklist autofill request and submits it to the server: a warehouse, a
' fiscal year, up to 28 picklist numbers, a sort option and a report title. Startup builds the
' toolbar, status strip and sort list, resets the fields, and may then reload saved presets. The
' submit path is SubmitJob, then SaveData, then ValidateData: validation normalises the text
' boxes, refreshes the cached warehouse record, and calls GetData to rebuild CurrReportReqParms.
' Only after that is the object handed to MasterfileBroker.AutofillPickList. The server's response
' is kept so the job script menu can show it later.
Imports TELTANORSystem
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.ComponentModel
Imports System.Text


''' <summary>
''' Report form whose toolbar and menu items all go through one click handler and one enabled-state
''' handler; the base class supplies the form contract that the overridden methods fill in.
''' </summary>
Public Class frmPL1200
    Inherits VirtualReportForm


#Region " Declarations"
    Private _caller As Object
    ''' <summary>
    ''' Rebuilt from the form fields on every GetData call, so it always reflects the last
    ''' validation rather than any earlier submit.
    ''' </summary>
    Private _currReportReqParms As PL1200RequestParms
    ''' <summary>
    ''' Stays Nothing until the first submit reaches the server; the job script viewer refuses to
    ''' open while it is Nothing.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Private _currWarehouse As String
    ''' <summary>
    ''' Cached warehouse record set only by HandleWarehouseValidation; ValidateData reads it to
    ''' decide whether the warehouse exists and is accessible.
    ''' </summary>
    Private _currWH As MasterfileBroker.WAREHOUSERecord = Nothing
    Private _currFY As String
    Private _currStartDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = TELTANORDateTimePicker.ZERO_DATE
    Private _currStockNumber As String
    Private _currOrderNoTo As String
    Private _currReportTitle As String = Nothing
    Private _currReportType As String
    Private _currSortOption As String
    ''' <summary>
    ''' Created during startup; DisplayStatus writes through it, so no status message can be shown
    ''' before it exists.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager

    Public Class PL1200RequestParms
        Implements IReportRequestParms
        ''' <summary>
        ''' Initial capacity for the builder in ToString.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 4000

        Public Property Dist As String
        Public Property PlNo As String()
        Public Property WareHouse As String
        Public Property SortBy As String
        Public Property FY As String
        Public Property ReportTitle As String = Nothing
        Public Property SiteNumber As String = "0000"
        Public Property StreamFile As String = "PL1200ST.!PJSTR.!PACT"
        ''' <summary>
        ''' Blank filler of 3790 characters appended at the very end of the long record layout.
        ''' </summary>
        Private _rfu As String = Space(3790)

        Private Sub New()
            ' Allocates 28 slots (indexes 0 to 27); both serialisers loop over exactly these
            ' indexes, and every public instance is built through this constructor.
            _plNo = New String(27) {}
        End Sub

        Public Sub New(ByVal dist As String,
                       ByVal wareHouse As String,
                       ByVal fy As String,
                       ByVal reptTitle As String,
                       Optional siteNumber As String = "0000")
            ' Chaining to the private constructor guarantees PlNo is allocated before any caller
            ' can fill it.
            Me.New()
            Me.Dist = dist
            Me.WareHouse = wareHouse
            Me.FY = fy
            Me.ReportTitle = reptTitle
            Me.SiteNumber = siteNumber
        End Sub

        ''' <summary>
        ''' Builds the long fixed-layout record in this order: district (3, padded with "0"), full
        ''' year, site number, stream file (30), warehouse (2), FY (2), title (30), sort (1), 28
        ''' picklist numbers of 6 characters each, then the filler. The site number is appended raw,
        ''' so its width is whatever string the property holds; the default "0000" gives 4.
        ''' </summary>
        Public Function ToString() As String Implements IReportRequestParms.ToString
            Dim s As StringBuilder = New StringBuilder(SIZE)

            With s
                .Append(CoreRoutines.GetFixedLengthString(Dist, 3, "0"c, False))
                .Append(getFullYear(FY))
                ' Not passed through GetFixedLengthString, unlike the fields around it, so a site
                ' number of another length shifts every later field.
                .Append(Me.SiteNumber)
                .Append(CoreRoutines.GetFixedLengthString(Me.StreamFile, 30, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(Me.WareHouse, 2, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(Me.FY, 2, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(Me.SortBy, 1, " "c, True))
                ' The 28 picklist numbers take 168 characters, at 6 characters each.
                For i As Integer = 0 To 27
                    .Append(CoreRoutines.GetFixedLengthString(Me.PlNo(i), 6, " "c, True))
                Next
                .Append(_rfu)
            End With

            Return s.ToString
        End Function

        ''' <summary>
        ''' Shorter layout sent with the autofill call: district (3), warehouse (2), full year, 28
        ''' picklist numbers of 6 characters each, sort (1), title (30). Apart from the year this
        ''' adds up to 204 characters. The field order differs from ToString, so a change to one
        ''' layout does not carry over to the other.
        ''' </summary>
        Public Function ToServerRequestString() As String
            Dim s As StringBuilder = New StringBuilder(208)

            With s
                .Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
                .Append(CoreRoutines.GetFixedLengthString(Me.WareHouse, 2, " "c, True))
                .Append(getFullYear(FY))
                For i As Integer = 0 To 27
                    .Append(CoreRoutines.GetFixedLengthString(Me.PlNo(i), 6, " "c, True))
                Next
                .Append(CoreRoutines.GetFixedLengthString(Me.SortBy, 1, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(Me.ReportTitle, 30, " "c, True))
            End With

            Return s.ToString
        End Function

    End Class
#End Region

#Region " Properties"
    ''' <summary>
    ''' Set by SaveData from the server reply; read by the job script menu item.
    ''' </summary>
    Public Property CurrReportRequestResponse As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
    End Property

    Public Property CurrSortOption As String
        Get
            Return _currSortOption
        End Get
        Set(ByVal value As String)
            _currSortOption = value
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

    Public Property CurrEndDate As DateTime
        Get
            Return _currEndDate
        End Get
        Set(ByVal value As DateTime)
            _currEndDate = value
        End Set
    End Property

    Public Property CurrStartDate As DateTime
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal value As DateTime)
            _currStartDate = value
        End Set
    End Property

    Public Property CurrStockNumber As String
        Get
            Return _currStockNumber
        End Get
        Set(ByVal value As String)
            _currStockNumber = value
        End Set
    End Property

    Public Property CurrOrderNoTo As String
        Get
            Return _currOrderNoTo
        End Get
        Set(ByVal value As String)
            _currOrderNoTo = value
        End Set
    End Property

    Public Property CurrReportType As String
        Get
            Return _currReportType
        End Get
        Set(ByVal value As String)
            _currReportType = value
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

    ''' <summary>
    ''' Holds the last looked-up warehouse, with IsAccessible set to True only when the access check
    ''' passed; it may be Nothing.
    ''' </summary>
    Public Property CurrWH() As MasterfileBroker.WAREHOUSERecord
        Get
            Return _currWH
        End Get
        Set(ByVal value As MasterfileBroker.WAREHOUSERecord)
            _currWH = value
        End Set
    End Property

    Public ReadOnly Property SSManager As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ''' <summary>
    ''' Private setter: only GetData replaces this object, so outside code always sees the
    ''' parameters of the latest validation.
    ''' </summary>
    Public Property CurrReportReqParms As PL1200RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As PL1200RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#End Region

#Region " Constructor"
    ''' <summary>
    ''' Both constructors run the same sequence. InitializeComponent must come first, because the
    ''' startup chores touch controls it creates.
    ''' </summary>
    Public Sub New(ByVal caller As Object, referenceNode As LinkNode, reportReq As ReportRequest)
        MyBase.New(caller, referenceNode, reportReq)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        PeformStartupChores()
    End Sub

    Public Sub New(ByVal caller As Object, reportReq As ReportRequest)
        MyBase.New(caller, reportReq)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        PeformStartupChores()


    End Sub

    ''' <summary>
    ''' Order matters here. The status manager must exist before ClearForm or LoadPresets can report
    ''' anything, and the sort list must be filled before ClearForm selects index 0. ClearForm runs
    ''' before LoadPresets so that saved presets overwrite the defaults instead of being reset by
    ''' them.
    ''' </summary>
    Private Sub PeformStartupChores()
        Me.SetupToolbarAndMenus()
        _SSManager = New TELTANORStatusStripManager(Me)
        Call ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.DateOnly)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, False, True, True, True, _
                                    TELTANORStatusStripMode.NoTimer, DATA_FORM_MODE.EntryMode)
        ClearDatesOnForm(Me)
        Call PopulateReportTypes()
        Call PopulateReportOption()
        Me.ClearForm()
        ' Presets load automatically only when the global save flag is on; otherwise they load
        ' only from the retrieve button or menu item.
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated Then
            LoadPresets()
        End If
    End Sub

#End Region

#Region " Methods"

    Private Sub PopulateReportTypes()

    End Sub

    ''' <summary>
    ''' The tag of each entry ("1" to "8") becomes SortBy in GetData and is written as the
    ''' single-character sort field. The visible text is display only.
    ''' </summary>
    Private Sub PopulateReportOption()
        With Me.cmbSortSelection
            .Clear()
            .AddItem("1 - Date", "1")
            .AddItem("2 - Issue number", "2")
            .AddItem("3 - Site, Date", "3")
            .AddItem("4 - Site, Issue number", "4")
            .AddItem("5 - Picklist, Date", "5")
            .AddItem("6 - Picklist, Issue number", "6")
            .AddItem("7 - Picklist, site, date", "7")
            .AddItem("8 - Picklist, site, issue number", "8")
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Reads the bulk tags stored under "PL1200" for the user's district. Each picklist box uses
    ''' its control name without the leading "txt" as its key, so txtPL_5 uses "PL_5", matching
    ''' SavePresets. Because of On Error Resume Next, only the lookup failure is reported; a failure
    ''' on any later line is skipped silently, and the assignments after it still run.
    ''' </summary>
    Private Sub LoadPresets()
        On Error Resume Next
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "PL1200", TELTANORClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            Dim s As String

            ' Falls back to the global warehouse number and the user's year when those keys were
            ' never saved.
            Me.txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            Me.txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORClass.UserYear)
            For j As Integer = 1 To 28
                s = "txtPL_"
                With CType(Me.grpPL.Controls(s & j.ToString), TELTANORTextBox)
                    .Text = __globalPreset.BulkTagsValue(.Name.Substring(3), "")
                End With
            Next
            Me.txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            ' The saved value is a SelectedIndex rather than a tag, so a reordered sort list would
            ' restore a different option.
            Me.cmbSortSelection.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            Me.txtPL_1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Writes the same keys that LoadPresets reads, then saves them under "PL1200" for the user's
    ''' district. The warehouse entry alone passes True as the third argument to AddBulkTagValue.
    ''' </summary>
    Private Sub SavePresets()
        Dim s As String
        With __globalPreset
            .AddBulkTagValue("wh", Me.txtWarehouse.Text, True)
            .AddBulkTagValue("fy", Me.txtFY.Text, False)
            For j As Integer = 1 To 28
                s = "txtPL_"
                Dim tb As TELTANORTextBox = CType(Me.grpPL.Controls(s & j.ToString), TELTANORTextBox)
                ' Skips any picklist box that the group does not contain, instead of failing on
                ' it.
                If tb IsNot Nothing Then
                    .AddBulkTagValue(tb.Name.Substring(3), tb.Text, False)
                End If
            Next
            .AddBulkTagValue("cmbsb", Me.cmbSortSelection.SelectedIndex.ToString, False)
            .AddBulkTagValue("title", txtReportTitle.Text, False)
            .SaveBulkTags(__globalPresetSystem, "PL1200", TELTANORClass.UserDiNo, "0001")
        End With

    End Sub

    Private Sub ClearPresets()

    End Sub

    ''' <summary>
    ''' Disabling the submit button also disables the matching menu item, through
    ''' CentralEnabledChangedHandler. Both are enabled again after SaveData returns, whether or not
    ''' the submit succeeded.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As Object, ByVal e As System.EventArgs)

        Me.tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        Me.SaveData()
        Me.tsbSubmitJob.Enabled = True

    End Sub

#Region " Helper routines"
    ''' <summary>
    ''' The toolbar buttons and the menu items share icons. Only the toolbar buttons get tooltips,
    ''' and the shortcut keys appear in those tooltip texts.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        Me.tsbSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"
        Me.tsbRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"
        Me.tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsbPrintScreen.ToolTipText = "Print screen [F11]"
        Me.tsbUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        Me.tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"
        Me.tsbReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        Me.tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"
        Me.tsbSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        Me.tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        Me.tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        Me.tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        Me.tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap

    End Sub

#End Region

#Region " Interface implementation"

    ''' <summary>
    ''' Resets to defaults: the global warehouse key, the user's year, 28 empty picklist boxes, the
    ''' first sort option and an empty title. Any exception ends the reset silently, and the steps
    ''' after the failing one are skipped.
    ''' </summary>
    Public Overrides Sub ClearForm()

        Try
            Me.txtWarehouse.Text = __GlobalWarehouse.Key
            Me.txtFY.Text = TELTANORClass.UserYear
            For j As Integer = 1 To 28
                CType(grpPL.Controls.Item("txtPL_" & j.ToString), TELTANORTextBox).Clear()
            Next
            Me.cmbSortSelection.SelectedIndex = 0
            Me.txtReportTitle.Clear()
            ' Puts focus on the first picklist box, which is the entry that validation requires to
            ' be filled.
            Me.txtPL_1.Focus()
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
    ''' Relies on SSManager, created during startup; a Nothing message is what the key press handler
    ''' uses to clear the status.
    ''' </summary>
    Public Overrides Sub DisplayStatus(msg As String)

        SSManager.setStatusMessage(msg)

    End Sub

    ''' <summary>
    ''' Copies the text boxes into the Curr properties and replaces CurrReportReqParms with a new
    ''' object. The district comes from the user's district number, and the site number is always
    ''' "0000". Box txtPL_n fills PlNo(n - 1), so txtPL_1 becomes index 0.
    ''' </summary>
    Public Overrides Sub GetData()

        Me.CurrWarehouse = Me.txtWarehouse.Text
        Me.CurrFY = Me.txtFY.Text
        Me.CurrReportTitle = Me.txtReportTitle.Text
        Me.CurrSortOption = CStr(GetSelectedListItemTag(Me.cmbSortSelection))
        Me.CurrReportReqParms = New PL1200RequestParms(TELTANORClass.UserDiNo, CurrWarehouse, CurrFY, Me.CurrReportTitle, "0000")

        With Me.CurrReportReqParms
            .SortBy = Me.CurrSortOption
            For i As Integer = 1 To 28
                .PlNo(i - 1) = CType(grpPL.Controls.Item("txtPL_" & i.ToString), TELTANORTextBox).Text
            Next

        End With
    End Sub

    Public Overrides Sub GetData(parms As Object)

        GetData()
    End Sub

    Public Overrides Property HatchColor As System.Drawing.Color
        Get

        End Get
        Set(value As System.Drawing.Color)

        End Set
    End Property

    ''' <summary>
    ''' ValidateData calls GetData itself, so the parameters sent here are the ones that have just
    ''' been validated. The status then shows the response text, and success is the response's IsOK
    ''' flag.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If ValidateData() Then
            Me.CurrReportRequestResponse = MasterfileBroker.AutofillPickList(EntryPoint._MySocketProxy, CurrReportReqParms)
            DisplayStatus(Me.CurrReportRequestResponse.ToString)
            Return Me.CurrReportRequestResponse.IsOK
        Else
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
    ''' Checks run in a fixed order and stop at the first failure, which moves focus to the
    ''' offending box. That order is warehouse entered, warehouse found, warehouse accessible, FY
    ''' entered, FY accessible to the user, FY control record found, FY open, first picklist filled,
    ''' and no duplicate picklists. The two handler calls at the start normalise every numeric box
    ''' and refresh CurrWH before GetData reads the fields.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        Dim p As PL1200RequestParms
        Dim e As CancelEventArgs = New CancelEventArgs
        Dim FYCtrlParms As MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms
        Dim FYCtrlRec As MasterfileBroker.FY_CONTROLRecord

        ' Passing the form instead of a text box sends the handler into its branch that normalises
        ' the warehouse, the FY and all 28 picklist boxes in one pass; that branch does not
        ' shuffle the codes.
        TeltanorTextBox10_Validating(Me, e)
        ' Re-runs the warehouse lookup so that CurrWH matches the normalised warehouse text before
        ' it is tested below.
        HandleWarehouseValidation(Me, EventArgs.Empty)
        Me.GetData()
        p = Me.CurrReportReqParms
        With Me

            If String.IsNullOrEmpty(Trim(p.WareHouse)) Then
                Me.DisplayStatus("Please enter the warehouse number")
                Me.txtWarehouse.Focus()
                Return False
            ElseIf CurrWH Is Nothing Then
                Me.DisplayStatus("Warehouse not defined")
                Me.txtWarehouse.Focus()
                Return False
            ElseIf Not CurrWH.IsAccessible Then
                Me.DisplayStatus("Warehouse not accessible")
                Me.txtWarehouse.Focus()
                Return False
            ElseIf String.IsNullOrEmpty(Trim(p.FY)) Then
                Me.DisplayStatus("Please enter the FY")
                Me.txtFY.Focus()
                Return False
            ElseIf Not GlobalServerCalls.IsFYAccessible(p.FY) Then
                Me.DisplayStatus("You do not have access to FY: " & p.FY)
                Me.txtFY.Focus()
                Return False
            Else
                ' Note that the FY control lookup uses the global district number, while the
                ' request itself carries the user's district number.
                FYCtrlParms = New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo,
                                                                                         p.WareHouse,
                                                                                         p.FY)
                FYCtrlRec = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, FYCtrlParms), MasterfileBroker.FY_CONTROLRecord)
                If FYCtrlRec Is Nothing Then
                    Me.DisplayStatus("Could not resolve FY control information. Can't continue.")
                    Me.txtFY.Focus()
                    Return False
                ElseIf Not FYCtrlRec.IsOpen Then
                    Me.DisplayStatus("Warehouse is closed for this FY. Can't continue.")
                    Me.txtFY.Focus()
                    Return False
                End If
            End If

            ' Only the first picklist box is tested for content; the other 27 may stay empty.
            If String.IsNullOrEmpty(Trim(Me.txtPL_1.Text)) Then
                Me.DisplayStatus("Please specify at least one Picklist number.")
                Try
                Me.txtPL_1.Focus()
                Catch ex As Exception

                End Try
                Return False
            ElseIf CheckDuplicateCodes(Me.grpPL, Me.txtPL_1, 28) Then
                Me.DisplayStatus("Duplicate Picklist numbers found")
                Return False
            End If
            p = Nothing

            Return True
        End With

    End Function

    Public Overrides Function ValidateData(data As Object) As Boolean
        Return ValidateData()
    End Function

    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        Me.lblReportInfo.Text = str

    End Sub

#End Region

#Region " Form event handlers"
    ''' <summary>
    ''' Handles both the warehouse and the FY box with the argument 2. Both fields are 2 characters
    ''' wide in the request layouts.
    ''' </summary>
    Private Sub txtWarehouse_Validated(sender As Object, e As System.EventArgs) Handles _
        txtWarehouse.Validated, txtFY.Validated
        ValidateNumericValues(sender, e, 2)
    End Sub

    ''' <summary>
    ''' When focus moves to the tool strip on hover, the text box being left raises its Validating
    ''' and Validated events before a toolbar click. Any failure to take focus is ignored.
    ''' </summary>
    Private Sub tsMain_MouseEnter(sender As Object, e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on substrings of the item name, and the first match wins. Contains is
    ''' case-sensitive, so "tsbSaveReportPreset" does not match "Reset": its "Preset" has a
    ''' lowercase "r". Toolbar buttons and menu items that share a suffix, such as tsbSubmitJob and
    ''' tsmSubmitJob, therefore take the same branch.
    ''' </summary>
    Private Sub CentralClickHandler(sender As System.Object, e As System.EventArgs) Handles tsbPrintScreen.Click, _
        tsmPrintScreen.Click, tsbSubmitJob.Click, tsmSubmitJob.Click, tsbReset.Click, tsmReset.Click, tsbRetrieveReportPreset.Click, _
        tsmRetrieveReportPreset.Click, tsmClearOnExit.Click, tsmClose.Click, tsmRetainParameters.Click, tsmSaveReportPreset.Click, _
        tsbSaveReportPreset.Click, tsmShowStatus.Click, tsmUndoChanges.Click, tsbUndoChanges.Click, tsmViewJobScript.Click

        If sender IsNot Nothing Then
            Dim tsi As ToolStripItem = TryCast(sender, ToolStripItem)
            If tsi IsNot Nothing Then
                Dim s As String = tsi.Name
                If s.Contains("Submit") Then
                    SubmitJob(sender, e)
                ElseIf s.Contains("Status") Then
                    TELTANORGlobal.ShowStatus("Client server activity")
                ElseIf s.Contains("JobScript") Then
                    If CurrReportRequestResponse Is Nothing Then
                        MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
                    Else
                        My.Forms.frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                    End If

                ElseIf s.Contains("Retain") Then
                    ' Retain parameters and clear on exit act as mutually exclusive toggles:
                    ' checking one unchecks the other, while unchecking leaves the other as it
                    ' was.
                    tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                    If tsmRetainParameters.Checked Then
                        tsmClearOnExit.Checked = False
                    End If
                ElseIf s.Contains("ClearOnExit") Then
                    tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                    If tsmClearOnExit.Checked Then
                        Me.tsmRetainParameters.Checked = False
                    End If
                ElseIf s.Contains("SaveReportPreset") Then
                    ' Saving a preset also turns off clear on exit.
                    tsmClearOnExit.Checked = False
                    SavePresets()

                ElseIf s.Contains("RetrieveReportPreset") Then
                    LoadPresets()

                ElseIf s.Contains("Print") Then
                    TELTANORFormPrinter.PrintForm(Me, True, True)
                ElseIf s.Contains("Undo") Then
                    ClearForm()
                ElseIf s.Contains("Reset") Then
                    ClearForm()
                ElseIf s.Contains("Close") Then
                    CloseForm(Me)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors a toolbar button's Enabled state onto the menu item of the same name with "tsb"
    ''' replaced by "tsm". For example, tsbReset is mapped to tsmReset. Each top-level menu's
    ''' drop-down is searched by name. A top-level item that is not a ToolStripMenuItem throws on
    ''' the cast and is skipped, and a drop-down without that name yields Nothing and is left alone.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As System.EventArgs) Handles tsbPrintScreen.EnabledChanged, _
         tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbReset.EnabledChanged, tsbSubmitJob.EnabledChanged, tsbUndoChanges.EnabledChanged

        If sender IsNot Nothing Then
            Dim tsb As ToolStripButton = DirectCast(sender, ToolStripButton)
            Dim menuName As String = "tsm" & tsb.Name.Substring(3)
            Dim tsmi As ToolStripMenuItem = Nothing
            For i As Integer = 0 To MenuStrip1.Items.Count - 1
                Try
                    tsmi = DirectCast(DirectCast(MenuStrip1.Items(i), ToolStripMenuItem).DropDownItems(menuName), ToolStripMenuItem)
                Catch tx As Exception
                    Continue For
                End Try
                If tsmi IsNot Nothing Then
                    tsmi.Enabled = tsb.Enabled
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Called as a Validating handler for one box, or by ValidateData with the form as sender. Text
    ''' that is empty or not numeric is cleared; numeric text is reformatted to the box's MaxLength
    ''' through GetFormattedNumericValue. Boxes that are not editable are left untouched. Any
    ''' exception is swallowed.
    ''' </summary>
    Private Sub TeltanorTextBox10_Validating(sender As Object, e As CancelEventArgs) _
    Handles txtWarehouse.Validating, txtPL_28.Validating, txtPL_27.Validating, _
           txtPL_26.Validating, txtPL_25.Validating, txtPL_24.Validating, _
           txtPL_23.Validating, txtPL_22.Validating, txtPL_21.Validating, txtPL_20.Validating, txtPL_19.Validating, _
           txtPL_18.Validating, txtPL_17.Validating, txtPL_16.Validating, txtPL_15.Validating, txtPL_14.Validating, txtPL_13.Validating, _
           txtPL_12.Validating, txtPL_11.Validating, txtPL_10.Validating, txtPL_9.Validating, txtPL_8.Validating, txtPL_7.Validating, _
           txtPL_6.Validating, txtPL_5.Validating, txtPL_4.Validating, txtPL_3.Validating, txtPL_2.Validating, txtPL_1.Validating, _
           txtFY.Validating
        Try

        If sender Is Nothing Then
            Exit Sub
        ElseIf sender.GetType Is GetType(TELTANORTextBox) Then
            With CType(sender, TELTANORTextBox)
                If Not .Editable Then
                    Exit Sub
                End If
                Dim tmp As String = Trim(.Text)

                If String.IsNullOrEmpty(tmp) OrElse Not IsNumeric(tmp) Then
                    .Clear()
                Else
                    .Text = GetFormattedNumericValue(tmp, 0, .MaxLength, False)
                End If
                ' Only the picklist boxes have an underscore in their names, so only they trigger
                ' the shuffle across the group's 28 boxes.
                If .Name.Contains("_") Then
                    ShuffleCodes(TryCast(.Parent, GroupBox), .Name, 28)
                End If

            End With
        Else
            ' Processes the warehouse, the FY and every picklist box in turn with the same
            ' clear-or-format rule, without shuffling.
            Dim tmp As String = Nothing
            Dim ctrl As TELTANORTextBox = Nothing
            ctrl = Me.txtWarehouse
            With ctrl
                If .Editable Then
                    tmp = Trim(.Text)
                    If String.IsNullOrEmpty(tmp) OrElse Not IsNumeric(tmp) Then
                        .Clear()
                    Else
                        .Text = GetFormattedNumericValue(tmp, 0, .MaxLength, False)
                    End If
                End If
            End With
            ctrl = Me.txtFY
            With ctrl
                If .Editable Then
                    tmp = Trim(.Text)
                    If String.IsNullOrEmpty(tmp) OrElse Not IsNumeric(tmp) Then
                        .Clear()
                    Else
                        .Text = GetFormattedNumericValue(tmp, 0, .MaxLength, False)
                    End If
                End If
            End With

            For j As Integer = 1 To 28
                ctrl = CType(grpPL.Controls.Item("txtPL_" & j.ToString), TELTANORTextBox)
                With ctrl
                    If .Editable Then
                        tmp = Trim(.Text)
                        If String.IsNullOrEmpty(tmp) OrElse Not IsNumeric(tmp) Then
                            .Clear()
                        Else
                            .Text = GetFormattedNumericValue(tmp, 0, .MaxLength, False)
                        End If
                    End If
                End With
            Next
        End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Resolves the warehouse number into CurrWH. An empty box clears CurrWH. If the WH parameter
    ''' check passes, the record is fetched only when nothing is cached or the cached number
    ''' differs, so revalidating the same number costs no server call. IsAccessible is set to True
    ''' only when the access check passes; otherwise the record is stored as returned, and
    ''' ValidateData then reports the warehouse as not accessible.
    ''' </summary>
    Private Sub HandleWarehouseValidation(sender As Object, e As EventArgs) Handles txtWarehouse.Validated

        Dim whNo As String = txtWarehouse.Text
        Dim fgColor As Color = Color.Blue
        Dim bgColor As Color = Color.Maroon
        Dim whRec As MasterfileBroker.WAREHOUSERecord = Nothing
        Dim valResults As MasterfileBroker.ValidateWHParmsResult

        If Not String.IsNullOrEmpty(whNo) Then
            valResults = MasterfileBroker.GetWHParmsValidationResult(sender,
                                                                     e,
                                                                     whNo)
            If valResults IsNot Nothing AndAlso valResults.IsAllValid Then
                ' A plain string comparison: "7" and "07" count as different numbers and cause a
                ' new fetch.
                If CurrWH Is Nothing OrElse CurrWH.WhNo <> whNo Then
                    whRec = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                                                                New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo,
                                                                                                                      whNo)), MasterfileBroker.WAREHOUSERecord)

                    If whRec Is Nothing Then
                        CurrWH = Nothing
                    ElseIf GlobalServerCalls.IsWarehouseAccessible(whRec.WhNo) Then
                        whRec.IsAccessible = True
                        CurrWH = whRec
                    Else
                        CurrWH = whRec
                    End If
                End If ' currwh check

            Else
                ' When the warehouse parameters fail, the dialog is shown, the box falls back to
                ' the global warehouse, and validation runs again with that number unless it was
                ' already the number that failed.
                MasterfileBroker.ShowWHParmsValidationDialog(sender, e, valResults)
                ' The recursion ends after at most one retry. For example, if "07" fails while the
                ' global warehouse is "01", the box becomes "01" and validation runs again. If
                ' "01" fails as well, whNo now equals the global number, so CurrWH is set to
                ' Nothing.
                If whNo <> __GlobalWarehouse.WhNo Then
                    txtWarehouse.Text = __GlobalWarehouse.WhNo
                    HandleWarehouseValidation(sender, e)
                Else
                    CurrWH = Nothing
                End If
            End If
        Else
            CurrWH = Nothing
        End If
    End Sub

#End Region

#Region " Form event handlers"

#End Region

    ''' <summary>
    ''' The undo button and menu item are hidden, although their click still clears the form if
    ''' invoked.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As System.EventArgs) _
     Handles _
         MyBase.Load
        Try
            Me.tsmUndoChanges.Visible = False
            Me.tsbUndoChanges.Visible = False

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmPL1200_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    ''' <summary>
    ''' Clears the status message whenever the form receives a key press, so stale errors disappear
    ''' as the user types.
    ''' </summary>
    Private Sub frmPL1200_KeyPress(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Checks the user's WH parameter setup once on load; if it fails, the dialog and a critical
    ''' message are shown and the form closes.
    ''' </summary>
    Private Sub frmPL1200_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not MasterfileBroker.ValidateWHParms(Me, EventArgs.Empty) Then
            MasterfileBroker.ShowWHParmsValidationDialog(Me, EventArgs.Empty)
            MsgBox("One or more of your accounts are not set up correctly in the WH parameters record. Can't continue.",
                   MsgBoxStyle.Critical, "WH Parms check failed")
            Me.Close()
        End If
    End Sub

End Class

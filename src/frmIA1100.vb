' A report-request form that gathers a warehouse, fiscal year, date range, issue-number range,
' three pending and three approved status choices, up to ten site numbers, and sort and report
' options, then submits them through ReportLauncher.GlobalDeleteIssue. Startup fills the combo
' boxes, resets the screen through ClearForm and, when global preset saving is switched on,
' overlays the user's saved preset stored under "IA1100". Submitting runs SaveData, which calls
' ValidateData; that reformats the numeric boxes, refreshes CurrWH through
' HandleWarehouseValidation and calls GetData, so CurrReportReqParms is rebuilt from the screen
' before each request is sent. The nested IA1100RequestParms class holds those values and
' serializes them into one fixed-layout string in ToString. CurrWH, set only by the warehouse
' handler, is the state that the warehouse checks in ValidateData depend on.
Option Explicit On
Option Strict On

Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' The warehouse, FY and site boxes are numeric; the shared Validating handler clears anything
''' non-numeric before it reaches validation or the request.
''' </summary>
Public Class frmIA1100
    Inherits VirtualReportForm

    ''' <summary>
    ''' Passes the reference node on to the base form. InitializeComponent must run before
    ''' PeformStartupChores because every startup step touches designer controls.
    ''' </summary>
    Public Sub New(ByVal callerObject As Object, _
                   ByVal referenceNode As LinkNode, _
                   ByVal reportReq As ReportRequest)
        MyBase.New(callerObject, referenceNode, reportReq)

        Me.InitializeComponent()
        Me.PeformStartupChores()
    End Sub

    ''' <summary>
    ''' Same as the other constructor but with no reference node. The startup order is identical, so
    ''' both entry points reach the same default screen.
    ''' </summary>
    Public Sub New(ByVal callerObject As Object, _
                   ByVal reportReq As ReportRequest)
        MyBase.New(callerObject, reportReq)

        Me.InitializeComponent()
        Me.PeformStartupChores()
    End Sub

    ''' <summary>
    ''' The order matters here: the status strip manager must exist before anything calls
    ''' DisplayStatus, the combos must hold items before ClearForm sets their SelectedIndex to 2, 0
    ''' and 0, and ClearForm runs before LoadPresets so that saved values overlay the defaults.
    ''' </summary>
    Private Sub PeformStartupChores()
        '
        ' Setup toolbar and menustip button images, tooltips
        ' 
        SetupToolbarAndMenus()
        ' 
        ' Setup the SSManager object
        ' 
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        ' Switches every date picker on the form to the compact style before the pickers are
        ' cleared and filled.
        ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle.qdtsCOMPACT)
        _SSManager.SetupStatusStrips(True, _
                                     True, _
                                     True, _
                                     False, _
                                     False, _
                                     False, _
                                     True, _
                                     True, _
                                     True, _
                                     TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.teltanorFIXED, _
                                     TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.MODE_ADD)
        ' Starts both pickers empty. ClearForm repeats this after setting both pickers to today.
        ClearDatesOnForm(Me)
        ' 
        ' Setup control lists
        ' 
        PopulateSiteSelection()
        PopulateReportSort()
        PopulateReportOption()

        ClearForm()
        ' When the global preset flag is off, the form stays at the ClearForm defaults: logon
        ' warehouse and year, "All" sites and the first sort and report option.
        If ReportPresets.DefaultWarrantPresets.GlobalSaveActivated = True Then
            LoadPresets()
        End If
    End Sub

    ''' <summary>
    ''' The tag, not the text, becomes SortFlag in GetData. Choosing "3 - Site, date order", for
    ''' example, sends "3". Presets store the SelectedIndex, so reordering these items changes what
    ''' a saved preset selects.
    ''' </summary>
    Private Sub PopulateReportSort()
        '
        ' Populate list
        '
        With Me.cmbReportSort
            .Clear()
            .AddItem("1 - Date order", "1")
            .AddItem("2 - Issue number order", "2")
            .AddItem("3 - Site, date order", "3")
            .AddItem("4 - Site, issue number order", "4")

            .SelectedIndex = 0
        End With
    End Sub
    ''' <summary>
    ''' Tag "2" is the value GetData tests to open the password dialog and fill ApprovalAccessFlags.
    ''' Any other tag leaves every access flag False.
    ''' </summary>
    Private Sub PopulateReportOption()
        '
        ' Populate list
        '
        With Me.cmbReportOptions
            .Clear()
            .AddItem("1 - Report mode only", "1")
            .AddItem("2 - Update and report", "2")

            .SelectedIndex = 0
        End With
    End Sub
    ''' <summary>
    ''' Index 2 ("A - All") is the default. ClearForm, the SelectedIndexChanged handler, GetData and
    ''' ValidateData all compare SelectedIndex with 2 or test it with "&lt; 2", so these three items
    ''' must keep this order.
    ''' </summary>
    Private Sub PopulateSiteSelection()
        '
        ' Populate list
        '
        With Me.cmbSiteSelection
            .Clear()
            .AddItem("I - Include", "I")
            .AddItem("E - Exclude", "E")
            .AddItem("A - All", "A")

            .SelectedIndex = 2
        End With
    End Sub
    ''' <summary>
    ''' With On Error Resume Next, only a failure in GetBulkTags is caught and reported. After that,
    ''' a failing step is skipped silently and the next one runs. For example, a stored "cmbss"
    ''' value that CInt cannot convert leaves the site selection at its current index.
    ''' </summary>
    Private Sub LoadPresets()
        On Error Resume Next
        ' The key (preset system, "IA1100", user, "0001") matches the one SavePresets writes, so
        ' each user reads back only their own preset for this report.
        Dim found As Boolean = __globalPreset.GetBulkTags(__globalPresetSystem, "IA1100", TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, "0001")
        If Err.Number <> 0 Then
            DisplayStatus("Unable to load report presets")
            Exit Sub
        End If
        If found Then
            ' The second argument of BulkTagsValue is the fallback for a missing tag. A preset
            ' without "wh", for example, shows the logon warehouse number and one without "fy"
            ' shows the logon year.
            Me.txtWarehouse.Text = __globalPreset.BulkTagsValue("wh", __GlobalWarehouse.WhNo)
            Me.txtFY.Text = __globalPreset.BulkTagsValue("fy", TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear)

            ' Dates are stored as CCYYMMDD strings. A missing tag converts from the empty
            ' fallback, and when that yields the zero date the picker is left cleared.
            Dim presetDate As Date = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("datefrom", ""))
            Me.qdtStartDate.ClearDate()
            If isZeroDate(presetDate) = False Then
                If presetDate = Date.Today Then Me.qdtStartDate.Value = GetTomorrow()
                Me.qdtStartDate.Value = presetDate
            End If

            presetDate = getDateFromCCYYMMDDString(__globalPreset.BulkTagsValue("dateto", ""))
            Me.qdtEndDate.ClearDate()
            If isZeroDate(presetDate) = False Then
                If presetDate = Date.Today Then Me.qdtEndDate.Value = GetTomorrow()
                Me.qdtEndDate.Value = presetDate
            End If

            Me.txtIssueNoFrom.Text = __globalPreset.BulkTagsValue("valfrom", "")
            Me.txtIssueNoTo.Text = __globalPreset.BulkTagsValue("valto", "")

            ' This is set before the site boxes are filled because its SelectedIndexChanged
            ' handler passes grpSite to ClearTextBoxesInGroupBox. The fallback "0" selects "I -
            ' Include", not the form default "All".
            Me.cmbSiteSelection.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbss", "0"))
            ' Each site box is found by name in grpSite, and its tag is the name without its first
            ' three characters. For example, txtSite_4 reads tag "Site_4". A name not found in the
            ' group is skipped.
            For ctr As Integer = 1 To 10
                Dim prefixedName As String = "txtSite_"

                Dim _txtSite As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(Me.grpSite.Controls.Item(prefixedName + ctr.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                _txtSite = DirectCast(Me.grpSite.Controls.Item(prefixedName + ctr.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                If _txtSite IsNot Nothing Then
                    _txtSite.Text = __globalPreset.BulkTagsValue(_txtSite.Name.Substring(3), "")
                End If
            Next

            Me.cmbReportSort.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbsb", "0"))
            Me.cmbReportOptions.SelectedIndex = CInt(__globalPreset.BulkTagsValue("cmbro", "0"))
            Me.txtReportTitle.Text = __globalPreset.BulkTagsValue("title", Nothing)
            ' The fallback "Y" leaves the print-outstanding box checked when the preset has no
            ' "chkpb" tag.
            Me.chkPrintOutstanding.Checked = HPYesNoToBoolean(__globalPreset.BulkTagsValue("chkpb", "Y"))

            Me.qdtStartDate.MaskedTB.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Writes the same tag names LoadPresets reads. All three combos are saved as SelectedIndex
    ''' strings, for example "2" for "All" sites, which is why LoadPresets converts them back with
    ''' CInt.
    ''' </summary>
    Private Sub SavePresets()
        __globalPreset.AddBulkTagValue("wh", Me.txtWarehouse.Text, True)
        __globalPreset.AddBulkTagValue("fy", Me.txtFY.Text, False)
        __globalPreset.AddBulkTagValue("datefrom", getCCYYMMDDStringFromDate(Me.qdtStartDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("dateto", getCCYYMMDDStringFromDate(Me.qdtEndDate.DateOnScreen), False)
        __globalPreset.AddBulkTagValue("valfrom", Me.txtIssueNoFrom.Text, False)
        __globalPreset.AddBulkTagValue("valto", Me.txtIssueNoTo.Text, False)

        __globalPreset.AddBulkTagValue("cmbss", Me.cmbSiteSelection.SelectedIndex.ToString, False)
        ' Site tags come from the control name in the same way as on load, so txtSite_10 is stored
        ' as "Site_10".
        For ctr As Integer = 1 To 10
            Dim prefixedName As String = "txtSite_"

            Dim _txtSite As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(Me.grpSite.Controls.Item(prefixedName + ctr.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
            If _txtSite IsNot Nothing Then
                __globalPreset.AddBulkTagValue(_txtSite.Name.Substring(3), _txtSite.Text, False)
            End If
        Next

        __globalPreset.AddBulkTagValue("cmbsb", Me.cmbReportSort.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("cmbro", Me.cmbReportOptions.SelectedIndex.ToString, False)
        __globalPreset.AddBulkTagValue("title", Me.txtReportTitle.Text, False)
        __globalPreset.AddBulkTagValue("chkpb", BooleanToHPYesNo(Me.chkPrintOutstanding.Checked, False), False)

        ' Persists all tags added above under the key LoadPresets reads.
        __globalPreset.SaveBulkTags(__globalPresetSystem, "IA1100", TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, "0001")
    End Sub
    Private Sub ClearPresets()

    End Sub


    ''' <summary>
    ''' Disabling the button also raises EnabledChanged, and CentralEnabledChangedHandler mirrors
    ''' that to tsmSubmitJob, so both entries stay unavailable while SaveData validates, may show
    ''' the password dialog and waits for the server. The button is re-enabled whether the submit
    ''' succeeded or not.
    ''' </summary>
    Private Sub SubmitJob(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '
        ' disable SUBMIT button
        ' 
        Me.tsbSubmitJob.Enabled = False
        DisplayStatus("Submitting report. Please wait...")
        ' 
        ' Get data on screen and call Delete Issue function
        ' 
        SaveData()
        '
        ' Enable SUBMIT button
        ' 

        Me.tsbSubmitJob.Enabled = True
    End Sub

    ''' <summary>
    ''' Each toolbar button and its matching menu item use the same icon key, so the two entries for
    ''' an action look the same. Tooltips are set on the toolbar buttons only.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        '
        ' Set toolstrip button images for toolstrip ONLY
        ' 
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
        '
        ' Set toolstripMenuItem button images for menustrip ONLY
        ' 
        Me.tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        Me.tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        Me.tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Stays Nothing until the first submit. The job-script menu entry checks for that before
    ''' opening the viewer.
    ''' </summary>
    Public Property CurrReportRequestResponse() As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
    End Property
    Public Property CurrReportOption() As String
        Get
            Return _currReportOption
        End Get
        Set(ByVal value As String)
            _currReportOption = value
        End Set
    End Property

    Public Property CurrWarehouse() As String
        Get
            Return _currWarehouse
        End Get
        Set(ByVal value As String)
            _currWarehouse = value
        End Set
    End Property
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property
    Public Property CurrReportTitle() As String
        Get
            Return _currReportTitle
        End Get
        Set(ByVal value As String)
            _currReportTitle = value
        End Set
    End Property
    Public Property CurrEndDate() As Date
        Get
            Return _currEndDate
        End Get
        Set(ByVal value As Date)
            _currEndDate = value
        End Set
    End Property
    Public Property CurrStartDate() As Date
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal value As Date)
            _currStartDate = value
        End Set
    End Property
    Public Property CurrStockNumber() As String
        Get
            Return _currStockNumber
        End Get
        Set(ByVal value As String)
            _currStockNumber = value
        End Set
    End Property
    Public Property CurrOrderNoTo() As String
        Get
            Return _currOrderNoTo
        End Get
        Set(ByVal value As String)
            _currOrderNoTo = value
        End Set
    End Property

    Public Property CurrReportType() As String
        Get
            Return _currReportType
        End Get
        Set(ByVal value As String)
            _currReportType = value
        End Set
    End Property
    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property

    ''' <summary>
    ''' Set only by HandleWarehouseValidation. ValidateData rejects the request when it is Nothing
    ''' or its IsAccessible flag is False.
    ''' </summary>
    Public Property CurrWH() As MasterfileBroker.WAREHOUSERecord
        Get
            Return _currWH
        End Get
        Set(ByVal value As MasterfileBroker.WAREHOUSERecord)
            _currWH = value
        End Set
    End Property

    ''' <summary>
    ''' Created in PeformStartupChores. DisplayStatus goes through it, so nothing may report status
    ''' before that point.
    ''' </summary>
    Public ReadOnly Property SSManager() As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ''' <summary>
    ''' Replaced with a new object on every GetData call, so no value carries over from an earlier
    ''' submit.
    ''' </summary>
    Public Property CurrReportReqParms() As frmIA1100.IA1100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As frmIA1100.IA1100RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#End Region

#Region "QSSBASE INTERFACE IMPLEMENTATION"
    Public Overrides Sub ClearForm()
        Try
            ' Restores the logon warehouse and year and reruns the warehouse lookup so that
            ' lblWHName and CurrWH match the box. A failing warehouse lookup is reported and the
            ' reset carries on; other exceptions are swallowed, so a failing step there leaves
            ' every later field as it was.
            Me.txtWarehouse.Text = __GlobalWarehouse.Key
            Me.txtFY.Text = TELTANORClass.UserYear
            ' The inner Try keeps a failed warehouse lookup from skipping the rest of the reset;
            ' the outer Try would otherwise swallow it at this point.
            Try
                HandleWarehouseValidation(Me, EventArgs.Empty)
            Catch ex As Exception
                DisplayStatus("Could not resolve warehouse information.")
            End Try
            Me.txtReportTitle.Clear()
            Me.txtIssueNoFrom.Clear()
            Me.txtIssueNoTo.Clear()
            Me.qdtStartDate.Value = Date.Today
            Me.qdtEndDate.Value = Date.Today
            ClearDatesOnForm(Me)
            ' Clears the three pending and three approved status boxes, which are found by name as
            ' chkPending_1..3 and chkApproved_1..3 in grpIssueSelection.
            For ctr As Integer = 1 To 3
                CType(Me.grpIssueSelection.Controls.Item("chkPending_" + ctr.ToString), TELTANORSystem.GUI.Controls.TELTANORCheckBox).Checked = False
                CType(Me.grpIssueSelection.Controls.Item("chkApproved_" + ctr.ToString), TELTANORSystem.GUI.Controls.TELTANORCheckBox).Checked = False
            Next

            ' Returning to "All" also raises the site combo's change handler, which passes the
            ' site group to ClearTextBoxesInGroupBox with enabling turned off.
            Me.cmbSiteSelection.SelectedIndex = 2
            Me.cmbReportOptions.SelectedIndex = 0
            Me.cmbReportSort.SelectedIndex = 0

            Me.qdtStartDate.MaskedTB.Focus()

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Requests levels 1 to 3 and shows the login dialog modally. The call returns only when that
    ''' dialog closes, and GetData then reads RequestDic keyed by level 1, 2 and 3.
    ''' </summary>
    Private Function ValidateAllPasswords() As frmIA1200Login.PasswordValidation
        Dim passReq As New frmIA1200Login.PasswordValidation
        With passReq
            .AddLevelRequest(1)
            .AddLevelRequest(2)
            .AddLevelRequest(3)
        End With

        With TalveVo.frmIA1200Login
            .ValidatePasswords(Me, EventArgs.Empty, passReq, True)
            .ShowDialog()
        End With

        Return passReq
    End Function
    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub
    Public Overrides Sub CloseForm(ByVal callerObject As Object)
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
    ''' Every status message goes through the status strip manager. The form's KeyPress handler
    ''' passes Nothing here to clear the message.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        Me.SSManager.setStatusMessage(msg)
    End Sub
    ''' <summary>
    ''' Builds the request from the screen. The logon warehouse number goes in as LogonWH and the
    ''' typed warehouse as JobWH, and FYToProcess starts as the logon year before txtFY overwrites
    ''' it below.
    ''' </summary>
    Public Overrides Sub GetData()
        Me.CurrWarehouse = Me.txtWarehouse.Text
        Me.CurrReportTitle = Me.txtReportTitle.Text
        Me.CurrReportType = CStr(GetSelectedListItemTag(Me.cmbReportOptions))

        CurrReportReqParms = New frmIA1100.IA1100RequestParms(TELTANORClass.UserDiNo, __GlobalWarehouse.WhNo, TELTANORClass.UserYear, Me.CurrWarehouse)

        With CurrReportReqParms
            .ReportFlag = CStr(GetSelectedListItemTag(Me.cmbReportOptions))
            ' 
            ' If the user selected the option to update and report...MUST have password access for AT LEAST ONE level
            ' If no level access at all....the process will terminate
            ' If one ot two access used...the process will continue, giving blank report, cos such access is not allowed
            ' 
            Dim pwV As frmIA1200Login.PasswordValidation = Nothing
            ' The password dialog appears only for "Update and report". Otherwise pwV stays
            ' Nothing, and the ReportFlag test inside the loop keeps it from being read.
            If .ReportFlag = "2" Then
                pwV = ValidateAllPasswords()
            End If

            .FromDate = Me.qdtStartDate.DateOnScreen
            .ToDate = Me.qdtEndDate.DateOnScreen
            .FYToProcess = Me.txtFY.Text
            .IssueNoFrom = Me.txtIssueNoFrom.Text
            .IssueNoTo = Me.txtIssueNoTo.Text

            .SiteFlag = CStr(GetSelectedListItemTag(Me.cmbSiteSelection))

            ' One loop fills both the three-element arrays and the ten-element site array. The
            ' first three passes fill the status and access arrays, and all ten fill SiteNos. For
            ' example, ctr = 3 writes index 2 of each status array and SiteNos(2).
            For ctr As Integer = 1 To 10
                If ctr <= 3 Then
                    Dim _chk As TELTANORSystem.GUI.Controls.TELTANORCheckBox = Nothing
                    _chk = DirectCast(grpIssueSelection.Controls.Item("chkPending_" + ctr.ToString), TELTANORSystem.GUI.Controls.TELTANORCheckBox)
                    .PendingStatusSelection(ctr - 1) = _chk.Checked
                    _chk = DirectCast(grpIssueSelection.Controls.Item("chkApproved_" + ctr.ToString), TELTANORSystem.GUI.Controls.TELTANORCheckBox)
                    .ApprovedStatusSelection(ctr - 1) = _chk.Checked

                    If .ReportFlag = "2" Then
                        ' The result is whether the dialog granted level ctr. For example, if only
                        ' level 2 passes, the flags become False, True, False.
                        .ApprovalAccessFlags(ctr - 1) = pwV.RequestDic(ctr)
                    Else
                        .ApprovalAccessFlags(ctr - 1) = False
                    End If
                End If

                Dim _txt As TELTANORSystem.GUI.Controls.TELTANORTextBox = Nothing
                ' With "All" selected, the site boxes are not read and SiteNos keeps the entries
                ' it was built with.
                If Me.cmbSiteSelection.SelectedIndex <> 2 Then
                    _txt = DirectCast(grpSite.Controls.Item("txtSite_" + ctr.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                    .SiteNos(ctr - 1) = _txt.Text

                End If
            Next

            .SortFlag = CStr(GetSelectedListItemTag(Me.cmbReportSort))
            .IncludeIssueDetails = Me.chkPrintOutstanding.Checked
            .ReportTitle = Me.txtReportTitle.Text
            ' CalledFrom "DE" becomes the last two characters of the serialized request.
            .CalledFrom = "DE"
        End With

    End Sub
    Public Overrides Sub GetData(ByVal parms As Object)
        GetData()
    End Sub
    Public Overrides Property HatchColor() As Color

    ''' <summary>
    ''' ValidateData also runs GetData, so the request sent is the one just built from the screen.
    ''' The response is kept in CurrReportRequestResponse for the job-script viewer, and its
    ''' ToString is shown as status.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If ValidateData() = False Then
            Return False
        End If

        CurrReportRequestResponse = ReportLauncher.GlobalDeleteIssue(EntryPoint._MySocketProxy, CurrReportReqParms)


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
    ''' The steps run in this order: reformat every numeric box, refresh CurrWH, build the request,
    ''' then check the fields in turn. The first failing check shows a message, focuses the field it
    ''' concerns and returns False.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ' Passing the form as sender means the sender is not a text box, so the handler takes its
        ' branch that reformats every numeric box at once.
        txtSk_1_Validating(Me, New System.ComponentModel.CancelEventArgs())
        ' The sender is not txtFY, so the lookup runs. It skips the server call when CurrWH
        ' already matches the warehouse box.
        HandleWarehouseValidation(Me, EventArgs.Empty)
        GetData()

        Dim wh As String = Trim(Me.txtWarehouse.Text)
        Dim fy As String = Trim(Me.txtFY.Text)

        '
        ' Warehouse entered?
        '
        If String.IsNullOrEmpty(wh) Then
            DisplayStatus("Please enter the warehouse number")
            Me.txtWarehouse.Focus()
            Return False
        End If
        '
        ' Warehouse must exist and be accessible
        ' 
        If CurrWH Is Nothing Then
            DisplayStatus("Warehouse not defined")
            Me.txtWarehouse.Focus()
            Return False
        End If
        If CurrWH.IsAccessible = False Then
            DisplayStatus("Warehouse not accessible")
            Me.txtWarehouse.Focus()
            Return False
        End If
        '
        ' FY entered?
        '
        If (String.IsNullOrEmpty(fy)) Then
            DisplayStatus("Please enter the FY")
            Me.txtFY.Focus()
            Return False
        End If
        '
        ' User has access to FY?
        '
        If GlobalServerCalls.IsFYAccessible(fy) = False Then
            DisplayStatus("You do not have access to FY: " + fy)
            Me.txtFY.Focus()
            Return False
        End If
        '
        ' FY control record
        '
        Dim fyContGetParms As New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo, wh, fy)
        Dim fyCont As MasterfileBroker.FY_CONTROLRecord = DirectCast(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, fyContGetParms), MasterfileBroker.FY_CONTROLRecord)

        If fyCont Is Nothing Then
            DisplayStatus("Could not resolve FY control information. Can't continue.")
            Me.txtFY.Focus()
            Return False
        End If
        '
        ' WH closed?
        '
        If fyCont.IsOpen = False Then
            DisplayStatus("Warehouse is closed for this FY. Can't continue.")
            Me.txtFY.Focus()
            Return False
        End If
        '
        ' Issue No from not > issue no to
        '
        Dim issueNoFromAsString As String = Trim(Me.txtIssueNoFrom.Text)
        Dim issueNoToAsString As String = Trim(Me.txtIssueNoTo.Text)
        Dim issueNoFrom As Integer = 0
        Dim issueNoTo As Integer = 0
        Integer.TryParse(issueNoFromAsString, issueNoFrom)
        Integer.TryParse(issueNoToAsString, issueNoTo)

        If issueNoFrom <> 0 OrElse issueNoTo <> 0 Then
            If issueNoFrom > issueNoTo Then
                DisplayStatus("'Issue No From' should not be greater than 'Issue No To'")
                Me.txtIssueNoFrom.Focus()
                Return False
            End If
        End If
        '
        ' Validate dates
        ' 
        Dim startDate As Date = Me.qdtStartDate.DateOnScreen
        Dim endDate As Date = Me.qdtEndDate.DateOnScreen

        ' Order is checked only when the dates differ and an end date is present. For example, a
        ' start of the 10th and an end of the 5th of the same month is rejected.
        If startDate <> endDate AndAlso isZeroDate(endDate) = False Then
            '
            ' If BOTH dates are entered...then check order
            '
            If startDate > endDate Then
                DisplayStatus("'Start date' should be earlier than the 'End date'")
                Me.qdtStartDate.MaskedTB.Focus()
                Return False
            End If
        End If
        '
        ' valid from date????
        '
        If isZeroDate(startDate) = False Then
            If IsDateInFiscalYear(fy, startDate) = False Then
                DisplayStatus("'Start date' should be within FY " + fy)
                Me.qdtStartDate.MaskedTB.Focus()
                Return False
            End If
        End If
        '
        ' valid until date???
        '
        If isZeroDate(endDate) = False Then
            If IsDateInFiscalYear(fy, endDate) = False Then
                DisplayStatus("'End date' should be within FY " + fy)
                Me.qdtEndDate.MaskedTB.Focus()
                Return False
            End If
        End If
        '
        ' Duplicate Site codes ????
        ' 
        If CheckDuplicateCodes(Me.grpSite, Me.txtSite_1, 10) Then
            DisplayStatus("Duplicate Site codes found")
            Return False
        End If
        '
        ' Site code entry....applies if selection not ALL
        '
        If Me.cmbSiteSelection.SelectedIndex < 2 Then
            If String.IsNullOrEmpty(Trim(Me.txtSite_1.Text)) Then
                DisplayStatus("Please specify at least one Site number, or select 'All' from the options on the left.")
                Try
                    Me.txtSite_1.Focus()
                Catch ex As Exception
                End Try
                Return False
            Else
                ' 
                ' Check that no duplicate site codes have been entered
                ' 
                If CheckDuplicateCodes(Me.grpSite, Me.txtSite_1, 10) Then
                    DisplayStatus("Duplicate Site codes found")
                    Return False
                End If
            End If
        End If

        Return True
    End Function
    Public Overrides Function ValidateData(ByVal data As Object) As Boolean
        Return ValidateData()
    End Function

#End Region

#Region "Event Handlers"
    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        Me.lblReportInfo.Text = str
    End Sub

#Region "Control validation event handlers"
    ' 
    ' Handle Warehouse and FY validation
    ' 
    Private Sub HandleWarehouseValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.Validated, txtWarehouse.Validated
        If sender Is Me.txtFY Then Exit Sub

        Dim whNo As String = Me.txtWarehouse.Text
        Dim bForeColor As Color = Color.Blue
        Dim bForeColorInaccessible As Color = Color.Maroon
        Dim wh As MasterfileBroker.WAREHOUSERecord
        ' 
        ' Reset WH data
        ' 
        If String.IsNullOrEmpty(whNo) = False Then
            wh = Nothing
            ' 
            ' if the current WH is the same as the entry...then return to caller
            ' 
            If CurrWH IsNot Nothing AndAlso CurrWH.WhNo = whNo Then Exit Sub
            ' 
            ' See if WH is a WH
            ' 
            wh = DirectCast(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, whNo)), MasterfileBroker.WAREHOUSERecord)
            If wh IsNot Nothing Then
                If GlobalServerCalls.IsWarehouseAccessible(wh.WhNo) = True Then
                    '
                    ' Set accessible and store current and...
                    '
                    wh.IsAccessible = True
                    CurrWH = wh
                    With lblWHName
                        .ForeColor = bForeColor
                        .Text = Trim(CType(wh.Value, TELTANORSystem.Databases.STRSYS.WAREHOUSE).NameAbbr)
                        .Tag = wh
                    End With
                Else
                    '
                    ' Store current...
                    '
                    CurrWH = wh
                    With lblWHName
                        .ForeColor = bForeColorInaccessible
                        .Text = "<INACCESSIBLE>"
                        .Tag = wh
                    End With
                End If
            Else
                With lblWHName
                    .ForeColor = bForeColorInaccessible
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                    CurrWH = Nothing
                End With
            End If
        Else
            With lblWHName
                .ForeColor = bForeColorInaccessible
                .Text = "<WH NOT DEFINED>"
                .Tag = Nothing
                CurrWH = Nothing
            End With
        End If

    End Sub

#End Region

#Region "Toolbar and Menu CLICK Event Handler"
    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter
        Try
            Me.tsMain.Focus()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Dispatches on substrings of the item name, and the first matching test wins. tsmShowStatus
    ''' matches "Status", while tsbReset and tsmReset match "Reset". "Undo" and "Reset" both call
    ''' ClearForm. The tests are case-sensitive, so "SaveReportPreset" and "RetrieveReportPreset",
    ''' whose "Preset" holds a lowercase "reset", do not match "Reset".
    ''' </summary>
    Private Sub CentralClickHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSubmitJob.Click, tsbSaveReportPreset.Click, tsbSubmitJob.Click, tsmReset.Click, tsmRetrieveReportPreset.Click, tsmRetainParameters.Click, tsmPrintScreen.Click, tsmClose.Click, tsmClearOnExit.Click, tsbReset.Click, tsbRetrieveReportPreset.Click, tsbPrintScreen.Click, tsmUndoChanges.Click, tsmSaveReportPreset.Click, tsbUndoChanges.Click, tsmShowStatus.Click, tsmViewJobScript.Click
        If sender Is Nothing Then Exit Sub

        Dim tsi As ToolStripItem = TryCast(sender, ToolStripItem)
        If tsi IsNot Nothing Then
            Dim itemName As String = tsi.Name
            If itemName.Contains("Submit") Then
                SubmitJob(sender, e)
                Return
            End If

            If itemName.Contains("Status") Then
                TELTANORSystem.TELTANORNetBase.TELTANORGlobal.ShowStatus("Client server activity")
                Return
            End If

            If itemName.Contains("JobScript") Then
                If (CurrReportRequestResponse IsNot Nothing) Then
                    frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                Else
                    MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "No job")
                End If
                Return
            End If

            ' Retain and ClearOnExit exclude each other: checking one unchecks the other, and
            ' unchecking either leaves the other as it was.
            If itemName.Contains("Retain") Then
                Me.tsmRetainParameters.Checked = Not Me.tsmRetainParameters.Checked
                If Me.tsmRetainParameters.Checked = True Then Me.tsmClearOnExit.Checked = False
                Return
            End If

            If itemName.Contains("ClearOnExit") Then
                Me.tsmClearOnExit.Checked = Not Me.tsmClearOnExit.Checked
                If Me.tsmClearOnExit.Checked = True Then Me.tsmRetainParameters.Checked = False
                Return
            End If

            ' Saving a preset also turns off ClearOnExit before writing the tags.
            If itemName.Contains("SaveReportPreset") Then
                Me.tsmClearOnExit.Checked = False
                SavePresets()
                Return
            End If

            If itemName.Contains("RetrieveReportPreset") Then
                LoadPresets()
                Return
            End If
            If itemName.Contains("Print") Then
                TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
                Return
            End If

            If itemName.Contains("Undo") Then
                ClearForm()
                Return
            End If

            If itemName.Contains("Reset") Then
                ClearForm()
                Return
            End If

            If itemName.Contains("Close") Then
                CloseForm(Me)
                Return
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors a toolbar button's Enabled state onto the menu item with the same suffix. For
    ''' example, tsbSubmitJob maps to tsmSubmitJob. Every top-level menu's drop-down is searched,
    ''' and a top-level item that is not a menu item throws on the cast and is skipped.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbReset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbUndoChanges.EnabledChanged, tsbSaveReportPreset.EnabledChanged, tsbSubmitJob.EnabledChanged
        If sender Is Nothing Then Exit Sub

        Dim tsb As ToolStripButton = CType(sender, ToolStripButton)
        Dim itemName As String = "tsm" + tsb.Name.Substring(3)
        Dim tsmi As ToolStripMenuItem = Nothing
        For ctr As Integer = 0 To MenuStrip1.Items.Count - 1
            Try
                tsmi = CType(CType(MenuStrip1.Items.Item(ctr), ToolStripMenuItem).DropDownItems(itemName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try

            If tsmi IsNot Nothing Then
                tsmi.Enabled = tsb.Enabled
            End If
        Next
    End Sub
#End Region

#Region "Combo Event Handler"
    ''' <summary>
    ''' Site boxes are enabled for Include or Exclude and disabled for "All" (index 2). Any
    ''' exception from the group update is swallowed.
    ''' </summary>
    Private Sub cmbSiteSelection_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbSiteSelection.SelectedIndexChanged
        Try
            Dim cmb As TELTANORSystem.GUI.Controls.TELTANORComboBox = TryCast(sender, TELTANORSystem.GUI.Controls.TELTANORComboBox)
            If cmb IsNot Nothing Then
                Dim enableMe As Boolean = (cmb.SelectedIndex <> 2)
                ClearTextBoxesInGroupBox(sender, e, Me.grpSite, enableMe)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Text validation"
    ''' <summary>
    ''' Handles one box at a time when Windows Forms raises Validating, and all boxes when
    ''' ValidateData calls it with the form as sender. A box that is not editable is left alone.
    ''' Empty or non-numeric text is cleared, and any other text is replaced by
    ''' GetFormattedNumericValue, called with 0 and the box's MaxLength.
    ''' </summary>
    Private Sub txtSk_1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtWarehouse.Validating, txtFY.Validating, txtIssueNoFrom.Validating, txtIssueNoTo.Validating, txtSite_1.Validating, txtSite_2.Validating, txtSite_3.Validating, txtSite_4.Validating, txtSite_5.Validating, txtSite_6.Validating, txtSite_7.Validating, txtSite_8.Validating, txtSite_9.Validating, txtSite_10.Validating
        Try
            If sender Is Nothing Then Exit Sub

            ' The test is on the exact type, so a subclass of TELTANORTextBox would take the Else
            ' branch that reformats every numeric box.
            If sender.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORTextBox) Then
                Dim _txtSk As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
                If _txtSk.Editable = False Then Exit Sub

                Dim userInput As String = Trim(_txtSk.Text)

                If String.IsNullOrEmpty(userInput) OrElse IsNumeric(userInput) = False Then
                    _txtSk.Clear()
                Else
                    _txtSk.Text = GetFormattedNumericValue(userInput, 0, _txtSk.MaxLength, False)
                End If

                ' shuffle array codes
                If _txtSk.Name.Contains("_") Then
                    ShuffleCodes(TryCast(_txtSk.Parent, GroupBox), _txtSk.Name, 10)
                End If
            Else
                ' 
                ' ALL NUMERIC textboxes
                ' 
                Dim userInput As String = Nothing, _txtSk As TELTANORSystem.GUI.Controls.TELTANORTextBox = Nothing
                ' 
                ' TXT_WH
                ' 
                _txtSk = Me.txtWarehouse
                If _txtSk.Editable = True Then
                    userInput = Trim(_txtSk.Text)
                    If String.IsNullOrEmpty(userInput) OrElse IsNumeric(userInput) = False Then
                        _txtSk.Clear()
                    Else
                        _txtSk.Text = GetFormattedNumericValue(userInput, 0, _txtSk.MaxLength, False)
                    End If
                End If
                ' 
                ' TXT_USE_FY
                ' 
                _txtSk = Me.txtFY
                If _txtSk.Editable = True Then
                    userInput = Trim(_txtSk.Text)
                    If String.IsNullOrEmpty(userInput) OrElse IsNumeric(userInput) = False Then
                        _txtSk.Clear()
                    Else
                        _txtSk.Text = GetFormattedNumericValue(userInput, 0, _txtSk.MaxLength, False)
                    End If
                End If
                ' 
                ' txtIssueNoFrom
                '
                _txtSk = Me.txtIssueNoFrom
                If _txtSk.Editable = True Then
                    userInput = Trim(_txtSk.Text)
                    If String.IsNullOrEmpty(userInput) OrElse IsNumeric(userInput) = False Then
                        _txtSk.Clear()
                    Else
                        _txtSk.Text = GetFormattedNumericValue(userInput, 0, _txtSk.MaxLength, False)
                    End If
                End If
                ' 
                ' txtIssueNoTo
                ' 
                _txtSk = Me.txtIssueNoTo
                If _txtSk.Editable = True Then
                    userInput = Trim(_txtSk.Text)
                    If String.IsNullOrEmpty(userInput) OrElse IsNumeric(userInput) = False Then
                        _txtSk.Clear()
                    Else
                        _txtSk.Text = GetFormattedNumericValue(userInput, 0, _txtSk.MaxLength, False)
                    End If
                End If
                For loopCtr As Integer = 1 To 10
                    _txtSk = DirectCast(grpSite.Controls.Item("txtSite_" + loopCtr.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)

                    If _txtSk.Editable = True Then
                        userInput = Trim(_txtSk.Text)
                        If String.IsNullOrEmpty(userInput) OrElse IsNumeric(userInput) = False Then
                            _txtSk.Clear()
                        Else
                            _txtSk.Text = GetFormattedNumericValue(userInput, 0, _txtSk.MaxLength, False)
                        End If
                    End If
                Next loopCtr
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Form and control load/unload event handlers"
    ''' <summary>
    ''' Hides both Undo entries at load; the click handler would otherwise run ClearForm for them.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.tsmUndoChanges.Visible = False
            Me.tsbUndoChanges.Visible = False

        Catch ex As Exception
        End Try
    End Sub
    Private Sub frmIA1100_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub
    Private Sub frmIA1100_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#End Region


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '   Public Types
    Class IA1100RequestParms
        Implements IReportRequestParms

        ''' <summary>
        ''' This is only the StringBuilder's starting capacity. The builder grows when the
        ''' serialized request is longer.
        ''' </summary>
        Public Shared ReadOnly SIZE As Integer = 128

        ''' <summary>
        ''' Sizes the arrays with the same upper bounds as the public constructor, so ToString's
        ''' fixed loops (0 to 2 and 0 to 9) stay in range.
        ''' </summary>
        Private Sub New()
            ReDim PendingStatusSelection(2)
            ReDim ApprovedStatusSelection(2)
            ReDim SiteNos(9)
            ReDim ApprovalAccessFlags(2)
        End Sub

        ''' <summary>
        ''' ReDim takes upper bounds, so this gives three pending flags, three approved flags, three
        ''' access flags and ten site numbers. FYToProcess starts as the logon year until GetData
        ''' overwrites it.
        ''' </summary>
        Public Sub New(ByVal distNo As String, ByVal logonWHNo As String, ByVal logonYear As String, ByVal jobWHNo As String)
            ReDim PendingStatusSelection(2)
            ReDim ApprovedStatusSelection(2)
            ReDim SiteNos(9)
            ReDim ApprovalAccessFlags(2)
            Me.Dist = distNo
            Me.LogonWH = logonWHNo
            Me.LogonFY = logonYear
            Me.FYToProcess = Me.LogonFY
            Me.JobWH = jobWHNo
        End Sub

        ''' <summary>
        ''' The field order and widths form the request layout. Dist takes 3 characters padded with
        ''' "0", each warehouse 2, each date 8 (CCYYMMDD), each issue number 6, each of the ten
        ''' sites 4, and the title 30. The three one-character combo tags are appended without
        ''' padding.
        ''' </summary>
        Public Function ToString() As String Implements IReportRequestParms.ToString
            Dim sb As New System.Text.StringBuilder(SIZE)
            With sb
                .Append(CoreRoutines.GetFixedLengthString(Me.Dist, 3, "0"c, False))
                .Append(CoreRoutines.GetFixedLengthString(Me.LogonWH, 2, " "c, True))
                .Append(getFullYear(Me.LogonFY))
                .Append(CoreRoutines.GetFixedLengthString(Me.JobWH, 2, " "c, True))

                .Append(getCCYYMMDDStringFromDate(Me.FromDate))
                .Append(getCCYYMMDDStringFromDate(Me.ToDate))
                .Append(getFullYear(FYToProcess))
                .Append(CoreRoutines.GetFixedLengthString(IssueNoFrom, 6, " "c, True))
                .Append(CoreRoutines.GetFixedLengthString(IssueNoTo, 6, " "c, True))

                For ctr As Integer = 0 To 2
                    .Append(BooleanToHPYesNo(Me.PendingStatusSelection(ctr), False))
                Next

                For ctr As Integer = 0 To 2
                    .Append(BooleanToHPYesNo(Me.ApprovedStatusSelection(ctr), False))
                Next

                .Append(SiteFlag)
                For ctr As Integer = 0 To 9
                    .Append(CoreRoutines.GetFixedLengthString(Me.SiteNos(ctr), 4, " "c, True))
                Next

                .Append(SortFlag)
                .Append(ReportFlag)

                ' Details are encoded as "1" when included and "2" when not. Both values are
                ' constants, so IIf evaluating both arms is harmless here.
                .Append(CStr(IIf(Me.IncludeIssueDetails, "1", "2")))
                .Append(CoreRoutines.GetFixedLengthString(Me.ReportTitle, 30, " "c, True))

                ' Access flags come after the title. In report-only mode all three are False from
                ' GetData.
                For ctr As Integer = 0 To 2
                    .Append(BooleanToHPYesNo(Me.ApprovalAccessFlags(ctr), False))
                Next

                .Append(CoreRoutines.GetFixedLengthString(Me.CalledFrom, 2, " "c, True))
            End With

            Return sb.ToString
        End Function

#Region "Properites"
        Private _dist As String
        ''' <summary>
        ''' Filled only by GetData, indexed by password level minus one.
        ''' </summary>
        Public Property ApprovalAccessFlags() As Boolean()
        Public Property ApprovedStatusSelection() As Boolean()
            Get
                Return _approvedStatusSelection
            End Get
            Set(ByVal value As Boolean())
                _approvedStatusSelection = value
            End Set
        End Property
        Public Property CalledFrom() As String
        Public Property Dist() As String
            Get
                Return _dist
            End Get
            Set(ByVal value As String)
                _dist = value
            End Set
        End Property
        Public Property FromDate() As Date
        Public Property FYToProcess() As String
            Get
                Return _FYToProcess
            End Get
            Set(ByVal value As String)
                _FYToProcess = value
            End Set
        End Property
        Public Property IssueNoFrom() As String
            Get
                Return _issueNoFrom
            End Get
            Set(ByVal value As String)
                _issueNoFrom = value
            End Set
        End Property
        Public Property IssueNoTo() As String
            Get
                Return _issueNoTo
            End Get
            Set(ByVal value As String)
                _issueNoTo = value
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
        Public Property PendingStatusSelection() As Boolean()
        Public Property ReportFlag() As String
            Get
                Return _reportFlag
            End Get
            Set(ByVal value As String)
                _reportFlag = value
            End Set
        End Property
        Public Property ReportTitle() As String
        Public Property LogonFY() As String
        Public Property IncludeIssueDetails() As Boolean
        Public Property JobWH() As String
        Public Property SiteFlag() As String
            Get
                Return _siteFlag
            End Get
            Set(ByVal value As String)
                _siteFlag = value
            End Set
        End Property
        Public Property SiteNos() As String()
            Get
                Return _siteNos
            End Get
            Set(ByVal value As String())
                _siteNos = value
            End Set
        End Property
        Public Property SortFlag() As String
            Get
                Return _sortFlag
            End Get
            Set(ByVal value As String)
                _sortFlag = value
            End Set
        End Property
        Public Property ToDate() As Date

        Private _logonWH As String
        Private _FYToProcess As String
        Private _issueNoFrom As String
        Private _issueNoTo As String
        Private _siteFlag As String
        Private _siteNos As String()
        Private _approvedStatusSelection As Boolean()
        Private _sortFlag As String
        Private _reportFlag As String

#End Region
    End Class

#Region "Fields"
#Region "TELTANOR Base Properties"
    Private _caller As Object
    Private _currReportReqParms As IA1100RequestParms
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
#End Region

    Private _currWarehouse As String
    Private _currWH As MasterfileBroker.WAREHOUSERecord = Nothing
    Private _currFY As String
    ''' <summary>
    ''' Both dates start at the picker's zero date, the same value the form's date checks treat as
    ''' "no date entered".
    ''' </summary>
    Private _currStartDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
    Private _currEndDate As Date = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
    Private _currStockNumber As String
    Private _currOrderNoTo As String
    Private _currReportTitle As String = Nothing
    Private _currReportType As String

    Private _currReportOption As String


    ''' <summary>
    ''' Created in PeformStartupChores before any status message is shown. DisplayStatus depends on
    ''' it existing.
    ''' </summary>
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

#End Region

End Class

' Collects the parameters for a report job, checks them, and posts the job to the server through
' ReportLauncher.AutoPostBI. Toolbar buttons and menu items all go through CentralClickHandler,
' which picks an action from the clicked item's name; the submit branch leads to SaveData.
' SaveData calls ValidateData, which normalises every numeric box, refreshes the warehouse lookup
' and calls GetData to rebuild CurrReportReqParms before running its checks. CurrWH is set by
' HandleWarehouseValidation and read by ValidateData, and the response kept in
' CurrReportRequestResponse is what the job-script viewer later displays.
Option Compare Binary
Option Explicit On
Option Strict On

Imports System.ComponentModel

Imports MasterfileBroker
Imports MasterfileBroker.MasterfileGetParms
Imports QSSSystem
Imports QSSSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases.STRSYS
Imports QSSSystem.GUI
Imports QSSSystem.GUI.Controls
Imports QSSSystem.QSSNetBase
Imports QSSSystem.QSSOleDBConnect

Partial Public Class frmBI1200
    Inherits VirtualReportForm

#Region " Ancillary classes "

    Partial Public Class BI1200RequestParms
        Implements IReportRequestParms

#Region "Fields"
        Public Shared ReadOnly SIZE As Integer = 188

        ''' <summary>
        ''' Parameterless construction is closed off, so instances come from the four-argument
        ''' constructor that GetData calls.
        ''' </summary>
        Private Sub New()
        End Sub

#End Region

#Region "Private Properties"
        Private _dist As String
        Private _logonWH As String
        Private _logonFY As String
        Private _jobWH As String

        Private _fromDate As DateTime
        Private _toDate As DateTime
        Private _FYToProcess As String
        Private _issueNoFrom As String
        Private _issueNoTo As String
        Private _lineNo As String

        ''' <summary>
        ''' New String(9) gives ten elements, indexes 0 to 9, one per stock box; txtSk_1 fills index
        ''' 0 and txtSk_10 fills index 9.
        ''' </summary>
        Private _skNos() As String = New String(9) {}

        Private _siteFlag As String
        ''' <summary>
        ''' Filled the same way from txtSite_1 to txtSite_10, but GetData only writes it when the
        ''' site selection index is not 2; otherwise every element stays Nothing.
        ''' </summary>
        Private _siteNos() As String = New String(9) {}

        Private _sortFlag As String
        Private _reportFlag As String
        Private _printBI As Boolean

        Private _reportTitle As String
        Private _baseFY As String
        Private _secondFY As String

#End Region

    End Class

#End Region

#Region "Private machinery"

    ''' <summary>
    ''' Gives each toolbar button and its matching menu item the same icon so the two look like one
    ''' command; only the buttons get tooltips, which name the keyboard shortcuts.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        tsbSaveReportPreset.Image = QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap()
        tsbSaveReportPreset.ToolTipText = "Save report preset [Ctrl+A]"
        tsbRetrieveReportPreset.Image = QSSGlobal.GetQSSIcon("icoOPEN24").ToBitmap()
        tsbRetrieveReportPreset.ToolTipText = "Retrieve report preset [Ctrl+T]"
        tsbPrintScreen.Image = QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap()
        tsbPrintScreen.ToolTipText = "Print screen [F11]"
        tsbUndoChanges.Image = QSSGlobal.GetQSSIcon("icoUNDO24").ToBitmap()
        tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"
        tsbReset.Image = QSSGlobal.GetQSSIcon("icoGO2LEFTRETURN_24").ToBitmap()
        tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"
        tsbSubmitJob.Image = QSSGlobal.GetQSSIcon("icoEXECUTE24").ToBitmap()
        tsbSubmitJob.ToolTipText = "Submit job [Ctrl+S]"

        tsmSaveReportPreset.Image = QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap()
        tsmRetrieveReportPreset.Image = QSSGlobal.GetQSSIcon("icoOPEN24").ToBitmap()
        tsmPrintScreen.Image = QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap()
        tsmUndoChanges.Image = QSSGlobal.GetQSSIcon("icoUNDO24").ToBitmap()
        tsmReset.Image = QSSGlobal.GetQSSIcon("icoGO2LEFTRETURN_24").ToBitmap()
        tsmSubmitJob.Image = QSSGlobal.GetQSSIcon("icoEXECUTE24").ToBitmap()
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Holds the last result of AutoPostBI. It stays Nothing until the first submit, which is why
    ''' the job-script menu branch checks it before use.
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

    ''' <summary>
    ''' Only this class can set the start date; outside callers can read it but not change it.
    ''' </summary>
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

    Public Property Caller As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property

    ''' <summary>
    ''' Set by HandleWarehouseValidation: the looked-up record when the warehouse exists, otherwise
    ''' Nothing. ValidateData treats Nothing as an undefined warehouse and a record with
    ''' IsAccessible False as inaccessible.
    ''' </summary>
    Public Property CurrWH() As WAREHOUSERecord
        Get
            Return _currWH
        End Get
        Set(ByVal value As WAREHOUSERecord)
            _currWH = value
        End Set
    End Property

    Public ReadOnly Property SSManager() As QSSStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ''' <summary>
    ''' Replaced with a new object on every GetData call, so values from an earlier submit never
    ''' carry over into the next request.
    ''' </summary>
    Public Property CurrReportReqParms() As BI1200RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(value As BI1200RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#End Region

#Region "Overloads"

    ''' <summary>
    ''' Restores defaults: the global warehouse, the user's year, today's dates and the first entry
    ''' of both option lists. Both Undo and Reset route here.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            txtWarehouse.Text = __GlobalWarehouse.Key
            txtFY.Text = QSSClass.UserYear
            ' Refreshes the warehouse name label and CurrWH for the restored warehouse number. The
            ' handler returns early when CurrWH already holds that number, so no lookup is
            ' repeated.
            HandleWarehouseValidation(Me, System.EventArgs.Empty)
            txtReportTitle.Clear()
            txtIssueNoFrom.Clear()
            txtIssueNoTo.Clear()
            txtIssueLineNo.Clear()
            qdtStartDate.Value = Date.Today
            qdtEndDate.Value = Date.Today
            ClearDatesOnForm(Me)
            ClearTextBoxesInGroupBox(Me, System.EventArgs.Empty, grpStock)
            ' Index 2 is the site choice under which GetData skips the site boxes and ValidateData
            ' requires no site number.
            cmbSiteSelection.SelectedIndex = 2
            cmbReportOptions.SelectedIndex = 0
            cmbReportSort.SelectedIndex = 0
            qdtStartDate.MaskedTB.Focus()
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
        Return Nothing
    End Function

    Public Overrides Function DeleteData(data As Object) As Boolean
        Return Nothing
    End Function

    Public Overrides Sub DisplayData()

    End Sub

    Public Overrides Sub DisplayData(data As Object)

    End Sub

    Public Overrides Sub DisplayData(data As Object, mode As QSSEnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Display(write) a message on the Form's Status Bar
    ''' </summary>
    ''' <param name="msg"></param>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Copies the screen into a new BI1200RequestParms. ValidateData calls this before its checks,
    ''' so the request object reflects the screen even when validation then fails.
    ''' </summary>
    Public Overrides Sub GetData()
        CurrWarehouse = txtWarehouse.Text
        CurrReportTitle = txtReportTitle.Text
        CurrReportType = CStr(modGlobal.GetSelectedListItemTag(cmbReportOptions))
        CurrReportReqParms = New BI1200RequestParms(QSSClass.UserDiNo, __GlobalWarehouse.WhNo, QSSClass.UserYear, CurrWarehouse)
        With CurrReportReqParms
            .FromDate = qdtStartDate.DateOnScreen
            .ToDate = qdtEndDate.DateOnScreen
            .FYToProcess = txtFY.Text
            .IssueNoFrom = txtIssueNoFrom.Text
            .IssueNoTo = txtIssueNoTo.Text
            .LineNo = txtIssueLineNo.Text
            .SiteFlag = CStr(modGlobal.GetSelectedListItemTag(cmbSiteSelection))

            ' Screen boxes are numbered 1 to 10 and the arrays from 0, so txtSk_3 is stored in
            ' SkNos(2). Site boxes are read in the same pass only when site selection is not index
            ' 2.
            For I As Integer = 1 To 10
                Dim cntrl As QSSTextBox = CType(grpStock.Controls("txtSk_" & I.ToString), QSSTextBox)
                .SkNos(I - 1) = cntrl.Text
                If cmbSiteSelection.SelectedIndex <> 2 Then
                    cntrl = CType(grpSite.Controls("txtSite_" & I.ToString), QSSTextBox)
                    .SiteNos(I - 1) = cntrl.Text
                End If
            Next

            .SortFlag = CStr(modGlobal.GetSelectedListItemTag(cmbReportSort))
            .ReportFlag = CStr(modGlobal.GetSelectedListItemTag(cmbReportOptions))
            .PrintBI = chkPrintOutstanding.Checked
            .ReportTitle = txtReportTitle.Text
            ' The requested FY is the base year. The second year is the following year when its
            ' FiscalYear for the job warehouse is open, otherwise the preceding year when that one
            ' is open, otherwise the literal "XX".
            .BaseFY = .FYToProcess
            Dim fyCtrl As FiscalYear = New FiscalYear(.JobWH, GetNextYear(.BaseFY))
            If fyCtrl.Open Then
                .SecondFY = fyCtrl.FY
            Else
                fyCtrl = New FiscalYear(.JobWH, GetPreviousYear(.BaseFY))
                If fyCtrl.Open Then
                    .SecondFY = fyCtrl.FY
                Else
                    .SecondFY = "XX"
                End If
            End If
        End With
    End Sub

    Public Overrides Sub GetData(parms As Object)
        GetData()
    End Sub

    ''' <summary>
    ''' ValidateData must run first: it calls GetData, so CurrReportReqParms is current when it is
    ''' posted. The response text goes to the status bar whether or not the post succeeded, and IsOK
    ''' decides the return value.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not ValidateData() Then Return False
        CurrReportRequestResponse = ReportLauncher.AutoPostBI(EntryPoint._MySocketProxy, CurrReportReqParms)
        DisplayStatus(CurrReportRequestResponse.ToString)
        Return CurrReportRequestResponse.IsOK
    End Function

    Public Overrides Function SaveData(data As Object) As Boolean
        Return SaveData()
    End Function

    Public Overrides Property HatchColor As Drawing.Color
        Get
            Return Nothing
        End Get
        Set(value As Drawing.Color)

        End Set
    End Property

    Public Overrides Sub SetFormMode()

    End Sub

    Public Overrides Sub SetFormMode(ByVal mode As QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Runs its checks in a fixed order and stops at the first failure, showing a status message
    ''' and usually moving focus to the field at fault. True is returned only after every check
    ''' passes.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ' Passing Me as the sender sends the handler down its branch for senders that are not a
        ' QSSTextBox, which cleans up every numeric box on the form at once before anything is
        ' read.
        txtSk_1_Validating(Me, New CancelEventArgs)
        ' Makes sure CurrWH matches the warehouse now typed, even if the box never fired
        ' Validated, before the warehouse checks below read it.
        HandleWarehouseValidation(Me, System.EventArgs.Empty)
        GetData()
        Dim whNo As String = Trim(txtWarehouse.Text)
        Dim fy As String = Trim(txtFY.Text)

        If String.IsNullOrEmpty(whNo) Then
            DisplayStatus("Please enter the warehouse number")
            txtWarehouse.Focus()
            Return False
        End If

        If CurrWH Is Nothing Then
            DisplayStatus("Warehouse not defined")
            txtWarehouse.Focus()
            Return False
        ElseIf Not CurrWH.IsAccessible Then
            DisplayStatus("Warehouse not accessible")
            txtWarehouse.Focus()
            Return False
        End If

        If String.IsNullOrEmpty(fy) Then
            DisplayStatus("Please enter the FY")
            txtFY.Focus()
            Return False
        End If

        If Not GlobalServerCalls.IsFYAccessible(fy) Then
            DisplayStatus("You do not have access to FY: " & fy)
            txtFY.Focus()
            Return False
        End If

        ' Looks up the FY control record for this district, warehouse and year. A missing record
        ' and a closed year both block the submit.
        Dim parms As New FY_CONTROLGetParms(__GlobalDistrict.DistNo, whNo, fy)
        Dim fyCtl As FY_CONTROLRecord = CType(GetMasterfileRecord(EntryPoint._MySocketProxy, parms), FY_CONTROLRecord)
        If fyCtl Is Nothing Then
            DisplayStatus("Could not resolve FY control information. Can't continue.")
            txtFY.Focus()
            Return False
        End If
        If Not fyCtl.IsOpen Then
            DisplayStatus("Warehouse is closed for this FY. Can't continue.")
            txtFY.Focus()
            Return False
        End If

        Dim issueNoFromAsString As String = Trim(txtIssueNoFrom.Text)
        Dim issueNoToAsString As String = Trim(txtIssueNoTo.Text)
        Dim issueNoFrom As Integer = 0
        Dim issueNoTo As Integer = 0
        ' TryParse leaves 0 when the text is blank or not a whole number, so an empty box counts
        ' as 0 in the range check below.
        Integer.TryParse(issueNoFromAsString, issueNoFrom)
        Integer.TryParse(issueNoToAsString, issueNoTo)

        ' Checked only when at least one bound is non-zero. From 5 and To blank gives 5 > 0 and
        ' fails; From blank and To 7 gives 0 <= 7 and passes.
        If issueNoFrom <> 0 OrElse issueNoTo <> 0 Then
            If issueNoFrom > issueNoTo Then
                DisplayStatus("'Issue No From' should not be greater than 'Issue No To'")
                txtIssueNoFrom.Focus()
                Return False
            End If
        End If

        Dim startDate As Date = qdtStartDate.DateOnScreen
        Dim endDate As Date = qdtEndDate.DateOnScreen

        ' Order is only checked when the dates differ and the end date is not a zero date as
        ' isZeroDate judges, so a blank end date allows any start date.
        If startDate <> endDate AndAlso Not isZeroDate(endDate) Then
            If startDate > endDate Then
                DisplayStatus("'Start date' should be earlier than the 'End date'")
                qdtStartDate.MaskedTB.Focus()
                Return False
            End If
        End If

        ' Each date that is not a zero date must fall inside the FY typed on the screen; zero
        ' dates skip this check.
        If Not isZeroDate(startDate) Then
            If Not IsDateInFiscalYear(fy, startDate) Then
                DisplayStatus("'Start date' should be within FY " & fy)
                qdtStartDate.MaskedTB.Focus()
                Return False
            End If
        End If

        If Not isZeroDate(endDate) Then
            If Not IsDateInFiscalYear(fy, endDate) Then
                DisplayStatus("'End date' should be within FY " & fy)
                qdtEndDate.MaskedTB.Focus()
                Return False
            End If
        End If

        ' Checks the ten boxes of each group, starting at the first box, for repeated codes.
        If VirtualReportForm.CheckDuplicateCodes(grpStock, txtSk_1, 10) Then
            DisplayStatus("Duplicate Stock codes found")
            Return False
        End If

        If VirtualReportForm.CheckDuplicateCodes(grpSite, txtSite_1, 10) Then
            DisplayStatus("Duplicate Site codes found")
            Return False
        End If

        ' Site selection indexes 0 and 1 require site numbers, so an empty first site box stops
        ' the submit.
        If cmbSiteSelection.SelectedIndex < 2 Then
            If String.IsNullOrEmpty(Trim(txtSite_1.Text)) Then
                DisplayStatus("Please specify at least one Site number, or select 'All' from the options on the left.")
                Try
                    txtSite_1.Focus()
                Catch ex As Exception

                End Try
                Return False
            End If
            If VirtualReportForm.CheckDuplicateCodes(grpSite, txtSite_1, 10) Then
                DisplayStatus("Duplicate Site codes found")
                Return False
            End If
        End If

        Return True
    End Function

    Public Overrides Function ValidateData(data As Object) As Boolean
        Return ValidateData()
    End Function

    Public Overrides Sub DisplayReportInfo(ByVal str As String)
        lblReportInfo.Text = str
    End Sub

#End Region

#Region "Control event handlers"

    ''' <summary>
    ''' Wired to both Validated events, but returns at once for txtFY, so only warehouse changes
    ''' trigger a lookup.
    ''' </summary>
    Private Sub HandleWarehouseValidation(sender As System.Object, e As System.EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        If sender Is txtFY Then
            Exit Sub
        End If

        Dim whNo As String = txtWarehouse.Text
        Dim blue As Color = Color.Blue
        Dim maroon As Color = Color.Maroon

        If Not String.IsNullOrEmpty(whNo) Then
            Dim obj As WAREHOUSERecord = Nothing
            ' Skips the server lookup when the typed text equals the cached record's WhNo. The
            ' comparison uses the raw, untrimmed text.
            If CurrWH IsNot Nothing Then
                If CurrWH.WhNo = whNo Then
                    Exit Sub
                End If
            End If
            ' Fetches the warehouse record for the global district. The label shows blue with the
            ' abbreviated name when the user has access, maroon with a marker when not, and Tag
            ' keeps the record.
            obj = CType(GetMasterfileRecord(EntryPoint._MySocketProxy, New WAREHOUSEGetParms(__GlobalDistrict.DistNo, whNo)), WAREHOUSERecord)
            If obj IsNot Nothing Then
                If GlobalServerCalls.IsWarehouseAccessible(obj.WhNo) Then
                    ' IsAccessible is set True only on this path. An inaccessible record is still
                    ' cached in CurrWH so that ValidateData can report it as inaccessible rather
                    ' than undefined.
                    obj.IsAccessible = True
                    CurrWH = obj
                    With lblWHName
                        .ForeColor = blue
                        .Text = Trim(CType(obj.Value, WAREHOUSE).NameAbbr)
                        .Tag = obj
                    End With
                Else
                    CurrWH = obj
                    With lblWHName
                        .ForeColor = maroon
                        .Text = "<INACCESSIBLE>"
                        .Tag = obj
                    End With
                End If
            Else
                ' An unknown warehouse number and an empty box are handled alike: maroon marker,
                ' no Tag, CurrWH cleared.
                With lblWHName
                    .ForeColor = maroon
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                    CurrWH = Nothing
                End With
            End If
        Else
            With lblWHName
                .ForeColor = maroon
                .Text = "<WH NOT DEFINED>"
                .Tag = Nothing
                CurrWH = Nothing
            End With
        End If
        If txtWarehouse.Editable Then
        End If
    End Sub

#End Region

#Region "Toolbar and menu handlers"

    ''' <summary>
    ''' Giving the tool strip focus when the mouse enters takes focus away from the box being
    ''' edited, so its Validating and Validated events run before a toolbar button is clicked.
    ''' </summary>
    Private Sub tsMain_MouseEnter(sender As System.Object, e As System.EventArgs) Handles tsMain.MouseEnter
        Try
            tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles every toolbar button and menu item, choosing the action by a case-sensitive
    ''' substring of the item's Name. The first match wins, so a new item whose name contains an
    ''' earlier keyword would trigger that earlier branch.
    ''' </summary>
    Private Sub CentralClickHandler(sender As Object, e As System.EventArgs) _
    Handles tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click, tsbUndoChanges.Click, tsbReset.Click,
            tsbPrintScreen.Click, tsbSubmitJob.Click, tsmShowStatus.Click, tsmViewJobScript.Click,
            tsmRetainParameters.Click, tsmClearOnExit.Click, tsmClose.Click, tsmSaveReportPreset.Click,
            tsmRetrieveReportPreset.Click, tsmUndoChanges.Click, tsmReset.Click, tsmPrintScreen.Click, tsmSubmitJob.Click

        If sender Is Nothing Then
            Exit Sub
        End If
        If TypeOf sender Is ToolStripItem Then
            Dim itm As ToolStripItem = TryCast(sender, ToolStripItem)
            Dim snm As String = itm.Name

            ' Submit is tested first, so tsbSubmitJob and tsmSubmitJob both reach SubmitJob.
            If snm.Contains("Submit") Then
                SubmitJob(sender, e)
            ElseIf snm.Contains("Status") Then
                QSSGlobal.ShowStatus("Client server activity")
            ElseIf snm.Contains("JobScript") Then
                If CurrReportRequestResponse IsNot Nothing Then
                    frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, CurrReportRequestResponse.JobScriptInfo)
                Else
                    MsgBox("No jobs available to be evaluated", vbExclamation Or vbOKOnly, "No job")
                End If
            ElseIf snm.Contains("Retain") Then
                ' Retain Parameters and Clear On Exit work as a pair that cannot both be ticked;
                ' ticking one unticks the other, and unticking leaves the other as it was.
                tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
                If tsmRetainParameters.Checked Then
                    tsmClearOnExit.Checked = False
                End If
            ElseIf snm.Contains("ClearOnExit") Then
                tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
                If tsmClearOnExit.Checked Then
                    tsmRetainParameters.Checked = False
                End If
            ElseIf snm.Contains("SaveReportPreset") Then
                ' Saving a preset unticks Clear On Exit before the presets are written.
                tsmClearOnExit.Checked = False
                SavePresets()
            ElseIf snm.Contains("RetrieveReportPreset") Then
                LoadPresets()
            ElseIf snm.Contains("Print") Then
                QSSFormPrinter.PrintForm(Me, True, True)
            ElseIf snm.Contains("Undo") Then
                ClearForm()
            ElseIf snm.Contains("Reset") Then
                ClearForm()
            ElseIf snm.Contains("Close") Then
                CloseForm(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors a toolbar button's Enabled state onto the menu item of the same name. The name is
    ''' built by swapping the "tsb" prefix, so tsbSubmitJob maps to tsmSubmitJob.
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As System.EventArgs) _
    Handles tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbUndoChanges.EnabledChanged,
            tsbReset.EnabledChanged, tsbSubmitJob.EnabledChanged, tsbPrintScreen.EnabledChanged
        If sender Is Nothing Then Exit Sub
        Dim tsb As ToolStripButton = CType(sender, ToolStripButton)
        Dim tsmName As String = "tsm" & tsb.Name.Substring(3)
        Dim tsmItem As ToolStripMenuItem = Nothing
        ' Searches the drop-down of every top-level menu. A top-level item that is not a
        ' ToolStripMenuItem throws on the cast and is skipped, and a name that is not found gives
        ' Nothing, which is also skipped.
        For I As Integer = 0 To MenuStrip1.Items.Count - 1
            Try
                tsmItem = CType(CType(MenuStrip1.Items(I), ToolStripMenuItem).DropDownItems(tsmName), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If tsmItem IsNot Nothing Then
                tsmItem.Enabled = tsb.Enabled
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Clears the site boxes whenever the site choice changes. The flag passed in is True for any
    ''' index other than 2, the choices under which site codes are collected.
    ''' </summary>
    Private Sub cmbSiteSelection_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSiteSelection.SelectedIndexChanged
        Try
            Dim cmb As QSSComboBox = TryCast(sender, QSSComboBox)
            If cmb Is Nothing Then
                Exit Sub
            End If
            ClearTextBoxesInGroupBox(sender, e, grpSite, cmb.SelectedIndex <> 2)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Validation routine.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtSk_1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles txtSk_1.Validating, txtSk_2.Validating, txtSk_3.Validating, txtSk_4.Validating, _
            txtSk_5.Validating, txtSk_6.Validating, txtSk_7.Validating, txtSk_8.Validating,
            txtSk_9.Validating, txtSk_10.Validating, txtWarehouse.Validating, txtFY.Validating,
            txtIssueLineNo.Validating, txtIssueNoFrom.Validating, txtIssueNoTo.Validating,
            txtSite_1.Validating, txtSite_2.Validating, txtSite_3.Validating, txtSite_4.Validating,
            txtSite_5.Validating, txtSite_6.Validating, txtSite_7.Validating, txtSite_8.Validating,
            txtSite_9.Validating, txtSite_10.Validating
        Try
            If sender Is Nothing Then
                Return
            End If

            ' This is an exact type match, so a control derived from QSSTextBox would take the
            ' all-fields branch instead.
            If sender.GetType() Is GetType(QSSTextBox) Then
                Dim cntrl As QSSTextBox = CType(sender, QSSTextBox)
                ' Read-only boxes are left untouched in both branches.
                If Not cntrl.Editable Then
                    Return
                End If

                Dim str As String = Trim(cntrl.Text)
                ' Blank or non-numeric text is cleared; otherwise the value is reformatted with no
                ' decimals, limited by the box's MaxLength.
                If String.IsNullOrEmpty(str) OrElse Not IsNumeric(str) Then
                    cntrl.Clear()
                Else
                    cntrl.Text = GetFormattedNumericValue(str, 0, cntrl.MaxLength, False)
                End If

                With cntrl
                    ' Only the numbered stock and site boxes contain an underscore, so only they
                    ' trigger ShuffleCodes across their ten-box group.
                    If cntrl.Name.Contains("_") Then
                        ShuffleCodes(TryCast(.Parent, GroupBox), .Name, 10)
                    End If
                End With
            Else
                Dim str As String = Nothing
                Dim cntrl As QSSTextBox = Nothing

                cntrl = txtWarehouse
                With cntrl
                    If .Editable Then
                        str = Trim(.Text)
                        If String.IsNullOrEmpty(str) OrElse Not IsNumeric(str) Then
                            .Clear()
                        Else
                            .Text = GetFormattedNumericValue(str, 0, .MaxLength, False)
                        End If
                    End If
                End With

                cntrl = txtFY
                With cntrl
                    If .Editable Then
                        str = Trim(.Text)
                        If String.IsNullOrEmpty(str) OrElse Not IsNumeric(str) Then
                            .Clear()
                        Else
                            .Text = GetFormattedNumericValue(str, 0, .MaxLength, False)
                        End If
                    End If
                End With

                cntrl = txtIssueLineNo
                With cntrl
                    If .Editable Then
                        str = Trim(.Text)
                        If String.IsNullOrEmpty(str) OrElse Not IsNumeric(str) Then
                            .Clear()
                        Else
                            .Text = GetFormattedNumericValue(str, 0, .MaxLength, False)
                        End If
                    End If
                End With

                cntrl = txtIssueNoFrom
                With cntrl
                    If .Editable Then
                        str = Trim(.Text)
                        If String.IsNullOrEmpty(str) OrElse Not IsNumeric(str) Then
                            .Clear()
                        Else
                            .Text = GetFormattedNumericValue(str, 0, .MaxLength, False)
                        End If
                    End If
                End With

                cntrl = txtIssueNoTo
                With cntrl
                    If .Editable Then
                        str = Trim(.Text)
                        If String.IsNullOrEmpty(str) OrElse Not IsNumeric(str) Then
                            .Clear()
                        Else
                            .Text = GetFormattedNumericValue(str, 0, .MaxLength, False)
                        End If
                    End If
                End With

                For I As Integer = 1 To 10
                    Dim cnt As QSSTextBox = CType(grpStock.Controls("txtSk_" & I.ToString), QSSTextBox)
                    With cnt
                        If .Editable Then
                            str = Trim(.Text)
                            If String.IsNullOrEmpty(str) OrElse Not IsNumeric(str) Then
                                .Clear()
                            Else
                                .Text = GetFormattedNumericValue(str, 0, .MaxLength, False)
                            End If
                        End If
                    End With

                    cnt = CType(grpSite.Controls("txtSite_" & I.ToString), QSSTextBox)
                    With cnt
                        If .Editable Then
                            str = Trim(.Text)
                            If String.IsNullOrEmpty(str) OrElse Not IsNumeric(str) Then
                                .Clear()
                            Else
                                .Text = GetFormattedNumericValue(str, 0, .MaxLength, False)
                            End If
                        End If
                    End With
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

#Region "Custom event handlers"

    ''' <summary>
    ''' Hides both Undo controls when the form loads; their click action is the same as Reset.
    ''' </summary>
    Private Sub Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            tsmUndoChanges.Visible = False
            tsbUndoChanges.Visible = False
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmBI1200_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Every key press that reaches the form sets the status text to Nothing, so an earlier
    ''' validation message does not stay on the status bar while the user keeps typing.
    ''' </summary>
    Private Sub frmBI1200_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Try
            DisplayStatus(Nothing)
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class

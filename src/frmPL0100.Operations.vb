' Collects pick-list generation parameters from the screen, checks them, and submits them through
' ReportLauncher.GeneratePickList. SaveData drives the submit path: it stops on an unchanged
' screen (IsDirty), then calls ValidateData. ValidateData reruns route and warehouse validation,
' calls GetData to rebuild CurrReportReqParms from the controls, and checks the fields in order.
' The response is kept in CurrReportRequestResponse, which the job-script menu action reads later.
' Toolbar buttons and menu items share one click handler that dispatches on item names. Button
' enabled states are copied to menu items whose names share the same suffix after the "tsb"/"tsm"
' prefix.
Imports System.ComponentModel
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.CustomExceptions
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.WebService
Imports TELTANORSystem.WebService.DBUtils
Imports TELTANORSystem.WebService.GlobalServerCalls
Imports TELTANORSystem.WebService.MasterfileBroker

Partial Public Class frmPL0100
    Inherits VirtualReportForm

#Region " Code for improved form "

    ''' <summary>
    ''' Sets icons and shortcut tooltips on the toolbar buttons, then gives each menu item the same
    ''' icon as its button. Each pair differs only in the "tsb"/"tsm" prefix, which
    ''' CentralEnabledChangedHandler relies on to find the menu item for a button.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()
        tsbSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsbSaveReportPreset.ToolTipText = "Save preset [Ctrl+A]"

        tsbRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsbRetrieveReportPreset.ToolTipText = "Retrieve preset [Ctrl+T]"

        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print screen [F11]"

        tsbUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        tsbUndoChanges.ToolTipText = "Undo changes [Ctrl+U]"

        tsbReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsbReset.ToolTipText = "Reset back to defaults [Ctrl+R]"

        tsbSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tsbSubmitJob.ToolTipText = "Generate Picklist [Ctrl+S]"

        'When menu images are updated, update the ones below too
        tsmSaveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsmRetrieveReportPreset.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmUndoChanges.Image = TELTANORGlobal.GetTELTANORIcon("icoUNDO24").ToBitmap
        tsmReset.Image = TELTANORGlobal.GetTELTANORIcon("icoGO2LEFTRETURN_24").ToBitmap
        tsmSubmitJob.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
    End Sub

    ''' <summary>
    ''' Copies the key of the chosen lookup pair into the text box held in LookupTarget. With no
    ''' target set it does nothing, and an exception while setting the text is swallowed so a lookup
    ''' cannot interrupt the form.
    ''' </summary>
    Private Sub DisplayLookupSelection(ByVal selection As KeyValuePair(Of String, String))
        Try
            If LookupTarget Is Nothing Then Exit Sub
            LookupTarget.Text = selection.Key
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " Properties "

    ''' <summary>
    ''' Result of the last submission, set by SaveData. The JobScript menu action reads its job
    ''' number and script info, and shows a "No job" message while it is still Nothing.
    ''' </summary>
    Public Property CurrReportRequestResponse As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
    End Property

    ''' <summary>
    ''' Warehouse, FY and title text as copied from their text boxes by GetData, just before they
    ''' are passed to the PL0100RequestParms constructor.
    ''' </summary>
    Public Property CurrWarehouse As String
        Get
            Return _currWarehouse
        End Get
        Set(value As String)
            _currWarehouse = value
        End Set
    End Property

    Public Property CurrFY As String
        Get
            Return _currFY
        End Get
        Set(value As String)
            _currFY = value
        End Set
    End Property

    Public Property CurrReportTitle As String
        Get
            Return _currReportTitle
        End Get
        Set(value As String)
            _currReportTitle = value
        End Set
    End Property

    ''' <summary>
    ''' Only this form can replace the caller, because the setter is private.
    ''' </summary>
    Public Property Caller As Object
        Get
            Return _caller
        End Get
        Private Set(value As Object)
            _caller = value
        End Set
    End Property

    ''' <summary>
    ''' Warehouse record tested by ValidateData, which rejects the request when it is Nothing or not
    ''' accessible. The pick-list check on leaving txtPickListNumber uses its WhNo and is skipped
    ''' while it is Nothing.
    ''' </summary>
    Public Property CurrWH As MasterfileBroker.WAREHOUSERecord
        Get
            Return _currWH
        End Get
        Set(value As MasterfileBroker.WAREHOUSERecord)
            _currWH = value
        End Set
    End Property

    ''' <summary>
    ''' Text box that DisplayLookupSelection fills with the selected key.
    ''' </summary>
    Public Property LookupTarget As TELTANORTextBox
        Get
            Return _lookupTarget
        End Get
        Set(value As TELTANORTextBox)
            _lookupTarget = value
        End Set
    End Property

    Public ReadOnly Property SSManager As TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ''' <summary>
    ''' Replaced by every GetData call and settable only inside this form. SaveData sends whatever
    ''' the GetData call inside ValidateData last built.
    ''' </summary>
    Public Property CurrReportReqParms As PL0100RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(value As PL0100RequestParms)
            _currReportReqParms = value
        End Set
    End Property

#End Region

#Region " Operations "
    ''' <summary>
    ''' Restores the defaults: the global warehouse key, the user's year, empty dates, issue range,
    ''' route and stock boxes, fixed combo indexes and checkbox states. Any exception is swallowed,
    ''' so a failure part way leaves the remaining fields unchanged.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            Me.txtWarehouse.Text = __GlobalWarehouse.Key
            Me.txtFY.Text = TELTANORClass.UserYear
            ' Setting Text in code raises no validation events, so warehouse validation is called
            ' directly for the restored default warehouse.
            Me.HandleWarehouseValidation(Me, EventArgs.Empty)
            Me.txtReportTitle.Clear()
            ClearDatesOnForm(Me)
            Me.txtIssueNumberFrom.Clear()
            Me.txtIssueNumberTo.Clear()
            ClearTextBoxesInGroupBox(Me, EventArgs.Empty, Me.grpRoute)
            ClearTextBoxesInGroupBox(Me, EventArgs.Empty, Me.grpStock)
            ' Index 2 is the selection under which ValidateData requires no site or stock-class
            ' entries. GetData also skips the site boxes at this index.
            Me.cmbSCSelection.SelectedIndex = 2
            Me.cmbSiteSelection.SelectedIndex = 2
            Me.chkPrintStockSummaryPickList.Checked = True
            Me.cmbSummarySubtotalsBy.SelectedIndex = 1
            Me.cmbSSSortBy.SelectedIndex = 1
            Me.cmbIISortBy.SelectedIndex = 0
            Me.chkSSPrintAddtlWHLocators.Checked = False
            Me.chkPrintIssueItemList.Checked = True
            Me.chkModifiedPickListItemsOnly.Checked = False
            Me.chkPrintIssuesInStockNumberOrder.Checked = True
            Me.chkIIPrintAddtlWHLocators.Checked = False
            Me.txtReportTitle.Clear()
            Me.chkFillImmediately.Checked = False
            ' Under auto numbering the box is not editable and shows "*AUTO*", so it is left as is
            ' and focus goes to the start date instead.
            If Me.txtPickListNumber.Editable Then
                Me.txtPickListNumber.Clear()
                Me.txtPickListNumber.Focus()
            Else
                Me.qdtStartDate.MaskedTB.Focus()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub CloseForm()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The caller argument is not used; both overloads just close the form.
    ''' </summary>
    Public Overrides Sub CloseForm(ByVal caller As Object)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The body is empty, so the function returns False, the default Boolean.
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

    ''' <summary>
    ''' Sends status text to the status strip through SSManager; every validation failure reports
    ''' this way.
    ''' </summary>
    Public Overrides Sub DisplayStatus(ByVal msg As String)
        Me.SSManager.setStatusMessage(msg)
    End Sub

    ''' <summary>
    ''' Builds a new request from the district number, warehouse, FY and title, then fills the
    ''' remaining fields from controls. The loop finds boxes by name with suffixes 1 to 10 (for
    ''' example "txtRoute_3" goes to RouteNumbers(2)), so each group must contain exactly those ten
    ''' names.
    ''' </summary>
    Public Overrides Sub GetData()
        Me.CurrWarehouse = Me.txtWarehouse.Text
        Me.CurrFY = Me.txtFY.Text
        Me.CurrReportTitle = Me.txtReportTitle.Text
        Me.CurrReportReqParms = New PL0100RequestParms(TELTANORClass.UserDiNo, CurrWarehouse, CurrFY, CurrReportTitle)
        With Me.CurrReportReqParms
            If txtPickListNumber.Editable = True Then
                .PLNo = Me.txtPickListNumber.Text
            Else
                ' Auto numbering sends six spaces rather than the "*AUTO*" text shown in the box.
                .PLNo = Space(6)
            End If
            .StartDate = Me.qdtStartDate.DateOnScreen
            .EndDate = Me.qdtEndDate.DateOnScreen
            .BegIssueNo = Me.txtIssueNumberFrom.Text
            .EndIssueNo = Me.txtIssueNumberTo.Text
            Dim qtb As TELTANORTextBox
            For j As Integer = 1 To 10
                qtb = CType(grpRoute.Controls.Item("txtRoute_" & j.ToString), TELTANORTextBox)
                .RouteNumbers(j - 1) = qtb.Text
                ' Both flags come from the Tag of the selected combo item and are reassigned with
                ' the same value on every pass. Stock-class boxes are read only when the tag is
                ' not "A", and site boxes only when the site index is not 2. Otherwise those
                ' arrays keep whatever the constructor gave them.
                .ClassFlag = GetSelectedListItemTag(Me.cmbSCSelection)
                If .ClassFlag <> "A" Then
                    qtb = CType(grpSC.Controls.Item("txtSC_" & j.ToString), TELTANORTextBox)
                    .StockClasses(j - 1) = qtb.Text
                End If
                qtb = CType(grpStock.Controls.Item("txtStock_" & j.ToString), TELTANORTextBox)
                .StockNumbers(j - 1) = qtb.Text
                .SiteFlag = GetSelectedListItemTag(Me.cmbSiteSelection)
                If Me.cmbSiteSelection.SelectedIndex <> 2 Then
                    qtb = CType(grpSites.Controls.Item("txtSite_" & j.ToString), TELTANORTextBox)
                    .SiteNumbers(j - 1) = qtb.Text
                End If
            Next
            .StockSummaryPrintFlag = Me.chkPrintStockSummaryPickList.Checked
            .StockSummarySortOrder = GetSelectedListItemTag(Me.cmbSSSortBy)
            .StockSummarySubtotalFlag = GetSelectedListItemTag(Me.cmbSummarySubtotalsBy)
            .StockSummaryWHLocatorFlag = Me.chkSSPrintAddtlWHLocators.Checked
            .PrintIssueItemListFlag = Me.chkPrintIssueItemList.Checked
            .ModifiedPickListItemsFlag = Me.chkModifiedPickListItemsOnly.Checked
            .IssueItemListSortFlag = GetSelectedListItemTag(Me.cmbIISortBy)
            .IssueItemListStockFlag = Me.chkPrintIssuesInStockNumberOrder.Checked
            .IssueItemListWHLocatorFlag = Me.chkIIPrintAddtlWHLocators.Checked
            .FillNowFlag = Me.chkFillImmediately.Checked
        End With
    End Sub

    ''' <summary>
    ''' The parameter is ignored; the request is always built from the screen.
    ''' </summary>
    Public Overrides Sub GetData(ByVal parms As Object)
        Me.GetData()
    End Sub

    Public Overrides Property HatchColor As System.Drawing.Color

    ''' <summary>
    ''' IsDirty is tested before validation, so an identical resubmission is refused without any
    ''' server calls. ValidateData must run before GeneratePickList because it calls GetData, which
    ''' refreshes CurrReportReqParms. The return value is the response's IsOK flag, after its
    ''' trimmed status text is shown.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If Not IsDirty() Then
            DisplayStatus("You are trying to submit a picklist identical to the previous one. Please try changing one or more fields on the screen and submit again")
            Return False
        End If
        If Me.ValidateData = False Then Return False

        ' The request goes through the shared socket proxy. The response is stored even on
        ' failure, so the job-script viewer can inspect it.
        Me.CurrReportRequestResponse = ReportLauncher.GeneratePickList(EntryPoint._MySocketProxy, Me.CurrReportReqParms)
        Me.DisplayStatus(Trim(Me.CurrReportRequestResponse.ToPickListStatusString()))
        Return Me.CurrReportRequestResponse.IsOK
    End Function

    Public Overrides Function SaveData(data As Object) As Boolean
        Return Me.SaveData()
    End Function

    ''' <summary>
    ''' Applies security settings only in ENABLE_MODE. Auto numbering locks the pick-list box and
    ''' removes it from the tab order. Fill-immediately is enabled per user permission, and when
    ''' disabled it is also unchecked so GetData sends FillNowFlag False. Exceptions are swallowed.
    ''' </summary>
    Public Overrides Sub SetFormMode()
        Try
            If Me.Mode = DATA_FORM_MODE.ENABLE_MODE Then
                If UserSecurityManager.USERSEC_PLUPDT.AutoNumbering Then
                    Me.txtPickListNumber.Editable = False
                    Me.txtPickListNumber.TabStop = False
                    Me.txtPickListNumber.Text = "*AUTO*"
                End If
                Me.chkFillImmediately.Enabled = UserSecurityManager.USERSEC_PLUPDT.AllowFillImmediately
                If Not Me.chkFillImmediately.Enabled Then
                    Me.chkFillImmediately.Checked = False
                    Me.ToolTip1.SetToolTip(Me.chkFillImmediately, "Your security settings do not allow you to fill issues while generating pick lists")
                Else
                    Me.ToolTip1.SetToolTip(Me.chkFillImmediately, "Check this box to fill all issues added to this picklist")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does nothing for an explicit mode; only the parameterless overload applies the security
    ''' rules.
    ''' </summary>
    Public Overrides Sub SetFormMode(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)

    End Sub

    ''' <summary>
    ''' Checks run in a fixed order, and the first failure shows a message, usually focuses the
    ''' offending field, and returns False. Warehouse and FY are checked before the server lookups
    ''' that depend on them. Pick-list and date checks come next, then duplicates, and finally the
    ''' rule that some range must be given.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        ' Calls the first route box's Validating handler with a fresh CancelEventArgs, so the
        ' routes get the same processing as when leaving that box. Its Cancel result is not
        ' checked.
        Me.txtRoute_1_Validating(Me, New CancelEventArgs)
        Me.HandleWarehouseValidation(Me, EventArgs.Empty)
        Me.GetData()

        With Me.CurrReportReqParms

            If String.IsNullOrEmpty(Trim(.WH)) Then
                Me.DisplayStatus("Please enter the warehouse number")
                Me.txtWarehouse.Focus()
                Return False
            End If
            If Me.CurrWH Is Nothing Then
                Me.DisplayStatus("Warehouse not defined")
                Me.txtWarehouse.Focus()
                Return False
            End If
            If Me.CurrWH.IsAccessible = False Then
                Me.DisplayStatus("Warehouse not accessible")
                Me.txtWarehouse.Focus()
                Return False
            End If

            If String.IsNullOrEmpty(Trim(.FY)) Then
                Me.DisplayStatus("Please enter the FY")
                Me.txtFY.Focus()
                Return False
            End If
            If Not IsFYAccessible(.FY) Then
                Me.DisplayStatus("You do not have access to FY: " & .FY)
                Me.txtFY.Focus()
                Return False
            End If

            ' The FY control record is fetched by district, warehouse and FY. A Nothing result or
            ' a closed FY stops submission before any pick-list number lookup is made.
            Dim CurrFYcontrolGetParms As New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo, .WH, .FY)
            Dim CurrFYControl As FY_CONTROLRecord = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, CurrFYcontrolGetParms), FY_CONTROLRecord)
            If CurrFYControl Is Nothing Then
                Me.DisplayStatus("Could not resolve FY control information. Can't continue.")
                Me.txtFY.Focus()
                Return False
            End If
            If Not CurrFYControl.IsOpen Then
                Me.DisplayStatus("Warehouse is closed for this FY. Can't continue.")
                Me.txtFY.Focus()
                Return False
            End If


            If Me.txtPickListNumber.Editable Then
                If String.IsNullOrEmpty(Trim(.PLNo)) Then
                    Me.DisplayStatus("Please enter the pick list number")
                    Me.txtPickListNumber.Focus()
                    Return False
                Else
                    ' The trimmed number is checked on the server. If the lookup returns Nothing
                    ' the number passes, and only a reported PLExists rejects it.
                    Dim checkInfo As ReportLauncher.DuplicatePickListCheckInfo = ReportLauncher.GetDuplicatePickListCheckInfo(New ReportLauncher.DuplicatePickListCheckRequest(__GlobalDistrict.DistNo, .WH, .FY, Trim(.PLNo)))
                    If checkInfo IsNot Nothing AndAlso checkInfo.PLExists Then
                        Me.DisplayStatus("This picklist number is already on file")
                        Me.txtPickListNumber.Focus()
                        Return False
                    End If
                End If
            End If

            ' Equal dates and a zero end date skip the ordering test, and a single-day range is
            ' allowed.
            If .StartDate <> .EndDate AndAlso Not (isZeroDate(.EndDate)) Then
                ' For example, a start date on day 10 and an end date on day 1 of the same month
                ' fails here. A start date with a zero end date never reaches this test.
                If .StartDate > .EndDate Then
                    Me.DisplayStatus("'Start date' should be earlier than the 'End date'")
                    qdtStartDate.MaskedTB.Focus()
                    Return False
                End If
            End If

            ' A zero date counts as blank and skips the fiscal-year test. Each non-zero date must
            ' lie inside the entered FY.
            If Not (isZeroDate(.StartDate)) Then
                If Not IsDateInFiscalYear(.FY, .StartDate) Then
                    Me.DisplayStatus("'Start date' should be within FY " & .FY)
                    qdtStartDate.MaskedTB.Focus()
                    Return False
                End If
            End If
            If Not (isZeroDate(.EndDate)) Then
                If Not IsDateInFiscalYear(.FY, .EndDate) Then
                    Me.DisplayStatus("'End date' should be within FY " & .FY)
                    qdtEndDate.MaskedTB.Focus()
                    Return False
                End If
            End If

            ' Scans the ten boxes of the group starting at its first box. Route and stock codes
            ' are always checked, while site and stock-class codes are checked only when their
            ' combos require entries.
            If CheckDuplicateCodes(Me.grpRoute, Me.txtRoute_1, 10) = True Then
                Me.DisplayStatus("Duplicate Route codes found")
                Return False
            End If

            If CheckDuplicateCodes(Me.grpStock, Me.txtStock_1, 10) = True Then
                Me.DisplayStatus("Duplicate Stock codes found")
                Return False
            End If

            ' Indexes 0 and 1 require site numbers. Only txtSite_1 is tested for content, so
            ' filling a later box while the first is blank is still rejected. Focusing is wrapped
            ' so a failure there cannot stop the False return.
            If Me.cmbSiteSelection.SelectedIndex < 2 Then
                If String.IsNullOrEmpty(Trim(Me.txtSite_1.Text)) Then
                    Me.DisplayStatus("Please specify at least one Site number, or select 'All' from the options on the left.")
                    Try
                        Me.txtSite_1.Focus()
                    Catch ex As Exception

                    End Try
                    Return False
                End If
                If CheckDuplicateCodes(Me.grpSites, Me.txtSite_1, 10) = True Then
                    Me.DisplayStatus("Duplicate Site codes found")
                    Return False
                End If
            End If

            ' Same rule for stock classes: index 2, the ClearForm default, skips both the
            ' required-entry and duplicate checks.
            If Me.cmbSCSelection.SelectedIndex < 2 Then
                If String.IsNullOrEmpty(Trim(Me.txtSC_1.Text)) Then
                    Me.DisplayStatus("Please specify at least one Stock class number, or select 'All' from the options on the left.")
                    Try
                        Me.txtSC_1.Focus()
                    Catch ex As Exception

                    End Try
                    Return False
                End If
                If CheckDuplicateCodes(Me.grpSC, Me.txtSC_1, 10) = True Then
                    Me.DisplayStatus("Duplicate Stock class codes found")
                    Return False
                End If
            End If

            ' At least one of the four range fields must be given. For example, all four blank is
            ' rejected, while only an ending issue number passes.
            If isZeroDate(.StartDate) AndAlso _
                isZeroDate(.EndDate) AndAlso _
                String.IsNullOrEmpty(Trim(.BegIssueNo)) AndAlso _
                String.IsNullOrEmpty(Trim(.EndIssueNo)) Then
                Me.DisplayStatus("Either a date range or Issue number range must be specified")
                Return False
            End If

        End With
        Return True
    End Function

    Public Overrides Function ValidateData(data As Object) As Boolean
        Return Me.ValidateData()
    End Function

    ''' <summary>
    ''' Shows report information text in the form's label.
    ''' </summary>
    Public Overrides Sub DisplayReportInfo(str As String)
        lblReportInfo.Text = str
    End Sub

#End Region

    ''' <summary>
    ''' Shared by both print checkboxes and keeps at least one report selected. Checking a box puts
    ''' its own options back in the tab order. Unchecking one takes its options out of the tab
    ''' order, restores the other report's options, and forces the other box checked and focused.
    ''' That forced check raises this handler again for the other box, where it only sets tab stops.
    ''' </summary>
    Private Sub chkPrintStockSummaryPickList_CheckedChanged(sender As Object, e As EventArgs) Handles chkPrintStockSummaryPickList.CheckedChanged, chkPrintIssueItemList.CheckedChanged
        Dim chk As TELTANORCheckBox = CType(sender, TELTANORCheckBox)
        If chk.Checked Then
            If chk Is chkPrintStockSummaryPickList Then
                Me.cmbSSSortBy.TabStop = True
                Me.cmbSummarySubtotalsBy.TabStop = True
                Me.chkSSPrintAddtlWHLocators.TabStop = True
            Else
                Me.cmbIISortBy.TabStop = True
                Me.chkModifiedPickListItemsOnly.TabStop = True
                Me.chkPrintIssuesInStockNumberOrder.TabStop = True
                Me.chkIIPrintAddtlWHLocators.TabStop = True
            End If
        Else
            If chk Is chkPrintStockSummaryPickList Then
                Me.cmbSSSortBy.TabStop = False
                Me.cmbSummarySubtotalsBy.TabStop = False
                Me.chkSSPrintAddtlWHLocators.TabStop = False

                Me.cmbIISortBy.TabStop = True
                Me.chkModifiedPickListItemsOnly.TabStop = True
                Me.chkPrintIssuesInStockNumberOrder.TabStop = True
                Me.chkIIPrintAddtlWHLocators.TabStop = True
                Me.chkPrintIssueItemList.Checked = True
                Me.chkPrintIssueItemList.Focus()
            Else
                Me.cmbSSSortBy.TabStop = True
                Me.cmbSummarySubtotalsBy.TabStop = True
                Me.chkSSPrintAddtlWHLocators.TabStop = True

                Me.cmbIISortBy.TabStop = False
                Me.chkModifiedPickListItemsOnly.TabStop = False
                Me.chkPrintIssuesInStockNumberOrder.TabStop = False
                Me.chkIIPrintAddtlWHLocators.TabStop = False
                Me.chkPrintStockSummaryPickList.Checked = True
                Me.chkPrintStockSummaryPickList.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Warehouse and FY share one handler that passes 2 to ValidateNumericValues, where the
    ''' pick-list box passes 6.
    ''' </summary>
    Private Sub txtWarehouse_Validated(sender As Object, e As EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        Me.ValidateNumericValues(sender, e, 2)
    End Sub

    ''' <summary>
    ''' Warns early when an editable pick-list number is already on file, but only through a status
    ''' message, so leaving the field is not blocked. It is skipped for a blank number, a blank FY
    ''' or an unset CurrWH, and ValidateData repeats the check at submission.
    ''' </summary>
    Private Sub txtStockNumber_Validated(sender As Object, e As EventArgs) Handles txtPickListNumber.Validated
        Me.ValidateNumericValues(sender, e, 6)
        Try
            If Me.txtPickListNumber.Editable Then
                Dim pl As String = Trim(Me.txtPickListNumber.Text)
                If String.IsNullOrEmpty(pl) Then Exit Sub
                Dim fy As String = Trim(Me.txtFY.Text)
                If String.IsNullOrEmpty(fy) Then Exit Sub
                If CurrWH Is Nothing Then Exit Sub
                Dim checkInfo As ReportLauncher.DuplicatePickListCheckInfo = ReportLauncher.GetDuplicatePickListCheckInfo(New ReportLauncher.DuplicatePickListCheckRequest(__GlobalDistrict.DistNo, Me.CurrWH.WhNo, fy, pl))
                If checkInfo IsNot Nothing AndAlso checkInfo.PLExists Then
                    Me.DisplayStatus("This picklist number is already on file")
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

#Region " Toolstrip and Menu "

    ''' <summary>
    ''' Gives the toolstrip focus when the pointer enters it, swallowing any exception from the
    ''' focus call.
    ''' </summary>
    Private Sub tsMain_MouseEnter(sender As Object, e As EventArgs) Handles tsMain.MouseEnter
        Try
            Me.tsMain.Focus()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on substrings of the item's Name, tested top to bottom so the first match wins.
    ''' For example, "tsmSaveReportPreset" matches nothing before "SaveReportPreset", and
    ''' "tsbPrintScreen" reaches "Print". A new item whose name contains an earlier keyword would be
    ''' routed to that earlier branch. Undo and Reset both call ClearForm.
    ''' </summary>
    Private Sub CentralClickHandler(sender As Object, e As EventArgs) _
         Handles tsbSaveReportPreset.Click, tsbRetrieveReportPreset.Click, tsbUndoChanges.Click, tsbReset.Click, tsbPrintScreen.Click, tsbSubmitJob.Click _
            , tsmShowStatus.Click, tsmViewJobScript.Click, tsmRetainParameters.Click, tsmClearOnExit.Click, tsmClose.Click _
            , tsmSaveReportPreset.Click, tsmRetrieveReportPreset.Click, tsmUndoChanges.Click, tsmReset.Click, tsmPrintScreen.Click, tsmSubmitJob.Click

        If sender Is Nothing Then Exit Sub

        ' TryCast makes clicks from anything other than a ToolStripItem a no-op instead of an
        ' error.
        Dim c As ToolStripItem = TryCast(sender, ToolStripItem)
        If c Is Nothing Then Exit Sub
        Dim n As String = c.Name

        If n.Contains("Submit") Then
            Me.SubmitJob(sender, e)
        ElseIf n.Contains("Status") Then
            TELTANORGlobal.ShowStatus("Client server activity")
        ElseIf n.Contains("JobScript") Then
            If Me.CurrReportRequestResponse IsNot Nothing Then
                frmJobScriptViewer.DisplayJobScript(Me, CurrReportRequestResponse.JobNumber, Me.CurrReportRequestResponse.JobScriptInfo)
            Else
                MsgBox("No jobs available to be evaluated", MsgBoxStyle.Exclamation, "No job")
            End If
        ElseIf n.Contains("Retain") Then
            ' Retain and ClearOnExit exclude each other: turning one on turns the other off, but
            ' turning one off leaves both off. Saving a preset also turns ClearOnExit off.
            tsmRetainParameters.Checked = Not tsmRetainParameters.Checked
            If tsmRetainParameters.Checked Then tsmClearOnExit.Checked = False
        ElseIf n.Contains("ClearOnExit") Then
            tsmClearOnExit.Checked = Not tsmClearOnExit.Checked
            If tsmClearOnExit.Checked Then tsmRetainParameters.Checked = False
        ElseIf n.Contains("SaveReportPreset") Then
            tsmClearOnExit.Checked = False
            Me.SavePresets()
        ElseIf n.Contains("RetrieveReportPreset") Then
            Me.LoadPresets()
        ElseIf n.Contains("Print") Then
            TELTANORFormPrinter.PrintForm(Me, True, True)
        ElseIf n.Contains("Undo") Then
            Me.ClearForm()
        ElseIf n.Contains("Reset") Then
            Me.ClearForm()
        ElseIf n.Contains("Close") Then
            Me.CloseForm(Me)
        End If

    End Sub

    ''' <summary>
    ''' Copies a toolbar button's Enabled state to the menu item with the same name after the
    ''' prefix, so "tsbSubmitJob" maps to "tsmSubmitJob".
    ''' </summary>
    Private Sub CentralEnabledChangedHandler(sender As Object, e As EventArgs) _
        Handles tsbSaveReportPreset.EnabledChanged, tsbRetrieveReportPreset.EnabledChanged, tsbUndoChanges.EnabledChanged, tsbReset.EnabledChanged, tsbPrintScreen.EnabledChanged, tsbSubmitJob.EnabledChanged

        If sender Is Nothing Then Exit Sub

        Dim c As ToolStripButton = CType(sender, ToolStripButton)
        ' Substring(3) drops the three-character "tsb" prefix and replaces it with "tsm".
        Dim n As String = "tsm" + c.Name.Substring(3)
        Dim correspondingMenuItem As ToolStripMenuItem = Nothing

        ' Searches each top-level menu's drop-down items by key. A top-level item that is not a
        ' ToolStripMenuItem throws on the cast and is skipped by Continue For. A menu without that
        ' key yields Nothing and is passed over.
        For i As Integer = 0 To MenuStrip1.Items.Count - 1
            Try
                correspondingMenuItem = CType(CType(MenuStrip1.Items.Item(i), ToolStripMenuItem).DropDownItems(n), ToolStripMenuItem)
            Catch ex As Exception
                Continue For
            End Try
            If correspondingMenuItem IsNot Nothing Then
                correspondingMenuItem.Enabled = c.Enabled
            End If
        Next

    End Sub

#End Region

End Class

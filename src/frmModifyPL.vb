' Shows one picklist item with its issue header, issue line and stock description, and lets the
' user change its filled, cancelled and back-issued quantities and its message before sending the
' change to the server. DisplayData drives the display: it re-fetches the linked issue line, fills
' the header labels, fills two single-row grids and the edit boxes, and then locks fields
' according to the filled state, the issue's GL mode and the user's back-issue right. When a
' quantity box is validated, the three quantities are rebalanced so that filled plus cancelled
' equals the requested quantity and the back-issue does not exceed the cancelled amount. SaveData
' checks these rules again, copies the boxes into the cloned record through GetData, commits it,
' and redisplays the record the server returns. TrackDataChange and IsDirty are shared by these
' steps so that loading values never counts as a user edit.
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures

Partial Public Class frmModifyPL
    Inherits frmMasterfileMaintenanceFormBase

    ''' <summary>
    ''' Runs the base setup first and then builds the designer controls. PeformStartupChores must
    ''' come after InitializeComponent because it rewrites grid columns and fills the lookup
    ''' dictionaries that every later display depends on. Any failure during startup is swallowed,
    ''' so the form still opens.
    ''' </summary>
    Sub New(ByVal callingForm As System.Windows.Forms.Form, ByVal mfr As MasterfileRecordBase, ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.New(callingForm, mfr, mode)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            PeformStartupChores()
        Catch ex As Exception
            ' just eat the exception
        End Try
    End Sub
    ''' <summary>
    ''' Opens the form in NA_MODE when no mode is given.
    ''' </summary>
    Sub New(ByVal callingForm As System.Windows.Forms.Form, ByVal mfr As MasterfileRecordBase)
        Me.New(callingForm, mfr, TELTANOREnumerations.DATA_FORM_MODE.NA_MODE)
    End Sub

    ''' <summary>
    ''' Opens the form with no calling form and in NA_MODE.
    ''' </summary>
    Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr)
    End Sub
#Region " Implementation Secrets "
    ''' <summary>
    ''' Used only for FormatAcct, which turns raw account classes into display text.
    ''' PeformStartupChores configures it from the global district before any grid is filled.
    ''' </summary>
    Dim acctDummy As New TELTANORAccountClass
    ''' <summary>
    ''' Maps a GL mode code to the text shown in lblGLMode. It is filled once by
    ''' InitDescriptionDictionaries, and the lookups return Nothing for any code it lacks.
    ''' </summary>
    Dim _glModeDictionary As New Dictionary(Of String, String)

    Dim _statusDictionary As New Dictionary(Of String, String)
    ''' <summary>
    ''' Maps the first character of the issue's account-control field to its label text.
    ''' </summary>
    Dim _acctCtrlDictionary As New Dictionary(Of String, String)

#End Region

#Region " Initialization And Cleanup Methods "
    ''' <summary>
    ''' Each dictionary is filled only once, from PeformStartupChores. Running this a second time
    ''' would throw on the duplicate keys.
    ''' </summary>
    Private Sub InitDescriptionDictionaries()
        With _glModeDictionary
            .Add("E", "E(Encumber on entry/Expense when picked)")
            .Add("X", "X(Expense immediately on entry)")
        End With

        With _statusDictionary
            .Add("E", "Encumbered")
            .Add("X", "Expensed")
        End With

        With _acctCtrlDictionary
            .Add("1", "1(Collapse by acct)")
            .Add("2", "2(1 acct per issue)")
            .Add("3", "3(1 acct per item)")
        End With
    End Sub
    ''' <summary>
    ''' Returns Nothing both for a Nothing code and for an unknown code, so the label shows only its
    ''' Tag prefix. The match is exact and case-sensitive: "X" finds its text, but "x" or " X"
    ''' returns Nothing, which is why callers trim the code first.
    ''' </summary>
    Private Function GetGLModeDescription(ByVal glmode As String) As String
        If glmode Is Nothing Then
            Return Nothing
        ElseIf _glModeDictionary.ContainsKey(glmode) Then
            Return _glModeDictionary(glmode)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Behaves like GetGLModeDescription but uses the account-control table. For example, "2"
    ''' returns "2(1 acct per issue)", while "4" returns Nothing.
    ''' </summary>
    Private Function GetAcctCtrlDescription(ByVal code As String) As String
        If code Is Nothing Then
            Return Nothing
        ElseIf _acctCtrlDictionary.ContainsKey(code) Then
            Return _acctCtrlDictionary(code)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Declared Friend, unlike the other lookups. It turns an issue line status of E or X into a
    ''' word for grid column 14.
    ''' </summary>
    Friend Function GetStatusDescription(ByVal status As String) As String
        If status Is Nothing Then
            Return Nothing
        ElseIf _statusDictionary.ContainsKey(status) Then
            Return _statusDictionary(status)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Each label's Tag holds its caption prefix, and the value is appended to it. Because of this,
    ''' the labels can be redisplayed many times without their text growing. An exception part-way
    ''' through leaves the remaining labels as they were.
    ''' </summary>
    Private Sub DisplayCurrIssueHeader(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim issueRec As MasterfileBroker.ISSUERecord = CurrIssueRecord

            lblFY.Text = CStr(lblFY.Tag) & issueRec.YrNo
            lblWH.Text = CStr(lblWH.Tag) & issueRec.WhNo

            lblIssueNo.Text = CStr(lblIssueNo.Tag) & issueRec.IssueNo
            lblIssueDescription.Text = CStr(lblIssueDescription.Tag) & Trim(issueRec.Desc)

            lblDate.Text = CStr(lblDate.Tag) & GetDateInStandardTELTANORFomat(issueRec.DateStamp)
            ' Fetches the site record only the first time and stores it on the issue header.
            ' DisplayCurrIssueItem runs next and reads TheSiteRecord for grid columns 5 and 6, so
            ' it depends on this step running first.
            If issueRec.TheSiteRecord Is Nothing Then
                issueRec.TheSiteRecord = CType(MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.SITEGetParms(issueRec.DiNo, issueRec.SiteNo)), MasterfileBroker.SITERecord)
            End If
            lblSiteNo.Text = CStr(lblSiteNo.Tag) & issueRec.SiteNo
            If Not issueRec.TheSiteRecord Is Nothing Then
                lblSiteDesc.Text = CStr(lblSiteDesc.Tag) & Trim(issueRec.TheSiteRecord.Name)
            Else
                lblSiteDesc.Text = CStr(lblSiteDesc.Tag) & "Unavailable"
            End If

            lblGLMode.Text = CStr(lblGLMode.Tag) & GetGLModeDescription(Trim(issueRec.GLMode))
            Dim acctCtrl As String = Nothing
            ' Only the first character of AcctControl is used. An empty or Nothing value makes
            ' Substring throw, the error is swallowed, and acctCtrl stays Nothing, so the label
            ' shows its prefix alone.
            Try
                acctCtrl = issueRec.AcctControl.Substring(0, 1)
            Catch ex As Exception
            End Try
            lblAcctCtrl.Text = CStr(lblAcctCtrl.Tag) & GetAcctCtrlDescription(acctCtrl)

            'approval status
            Me.lblLevel_1.Text = CStr(lblLevel_1.Tag) & Trim(issueRec.ApprovalStatus(0))
            Me.lblLevel_2.Text = CStr(lblLevel_2.Tag) & Trim(issueRec.ApprovalStatus(1))
            Me.lblLevel_3.Text = CStr(lblLevel_3.Tag) & Trim(issueRec.ApprovalStatus(2))

            ' Stores the header, now carrying its site record, back on the current picklist item
            ' through the private setter.
            CurrIssueRecord = issueRec
        Catch ex As Exception
            ' just eat the exception
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds grdIssueItem as a single row that joins issue header fields with the issue line. If
    ''' there is no issue line, the grid is left empty.
    ''' </summary>
    Private Sub DisplayCurrIssueItem(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            With grdIssueItem
                .ClearGrid()
                If CurrIssueItemRecord Is Nothing Then Exit Sub

                Dim issueRec As MasterfileBroker.ISSUERecord = CurrIssueRecord
                Dim issueItem As MasterfileBroker.ISSUE_ITEMRecord = CurrIssueItemRecord

                ' The grid was just cleared, so the new row is row 0, which is why the row index i
                ' stays 0.
                .AddRow()

                Dim i As Integer = 0
                .SetCellValue(0, i, issueRec.WhNo)
                .SetCellValue(1, i, issueRec.YrNo)
                .SetCellValue(2, i, issueRec.IssueNo)

                Dim theDate As Date = issueRec.DateStamp
                ' Zero dates are left as blank cells instead of being formatted.
                If Not isZeroDate(theDate) Then
                    .SetCellValue(3, i, GetDateInStandardTELTANORFomat(theDate))
                End If

                .SetCellValue(4, i, Trim(issueRec.Desc))

                If Not issueRec.TheSiteRecord Is Nothing Then
                    .SetCellValue(5, i, issueRec.TheSiteRecord.No)
                    .SetCellValue(6, i, Trim(issueRec.TheSiteRecord.Name))
                End If

                .SetCellValue(7, i, issueItem.LineNo)
                .SetCellValue(8, i, issueItem.SkNo)
                If Not CurrStockItemRecord Is Nothing Then
                    .SetCellValue(9, i, CurrStockItemRecord.Description)
                End If

                .SetCellValue(10, i, FormatNumericString(issueItem.UnitPrice, "#0.0000"))
                ' Quantities are formatted with the shared __DecPrec precision and a width of 9.
                ' Unit price and total cost use fixed format strings instead.
                .SetCellValue(11, i, GetFormattedNumericValue(issueItem.OrderAmt, __DecPrec, 9, True))
                .SetCellValue(12, i, FormatNumericString(issueItem.TotalCost, "#,##0.00"))
                .SetCellValue(13, i, issueItem.UnitOfIssue)

                .SetCellValue(14, i, GetStatusDescription(Trim(issueItem.Status)))

                .SetCellValue(15, i, issueItem.PLNo)
                Dim acctClass As String = acctDummy.FormatAcct(issueItem.AcctClass)
                .SetCellValue(16, i, acctClass)

                .SetCellValue(17, i, GetFormattedNumericValue(issueItem.QtyBackIssued, __DecPrec, 9, True))
                .SetCellValue(18, i, GetFormattedNumericValue(issueItem.QtyBIRecvd, __DecPrec, 9, True))
                .SetCellValue(19, i, GetFormattedNumericValue(issueItem.CancelAmt, __DecPrec, 9, True))
                .SetCellValue(20, i, GetFormattedNumericValue(issueItem.CreditAmt, __DecPrec, 9, True))
                .SetCellValue(21, i, GetFormattedNumericValue(issueItem.NetQtyIssued, __DecPrec, 9, True))
                .SetCellValue(22, i, Trim(issueItem.AddedBy))

                theDate = issueItem.DateAdded
                If Not isZeroDate(theDate) Then
                    .SetCellValue(23, i, GetDateInStandardTELTANORFomat(theDate))
                End If
                .SetCellValue(24, i, Trim(issueItem.ChangedBy))
                theDate = issueItem.DateChanged
                If Not isZeroDate(theDate) Then
                    .SetCellValue(25, i, GetDateInStandardTELTANORFomat(theDate))
                End If
                .SetCellValue(26, i, MakeTime(issueItem.TimeStamp))
                ' The row's Tag keeps the issue line record behind the displayed text.
                .Rows(i).Tag = issueItem
            End With
        Catch ex As Exception
            ' just eat the exception
        End Try
    End Sub

    ''' <summary>
    ''' With On Error Resume Next, a failing cell is skipped and the rest of the row and the edit
    ''' boxes are still filled. The formatted quantity strings are kept so the edit boxes show
    ''' exactly what the grid shows.
    ''' </summary>
    Private Sub DisplayPLItem(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal item As MasterfileBroker.PL_ITEMRecord)
        On Error Resume Next
        Dim sQtyRequested As String = Nothing
        Dim sQtyFilled As String = Nothing
        Dim sQtyCancelled As String = Nothing
        Dim sQtyBackIssued As String = Nothing

        With grdSearchResults
            .ClearGrid()

            .AddRow()

            Dim theItem As TELTANORSystem.Databases.STRSYS.PL_ITEM = CType(item.Value, TELTANORSystem.Databases.STRSYS.PL_ITEM)
            Dim n As Integer = 0
            .SetCellValue(0, n, item.WHNo)
            .SetCellValue(1, n, item.YrNo)
            .SetCellValue(2, n, item.No)
            .SetCellValue(3, n, item.SkNo)
            ' A missing stock record shows "Unavailable" rather than a blank description.
            If Not item.TheStockrecord Is Nothing Then
                .SetCellValue(4, n, item.TheStockrecord.Description)
            Else
                .SetCellValue(4, n, "Unavailable")
            End If
            .SetCellValue(5, n, item.IssueNo)
            .SetCellValue(6, n, item.LineNo)

            sQtyRequested = GetFormattedNumericValue(item.Qty, __DecPrec, 9, True)
            .SetCellValue(7, n, sQtyRequested)

            sQtyFilled = GetFormattedNumericValue(item.FillAmt, __DecPrec, 9, True)
            .SetCellValue(8, n, sQtyFilled)

            sQtyCancelled = GetFormattedNumericValue(item.CancAmt, __DecPrec, 9, True)
            .SetCellValue(9, n, sQtyCancelled)

            sQtyBackIssued = GetFormattedNumericValue(item.BIssAmt, __DecPrec, 9, True)
            .SetCellValue(10, n, sQtyBackIssued)

            .SetCellValue(11, n, GetFormattedNumericValue(item.SiteNo, __DecPrec, 4, False))

            Dim acctClass As String = acctDummy.FormatAcct(item.AcctClass)
            .SetCellValue(12, n, acctClass)
            .SetCellValue(13, n, FormatNumericString(item.Cost, "#,##0.00"))

            ' The fill time is shown only when a fill date exists. A zero DateFilled leaves both
            ' cells 14 and 15 empty.
            Dim theDate As Date = item.DateFilled
            If Not isZeroDate(theDate) Then
                .SetCellValue(14, n, GetDateInStandardTELTANORFomat(theDate))
                .SetCellValue(15, n, MakeTime(item.TimeFilled))
            End If
            theDate = item.DateAdded
            If Not isZeroDate(theDate) Then
                .SetCellValue(16, n, GetDateInStandardTELTANORFomat(theDate))
            End If
            If item.TimeStamp > 0 Then .SetCellValue(17, n, MakeTime(item.TimeStamp))

            theDate = item.DatePrnPL
            If Not isZeroDate(theDate) Then
                .SetCellValue(18, n, GetDateInStandardTELTANORFomat(theDate))
            End If
            theDate = item.DatePrnDS
            If Not isZeroDate(theDate) Then
                .SetCellValue(19, n, GetDateInStandardTELTANORFomat(theDate))
            End If
            .SetCellValue(20, n, item.DSMsg)

            ' DoNavigation reads PL_ITEMRecord objects from row Tags in the search control's grid.
            ' This grid's row gets the same kind of Tag.
            .Rows(n).Tag = item
        End With

        lblPLNo.Text = CStr(lblPLNo.Tag) & item.No
        lblQtyRequested.Text = sQtyRequested
        txtQtyFilled.Text = sQtyFilled
        txtQtyCancelled.Text = sQtyCancelled
        txtQtyToBI.Text = sQtyBackIssued
        txtReason.Text = Trim(item.DSMsg)
        ' The order matters here. LockEditing sets editability from the filled state, and
        ' LockUnlockCancelQty then forces the fill and cancel boxes read-only for GL mode X.
        ' Reversing the two calls would let LockEditing re-enable them.
        LockEditing(sender, e)
        LockUnlockCancelQty(sender, e)
    End Sub
    ''' <summary>
    ''' For an issue whose GL mode is X, the fill is set to the full requested quantity and the
    ''' cancel box is cleared. Both boxes are then made read-only and removed from the tab order,
    ''' with tooltips saying why. Any other mode leaves the boxes as LockEditing set them.
    ''' </summary>
    Private Sub LockUnlockCancelQty(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Trim(CurrMFRecord.TheIssueHeaderRecord.GLMode) = "X" Then
                txtQtyFilled.Text = lblQtyRequested.Text
                txtQtyCancelled.Clear()
                txtQtyFilled.Editable = False
                txtQtyCancelled.Editable = False
                txtQtyFilled.TabStop = False
                txtQtyCancelled.TabStop = False
                Me.ToolTip1.SetToolTip(Me.txtQtyFilled, "Since the issue has been set up to be expended immediately, Fill qty can't be changed")
                Me.ToolTip1.SetToolTip(Me.txtQtyCancelled, "You may not cancel expended amounts. You must credit")
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Once the record reports IsFilled, every edit box and both save buttons are disabled. The
    ''' back-issue box also needs the user's AllowBackIssues right to be editable.
    ''' </summary>
    Private Sub LockEditing(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'locks editing and saving if picklist is filled
        Try
            txtQtyFilled.Editable = Not CurrMFRecord.IsFilled
            txtQtyCancelled.Editable = Not CurrMFRecord.IsFilled
            txtQtyToBI.Editable = Not CurrMFRecord.IsFilled AndAlso UserSecurityManager.USERSEC_PLUPDT.AllowBackIssues
            txtReason.Editable = Not CurrMFRecord.IsFilled
            tsbSaveAndReturn.Enabled = Not CurrMFRecord.IsFilled
            tsbSaveAndStay.Enabled = Not CurrMFRecord.IsFilled
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the linked issue line with a fresh copy fetched from the server by district,
    ''' warehouse, year, issue number and line number, so the grid shows current values. If the
    ''' fetch returns Nothing, the link becomes Nothing and DisplayCurrIssueItem shows an empty
    ''' grid. Failures are swallowed.
    ''' </summary>
    Private Sub UpdateIssueItemRecord(ByRef pl As MasterfileBroker.PL_ITEMRecord)
        Try
            If pl Is Nothing Then Exit Sub
            Dim ii As MasterfileBroker.ISSUE_ITEMRecord = pl.TheIssueItemrecord
            If ii Is Nothing Then Exit Sub
            Dim parms As New MasterfileBroker.MasterfileGetParms.IssueItemLineGetParms(ii.DiNo, ii.WhNo, ii.YrNo, ii.IssueNo, ii.LineNo)
            ii = MasterfileBroker.GetIssueItemLine(_MySocketProxy, parms)
            pl.TheIssueItemrecord = ii
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " Form Interface Methods "
    ''' <summary>
    ''' Renames the account-class column in both grids (column 16 and column 12) to the district's
    ''' account title and turns off wrapping for it. It also prepares acctDummy and the description
    ''' dictionaries that the display methods need.
    ''' </summary>
    Protected Overrides Sub PeformStartupChores()
        MyBase.PeformStartupChores()

        Try
            Me.grdIssueItem.Columns(16).HeaderText = Trim(__GlobalDistrict.Value.AcctTitle)
            Me.grdIssueItem.Columns(16).HeaderCell.Style.WrapMode = DataGridViewTriState.False
            Me.grdIssueItem.Columns(16).DefaultCellStyle.WrapMode = DataGridViewTriState.False

            Me.grdSearchResults.Columns(12).HeaderText = Trim(__GlobalDistrict.Value.AcctTitle)
            Me.grdSearchResults.Columns(12).HeaderCell.Style.WrapMode = DataGridViewTriState.False
            Me.grdSearchResults.Columns(12).DefaultCellStyle.WrapMode = DataGridViewTriState.False

            SetUpAccountClass(acctDummy, __GlobalDistrict.Value)

            InitDescriptionDictionaries()
            SetUpAccountClass(acctDummy, __GlobalDistrict.Value)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Sets whether the back-issue box can be edited and tabbed to from the user's security right.
    ''' Without the right, the box is emptied and given an explanatory tooltip.
    ''' </summary>
    Public Overrides Sub ClearForm()
        Try
            Dim hasBI As Boolean = UserSecurityManager.USERSEC_PLUPDT.AllowBackIssues
            txtQtyToBI.Editable = hasBI
            txtQtyToBI.TabStop = hasBI
            If Not hasBI Then
                txtQtyToBI.Clear()
                Me.ToolTip1.SetToolTip(txtQtyToBI, "Back-issues not allowed by your security settings")
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Clears IsDirty and turns TrackDataChange off while the boxes are being filled, so the
    ''' TextChanged handler does not mark the record as edited. Tracking is turned back on only at
    ''' the end. Nothing happens when there is no current record.
    ''' </summary>
    Public Overrides Sub DisplayData()
        MyBase.DisplayData()

        If CurrMasterfileRecord Is Nothing Then Exit Sub

        IsDirty = False
        TrackDataChange = False

        ' The issue line is refreshed before anything is drawn, so both the grid and the header
        ' use the server's current copy.
        UpdateIssueItemRecord(DirectCast(CurrMasterfileRecord, MasterfileBroker.PL_ITEMRecord))

        DisplayCurrIssueHeader(Me, EventArgs.Empty)
        DisplayCurrIssueItem(Me, EventArgs.Empty)
        DisplayPLItem(Me, EventArgs.Empty, CurrMFRecord)

        txtQtyFilled.SelectAll()

        TrackDataChange = True
    End Sub
    ''' <summary>
    ''' Add, change, inspect and delete are always disabled, so the form can only modify the
    ''' picklist item it was opened with. __IsQDBI selects two-decimal currency entry for the three
    ''' quantity boxes; otherwise they take plain numeric entry with no money precision.
    ''' </summary>
    Public Overrides Sub SetFormMode(ByVal theMode As TELTANOREnumerations.DATA_FORM_MODE)
        MyBase.SetFormMode(theMode)
        Try
            Me.tsbAdd.Enabled = False
            Me.tsbChange.Enabled = False
            Me.tsbInspect.Enabled = False
            Me.tsbDelete.Enabled = False
            If __IsQDBI Then
                With Me.txtQtyFilled
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.currency
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With
                With Me.txtQtyCancelled
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.currency
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With
                With Me.txtQtyToBI
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.currency
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With
            Else

                With Me.txtQtyFilled
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.numeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
                With Me.txtQtyCancelled
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.numeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
                With Me.txtQtyToBI
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.numeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Only change mode moves focus. It puts the cursor in the fill box with its text selected, and
    ''' add and delete modes do nothing.
    ''' </summary>
    Protected Overrides Sub BringFocusToControlAccordingToMode()
        Try
            Select Case Mode
                Case TELTANOREnumerations.DATA_FORM_MODE.dfmAdd

                Case TELTANOREnumerations.DATA_FORM_MODE.dfmChange
                    Me.txtQtyFilled.Focus()
                    Me.txtQtyFilled.SelectAll()

                Case TELTANOREnumerations.DATA_FORM_MODE.dfmDelete
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The box the user is still in has not fired Validated yet, so its rebalancing is run here
    ''' first. That makes the checks below see the adjusted values. Text that does not parse counts
    ''' as 0.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        Dim sQtyPicked As Double = 0.0
        Dim sQtyFilled As Double = 0.0
        Dim sQtyCancelled As Double = 0.0
        Dim sQtyToBI As Double = 0.0
        Try
            Dim c As Control = Me.ActiveControl
            If c Is Me.txtQtyFilled OrElse c Is Me.txtQtyCancelled OrElse c Is Me.txtQtyToBI Then
                PerformFillCancelBOValidation(c, EventArgs.Empty)
            End If
            If Me.txtQtyFilled.Focused Then
                Me.txtQtyFilled_Validated(Me.txtQtyFilled, EventArgs.Empty)
            ElseIf Me.txtQtyCancelled.Focused Then
                Me.txtQtyFilled_Validated(Me.txtQtyCancelled, EventArgs.Empty)
            ElseIf Me.txtQtyToBI.Focused Then
                If txtQtyToBI.Editable Then
                    Me.txtQtyFilled_Validated(Me.txtQtyToBI, EventArgs.Empty)
                End If
            End If

            Double.TryParse(lblQtyRequested.Text, sQtyPicked)
            Double.TryParse(txtQtyFilled.Text, sQtyFilled)
            Double.TryParse(txtQtyCancelled.Text, sQtyCancelled)
            ' Filled plus cancelled must match the requested quantity to within 0.000001, which
            ' absorbs rounding in doubles. For example, with 10 requested, 7 filled and 2
            ' cancelled, the difference is 1, so the save is refused and focus goes to the fill
            ' box.
            If Math.Abs(sQtyPicked - (sQtyFilled + sQtyCancelled)) > 0.000001 Then
                DisplayStatus("Qty picked + Qty cancelled must equal Qty requested")
                txtQtyFilled.Focus()
                Return False
            End If

            ' The back-issue limit is checked only when the box is editable. For example, 4
            ' back-issued against 3 cancelled is rejected.
            If txtQtyToBI.Editable Then
                Double.TryParse(txtQtyToBI.Text, sQtyToBI)
                If sQtyToBI > sQtyCancelled Then
                    DisplayStatus("Qty backissued must be equal to or less than Qty cancelled")
                    txtQtyToBI.Focus()
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            ' just eat the error
        End Try
        ' Reached only when an exception was swallowed, so any error counts as a failed
        ' validation.
        Return False
    End Function
    ''' <summary>
    ''' DoEvents lets the status text paint before the server call blocks. Validation must pass
    ''' before GetData copies the boxes into the cloned record. The cloned record, not the displayed
    ''' one, is what ModifyPicklistItem commits.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        DisplayStatus("Validating and saving changes...")
        System.Windows.Forms.Application.DoEvents()

        If Not ValidateData() Then
            Return False
        End If

        Me.GetData()

        Dim theCommitOp As MasterfileBroker.MasterfileCommitOperation = CType(IIf(Mode = TELTANOREnumerations.DATA_FORM_MODE.dfmAdd, _
                                                     MasterfileBroker.MasterfileCommitOperation.Add, _
                                                     MasterfileBroker.MasterfileCommitOperation.Change), _
                                                     MasterfileBroker.MasterfileCommitOperation)
        Dim parms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(Me.CurrClonedMasterfileRecord)
        Dim b As Boolean = False
        Dim res As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.ModifyPicklistItem(_MySocketProxy, (DirectCast(CurrClonedMasterfileRecord, MasterfileBroker.PL_ITEMRecord)))
        ' A Nothing result leaves b False, so the method reports failure without showing a server
        ' message.
        If Not res Is Nothing Then
            If res.IsSuccessful Then
                ' The main form's search grid is refreshed after a successful save, so rows that
                ' DoNavigation reads afterwards hold the saved record.
                If _mainForm.CtrlPLSearch.Visible Then _mainForm.CtrlPLSearch.PerformSearch()  ' Refresh the search results grid upon successful commit
                Me.IsDirty = False
                Dim pl As MasterfileBroker.PL_ITEMRecord = CType(res.UpdatedOrAddedOrDeletedRecord, MasterfileBroker.PL_ITEMRecord)
                ' The returned record gets the current record's issue header, issue line and stock
                ' links before it becomes current, so DisplayData can show them without a lookup.
                ' If no record is returned, the display is left as it was, although the save still
                ' counts as successful.
                If Not pl Is Nothing Then
                    pl.TheIssueHeaderRecord = Me.CurrMFRecord.TheIssueHeaderRecord
                    pl.TheIssueItemrecord = Me.CurrMFRecord.TheIssueItemrecord
                    pl.TheStockrecord = Me.CurrMFRecord.TheStockrecord
                    CurrMasterfileRecord = pl
                    Me.TrackDataChange = False
                    DisplayData()
                    Me.DisplayStatus("The picklist item has been modified successfully")
                End If
            Else
                Me.DisplayStatus("The picklist item could not be modified. Msg from server: " & Trim(res.ServerMessage))
            End If
            b = res.IsSuccessful
        End If
        Return b
    End Function
    Public Overrides Function DeleteData() As Boolean
        ' not implemented
        Return False
    End Function
    ''' <summary>
    ''' Copies the edit boxes into the cloned record's PL_ITEM and assigns it back to Value, so the
    ''' record holds the new amounts. A quantity that does not parse is stored as 0. Does nothing
    ''' when there is no cloned record.
    ''' </summary>
    Public Overrides Sub GetData()
        If Me.CurrClonedMasterfileRecord Is Nothing Then
            Exit Sub
        End If
        Try
            Dim theItem As TELTANORSystem.Databases.STRSYS.PL_ITEM = CType(Me.CurrClonedMasterfileRecord.Value, TELTANORSystem.Databases.STRSYS.PL_ITEM)

            Double.TryParse(txtQtyFilled.Text, theItem.FillAmt)
            Double.TryParse(txtQtyCancelled.Text, theItem.CancAmt)
            Double.TryParse(txtQtyToBI.Text, theItem.BissAmt)
            theItem.DsMsg = txtReason.Text

            Me.CurrClonedMasterfileRecord.Value = theItem
        Catch ex As Exception
            ' just eat the exception
        End Try
    End Sub

    ''' <summary>
    ''' Finds the current row in the main form's picklist search grid and moves according to whether
    ''' ctrlName contains First, Previous or Next; any other name means Last. Moves that would stay
    ''' at an edge are ignored. For example, with 5 rows and row 4 current, Next does nothing.
    ''' </summary>
    Protected Overrides Sub DoNavigation(ByVal ctrlName As String)
        Try

            ' Retrieve from the Search control's grid the picklist # of the current 
            ' row and then allow user to navigate according to its position in the grid.
            ' I.e. if the row is NOT at the edge of the grid then allow navigation.
            ' However the navigation could mean to the First, Last, Next or  Previous
            ' row so....
            If Not _mainForm.CtrlPLSearch.Visible Then Exit Sub

            Dim grd As TELTANORGridNET = _mainForm.CtrlPLSearch.grdSearchResults

            If grd.RowCount <= 0 Then Exit Sub

            ' Without a current row, navigation starts from row 0.
            Dim currRowIndex As Integer = 0
            Dim currRow As DataGridViewRow = grd.CurrentRow
            If Not currRow Is Nothing Then
                currRowIndex = currRow.Index
            End If

            Try
                If ctrlName.Contains("First") Then
                    If currRowIndex = 0 Then Exit Sub 'First row selected, can't navigate
                    currRowIndex = 0

                ElseIf ctrlName.Contains("Previous") Then
                    If currRowIndex = 0 Then Exit Sub
                    currRowIndex -= 1

                ElseIf ctrlName.Contains("Next") Then
                    If currRowIndex = grd.RowCount - 1 Then Exit Sub
                    currRowIndex += 1

                Else
                    If currRowIndex = grd.RowCount - 1 Then Exit Sub
                    currRowIndex = grd.RowCount - 1
                End If
                Dim pl As MasterfileBroker.PL_ITEMRecord = Nothing
                Try
                    ' Rows whose Tag is not a picklist item record are not navigated to.
                    pl = TryCast(grd.Rows(currRowIndex).Tag, MasterfileBroker.PL_ITEMRecord)
                    If pl Is Nothing Then Exit Sub

                    ' Unsaved edits are confirmed before leaving. Answering No keeps both the grid
                    ' position and the record unchanged.
                    If Me.IsDirty Then
                        If MsgBox("You have unsaved changes. Are you sure you want to navigate away from this order item?", _
                                   MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Abandon changes?") = MsgBoxResult.No Then
                            Exit Sub
                        End If
                    End If


                    grd.GoToRow(currRowIndex)
                    CurrMasterfileRecord = pl

                    Me.DisplayData()
                Catch ex As Exception
                    'just eat it
                End Try
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " Properties "
    ''' <summary>
    ''' Returns Nothing when the current masterfile record is not a picklist item. The properties
    ''' below all go through it.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.PL_ITEMRecord
        Get
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.PL_ITEMRecord)
        End Get
    End Property
    ''' <summary>
    ''' Reads and writes the header linked to the current picklist item. The setter does nothing
    ''' when there is no current item.
    ''' </summary>
    Public Property CurrIssueRecord() As MasterfileBroker.ISSUERecord
        Get
            If Not CurrMFRecord Is Nothing Then
                Return CurrMFRecord.TheIssueHeaderRecord
            Else
                Return Nothing
            End If
        End Get
        Private Set(ByVal value As MasterfileBroker.ISSUERecord)
            If Not CurrMFRecord Is Nothing Then
                CurrMFRecord.TheIssueHeaderRecord = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the issue line linked to the current picklist item. Writes are ignored when
    ''' there is no current item.
    ''' </summary>
    Public Property CurrIssueItemRecord() As MasterfileBroker.ISSUE_ITEMRecord
        Get
            If Not Me.CurrMFRecord Is Nothing Then
                Return Me.CurrMFRecord.TheIssueItemrecord
            Else
                Return Nothing
            End If
        End Get
        Private Set(ByVal value As MasterfileBroker.ISSUE_ITEMRecord)
            If Not Me.CurrMFRecord Is Nothing Then
                Me.CurrMFRecord.TheIssueItemrecord = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes the stock record linked to the current picklist item. DisplayCurrIssueItem
    ''' uses its description for grid column 9.
    ''' </summary>
    Public Property CurrStockItemRecord() As MasterfileBroker.STOCKRecord
        Get
            If Not CurrMFRecord Is Nothing Then
                Return CurrMFRecord.TheStockrecord
            Else
                Return Nothing
            End If
        End Get
        Private Set(ByVal value As MasterfileBroker.STOCKRecord)
            If Not Me.CurrMFRecord Is Nothing Then
                CurrMFRecord.TheStockrecord = value
            End If
        End Set
    End Property

#End Region

#Region " Form Event Handlers "
#Region " Qty fields "
    ''' <summary>
    ''' One handler serves all three quantity boxes, and ValidateData calls it directly for the
    ''' focused box.
    ''' </summary>
    Private Sub txtQtyFilled_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        txtQtyFilled.Validated, txtQtyCancelled.Validated, txtQtyToBI.Validated
        PerformFillCancelBOValidation(sender, e)
    End Sub
    ''' <summary>
    ''' Reformats the edited box and then rebalances all three quantities around the box that
    ''' changed, using the item's total quantity as the limit. The static dontTrack flag keeps the
    ''' rebalancing from running again while it is already in progress. Boxes that cannot be edited
    ''' are skipped entirely.
    ''' </summary>
    Private Sub PerformFillCancelBOValidation(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Static dontTrack As Boolean = False
        Try
            ' possibly trap accidental excess key entry and adjust by excess.
            Dim t As TELTANORSystem.GUI.Controls.TELTANORTextBox = DirectCast(sender, TELTANORTextBox)
            If Not t.Editable Then Exit Sub

            Dim s As String = t.Text
            Dim n As Double = 0.0
            Double.TryParse(s, n)

            ' The parsed value is reformatted to the box's MaxLength before the rules are applied.
            ' Text that does not parse becomes 0.
            s = GetFormattedNumericValue(n, __DecPrec, t.MaxLength, True)
            t.Text = s
            If dontTrack Then Exit Sub

            dontTrack = True

            ' consider change caused by t_Validated.
            ' pl qty always must = qty filled + qty cancelled
            ' bo qty >=0
            ' bo qty <= qty cancel
            Dim totalQty As Double = Me.CurrMFRecord.Qty
            Dim qtyFilled As Double = 0.0
            Dim qtyCanceled As Double = 0.0
            Dim qtyBackIssued As Double = 0.0
            Dim msg As String = "The Cancelled Qty includes the Back-Issue Qty"
            Dim showMsg As Boolean = False


            Dim ti As Double = 0.0
            Double.TryParse(s, ti)

            Double.TryParse(txtQtyFilled.Text, qtyFilled)
            Double.TryParse(txtQtyCancelled.Text, qtyCanceled)
            Double.TryParse(txtQtyToBI.Text, qtyBackIssued)

            ' When the fill changes, it is capped at the total and the cancel takes the remainder,
            ' and the back-issue is capped at the new cancel. For example, with a total of 10, a
            ' fill of 7 and a back-issue of 5, the cancel becomes 3 and the back-issue becomes 3.
            If Object.ReferenceEquals(t, txtQtyFilled) Then
                ' base changes around filled amt
                qtyFilled = ti
                If qtyFilled > totalQty Then
                    qtyFilled = totalQty
                End If
                qtyCanceled = totalQty - qtyFilled
                If qtyBackIssued > qtyCanceled Then
                    qtyBackIssued = qtyCanceled
                End If
                If qtyBackIssued > 0 AndAlso qtyBackIssued < qtyCanceled Then
                    showMsg = True
                End If
            ElseIf Object.ReferenceEquals(t, txtQtyCancelled) Then
                ' base changes around canceled amt
                qtyCanceled = ti
                If qtyCanceled > totalQty Then
                    qtyCanceled = totalQty
                End If
                qtyFilled = totalQty - qtyCanceled
                If qtyBackIssued > qtyCanceled Then
                    qtyBackIssued = qtyCanceled
                End If
                If qtyBackIssued > 0 AndAlso qtyBackIssued < qtyCanceled Then
                    showMsg = True
                End If
            Else
                ' base changes around backissued amt
                qtyBackIssued = ti

                ' that objectively shouldn't be larger than total qty...
                If qtyBackIssued > totalQty Then
                    qtyBackIssued = totalQty
                End If
                If qtyBackIssued > qtyCanceled Then
                    qtyCanceled = qtyBackIssued
                    qtyFilled = totalQty - qtyCanceled
                End If
                ' The message appears only when a back-issue exists and is smaller than the
                ' cancel. For example, 1 back-issued out of 3 cancelled reminds the user that the
                ' cancel already includes it.
                If qtyBackIssued > 0 AndAlso qtyBackIssued < qtyCanceled Then
                    showMsg = True
                End If
            End If
            txtQtyFilled.Text = GetFormattedNumericValue(qtyFilled, __DecPrec, t.MaxLength, True)
            txtQtyCancelled.Text = GetFormattedNumericValue(qtyCanceled, __DecPrec, t.MaxLength, True)
            ' The clamped back-issue value is written back even when back-issues are locked, so
            ' it is what gets saved. The message is shown only when back-issues can be edited.
            txtQtyToBI.Text = GetFormattedNumericValue(qtyBackIssued, __DecPrec, t.MaxLength, True)
            If txtQtyToBI.Editable Then
                If showMsg Then
                    DisplayStatus(msg)
                End If
            End If
        Catch ex As Exception
        Finally
            dontTrack = False
        End Try
    End Sub
    ''' <summary>
    ''' Any edit to the quantities or the message marks the form dirty, but only while
    ''' TrackDataChange is on.
    ''' </summary>
    Private Sub txtQtyFilled_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQtyFilled.TextChanged, txtQtyCancelled.TextChanged, txtQtyToBI.TextChanged, txtReason.TextChanged
        If Me.TrackDataChange Then
            Me.IsDirty = True
        End If
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Detaches HandleNumericFieldsValidating from the three quantity boxes, so their input is
    ''' handled only by the Validated rebalancing here.
    ''' </summary>
    Protected Overrides Sub PerformSpecialChoresForThisFormBeforeDisplaying()
        Try
            RemoveHandler txtQtyFilled.Validating, AddressOf Me.HandleNumericFieldsValidating
            RemoveHandler txtQtyCancelled.Validating, AddressOf Me.HandleNumericFieldsValidating
            RemoveHandler txtQtyToBI.Validating, AddressOf Me.HandleNumericFieldsValidating
        Catch ex As Exception
        End Try
    End Sub

End Class

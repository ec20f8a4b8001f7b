' Supplies the data handling, properties, event handlers and grid helpers of a credit entry form
' that builds a CREDIT record for the current issue item and sends it to the server. SaveData
' validates the input, then calls GetData to copy the credit quantity, date, flags and restocking
' fee into a newly generated record. It then asks MasterfileBroker to add or change that record
' and reports how many pending back issues were resolved. The warehouse and fiscal-year validation
' handlers call each other and then issue-number validation. The warehouse parameter setters work
' out the GL mode and three level flags, taking site values over warehouse-wide ones. The
' issue-item grid drives navigation, stock inspection and stock tracking, each acting on the row
' whose Tag holds an ISSUE_ITEMRecord.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Public Class frmCreditsInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region " Class-Level Declarations "
#Region " Controls "
#End Region

#Region " Data Members "
    ' To store the entries of the ODOMETERS_PROG_OPTIONS table

    ' Represents the currently viewed Stores System Parms record...

    ' Represents the currently viewed WHOUSE_SITE record...

    ' Represents the currently viewed STOCK_SITE parm rec

    ' Represents the currently viewed FY_CONTROL record

    ' Variable tracks the current amount of the running TOTAL credit...

#End Region

#End Region


#Region " Data Access Routines "
    ''' <summary>
    ''' Returns False without contacting the server when ValidateData fails. Otherwise the result
    ''' comes from TakePostAddChangeDeleteAction, after which the form either closes or reselects
    ''' the issue item, depending on whether the grid still has rows.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If ValidateData() = False Then Return False
        With Me
            ' GetData must run first: in add mode it replaces CurrMasterfileRecord with a new
            ' credit built from the current issue item, so CurrMFRecord below is the record
            ' actually sent.
            GetData()
            ' Add mode commits as an Add and every other mode as a Change. The same value is
            ' passed to TakePostAddChangeDeleteAction so the follow-up matches the commit.
            Dim anAddChangeOperation As MasterfileBroker.MasterfileCommitOperation = IIf(Mode = DATA_FORM_MODE.ADD_MODE, _
                MasterfileBroker.MasterfileCommitOperation.Add, MasterfileBroker.MasterfileCommitOperation.Change)

            ' The second record argument is a new CREDIT wrapper. The server result carries both
            ' the save outcome and the back-issue counts used for the message below.
            Dim theServerResult = MasterfileBroker.AddChangeCreditRecord(EntryPoint._MySocketProxy, .CurrMFRecord, _
                New MasterfileBroker.CREDITRecord(New TELTANORSystem.Databases.STRSYS.CREDIT), anAddChangeOperation)
            With theServerResult
                If .SaveResult.IsSuccessful Then
                    ' On success the next warehouse validation is made to rerun issue-number
                    ' validation. The record given to the post-save action is replaced with a
                    ' fresh credit for the same issue item, ready for another entry.
                    Me._forceIssueNoValidation = True
                    .SaveResult.UpdatedOrAddedOrDeletedRecord = Me.GenerateNewCreditItem(Me._currIssueItemRecord)
                    Me.CurrMasterfileRecord = .SaveResult.UpdatedOrAddedOrDeletedRecord
                End If
            End With

            ' With tracking off, text changes in txtFY, txtIssueNo and txtWH do not set IsDirty
            ' (see txtNo_TextChanged) while the result is reported and the grid is refreshed.
            .TrackDataChange = False
            Dim aMessageTag As String = String.Empty
            With theServerResult
                ' The tag is built only when at least one back issue was resolved. For example, 2
                ' resolved of 5 pending gives "2 of 5 pending backissues were resolved."
                If .BackIssuesResolved > 0 Then
                    aMessageTag = Format(.BackIssuesResolved, "#0") & " of " & _
                        Format(.BackIssuesPending, "#0") & " pending backissues were resolved."
                End If
            End With

            Dim retVal As Boolean = False
            ' An empty tag selects the overload without a message, so a save that resolved no back
            ' issues gets only the standard post-save handling.
            If String.IsNullOrEmpty(aMessageTag) Then
                retVal = TakePostAddChangeDeleteAction(Me, anAddChangeOperation, theServerResult.SaveResult)
            Else
                retVal = TakePostAddChangeDeleteAction(Me, anAddChangeOperation, theServerResult.SaveResult, aMessageTag)
            End If

            'If rowcount is 0, close form since no more credit can be added...
            If .grdSearchResults.RowCount <= 0 Then
                MsgBox("CREDIT record added successfully. No more credit records can be added for this Issue. Closing form.", _
                    MsgBoxStyle.Exclamation, "No more credits")
                ' The form closes after the post-save action has already run, and that action's
                ' result is still returned.
                .CloseForm(Me)
                Return retVal

            Else
                ' Enable tracking of data change after the save finishes. This is to prevent
                ' having to save the same record twice when adding an item (back issue and
                ' again as a real issue).
                If .TrackDataChange = False Then .TrackDataChange = True

                ' Reselects the current issue item and calls the row-enter handler directly with
                ' column 10 of the current row, so the form reloads as if the user had entered
                ' that row. The grid has at least one row in this branch.
                .SelectIssueItemOnGrid(.CurrIssueItemRecord)
                .grdSearchResults_RowEnter(Me, New DataGridViewCellEventArgs(10, .grdSearchResults.CurrentRow.Index))
                Return retVal
            End If
        End With
    End Function

    Public Overrides Function DeleteData() As Boolean
        ' Always returns False, so no credit is deleted through this path.
        Return False
    End Function

    ''' <summary>
    ''' Builds the record to save from the screen. Only add mode copies fields; in change mode the
    ''' current record is left as it is.
    ''' </summary>
    Public Overrides Sub GetData()
        Select Case Mode
            Case DATA_FORM_MODE.ADD_MODE
                With Me
                    ' A new credit is generated from the current issue item on each call, so
                    ' values set by an earlier call are discarded before the screen values are
                    ' applied.
                    .CurrMasterfileRecord = .GenerateNewCreditItem(._currIssueItemRecord)
                    With .CurrMFRecord
                        Dim aVal As Double = 0
                        ' TryParse leaves aVal at 0 when the text is not a number, so an empty or
                        ' invalid credit box gives QtyOrdered 0 rather than an error.
                        Double.TryParse(Me.txtCredit.Text, aVal)
                        .QtyOrdered = aVal
                        .CreditDate = Me.qdtCreditDate.DateOnScreen
                        .SurchargeFlag = Me.chkCreditSC.Checked
                        .RestockingFlag = Me.chkChargeRestocking.Checked
                        Try
                            aVal = 0
                            ' The fee is read from the label text after its first colon: for "Fee:
                            ' 12.50" the substring " 12.50" parses to 12.5. With no colon, IndexOf
                            ' returns -1 and the whole text is parsed. A failed parse leaves
                            ' RestockingFee at 0.
                            Dim aDelimPos As Integer _
                              = Me.lblTotalFee.Text.IndexOf(":")
                            Double.TryParse( _
                                Me.lblTotalFee.Text.Substring(aDelimPos + 1), _
                                aVal)
                            .RestockingFee = aVal
                        Catch ex As Exception
                        End Try
                        ' Called only after every other field has been copied, so it is passed the
                        ' fully populated record.
                        Me.PopulateCreditDescriptionEx(Me.CurrMFRecord)

                    End With
                End With

            Case DATA_FORM_MODE.CHANGE_MODE

        End Select

    End Sub

#End Region

#Region " Properties "
    Public ReadOnly Property AutoNumberingOn() As Boolean
        Get
            Return _autoNumberingOn
        End Get
    End Property

    Public Property CurrAcctControl() As String
        Get
            Return _currAcctControl
        End Get
        Set(ByVal value As String)
            _currAcctControl = value
        End Set
    End Property

    Public Property CurrFYControlRecord() As MasterfileBroker.FY_CONTROLRecord
        Get
            Return _currFYControlRecord
        End Get
        Set(ByVal value As MasterfileBroker.FY_CONTROLRecord)
            _currFYControlRecord = value
        End Set
    End Property

    Public Property CurrGLMode() As String
        Get
            Return _currGLMode
        End Get
        Set(ByVal value As String)
            _currGLMode = value
        End Set
    End Property

    ''' <summary>
    ''' The issue item that GetData and SaveData build new credits from, and that SaveData reselects
    ''' on the grid after a save.
    ''' </summary>
    Public Property CurrIssueItemRecord() As MasterfileBroker.ISSUE_ITEMRecord
        Get
            Return _currIssueItemRecord
        End Get
        Set(ByVal value As MasterfileBroker.ISSUE_ITEMRecord)
            _currIssueItemRecord = value
        End Set
    End Property

    ''' <summary>
    ''' The level flags are set by the CurrWHParmRecord and CurrWHSiteParmRecord setters, holding
    ''' site values when present and warehouse-wide values otherwise.
    ''' </summary>
    Public Property CurrLevel1Flag() As String
        Get
            Return _currLevel1Flag
        End Get
        Set(ByVal value As String)
            _currLevel1Flag = value
        End Set
    End Property

    Public Property CurrLevel2Flag() As String
        Get
            Return _currLevel2Flag
        End Get
        Set(ByVal value As String)
            _currLevel2Flag = value
        End Set
    End Property

    Public Property CurrLevel3Flag() As String
        Get
            Return _currLevel3Flag
        End Get
        Set(ByVal value As String)
            _currLevel3Flag = value
        End Set
    End Property

    Public Property CurrOdometersProgoptions() As MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords
        Get
            Return _currOdometersProgoptions
        End Get
        Set(ByVal value As MasterfileBroker.ODOMETERS_PROG_OPTIONSRecords)
            _currOdometersProgoptions = value
        End Set
    End Property

    Public Property CurrRunningTotal() As Double
        Get
            Return _currRunningTotal
        End Get
        Set(ByVal value As Double)
            _currRunningTotal = value
        End Set
    End Property

    ''' <summary>
    ''' When True, revalidating an unchanged warehouse still runs issue-number validation. SaveData
    ''' sets it after each successful save.
    ''' </summary>
    Public Property ForceIssueNoValidation() As Boolean
        Get
            Return _forceIssueNoValidation
        End Get
        Set(ByVal value As Boolean)
            _forceIssueNoValidation = value
        End Set
    End Property

    Public Property CurrSite() As MasterfileBroker.SITERecord
        Get
            Return _currSite
        End Get
        Set(ByVal value As MasterfileBroker.SITERecord)
            _currSite = value
        End Set
    End Property

    Public Property CurrStockSiteParmRecord() As MasterfileBroker.STOCK_SITERecord
        Get
            Return _currStockSiteParmRecord
        End Get
        Set(ByVal value As MasterfileBroker.STOCK_SITERecord)
            _currStockSiteParmRecord = value
        End Set
    End Property

    Public Property CurrVendorRecord() As MasterfileBroker.VENDORRecord
        Get
            Return _currVendorRecord
        End Get
        Set(ByVal value As MasterfileBroker.VENDORRecord)
            _currVendorRecord = value
        End Set
    End Property

    ''' <summary>
    ''' The setter is private. In add mode it also refreshes the account-control label and works out
    ''' the GL mode and level flags; in other modes it only stores the record.
    ''' </summary>
    Public Property CurrWHParmRecord() As MasterfileBroker.STORES_SYSTEMRecord
        Get
            Return _currWHParmRecord
        End Get
        Private Set(ByVal value As MasterfileBroker.STORES_SYSTEMRecord)
            _currWHParmRecord = value
            If Mode = DATA_FORM_MODE.ADD_MODE Then
                If value IsNot Nothing Then
                    ' The trimmed account control is stored raw in CurrAcctControl, while the
                    ' label shows its Tag prefix followed by the description.
                    Dim anAcctCtrl As String = Trim(value.AcctControl)
                    CurrAcctControl = anAcctCtrl
                    anAcctCtrl = GetAcctCtrlDescription(anAcctCtrl)
                    lblAcctCtrl.Text = CStr(lblAcctCtrl.Tag) & anAcctCtrl
                    ' Without a site record, the warehouse-wide GL mode and flags are used as they
                    ' are, after trimming.
                    If CurrWHSiteParmRecord Is Nothing Then
                        Dim aGLMode As String = Trim(value.GLMode)
                        Dim aLevel1Flag As String = Trim(value.Level1Flag)
                        Dim aLevel2Flag As String = Trim(value.Level2Flag)
                        Dim aLevel3Flag As String = Trim(value.Level3Flag)
                        CurrGLMode = aGLMode
                        CurrLevel1Flag = aLevel1Flag
                        CurrLevel2Flag = aLevel2Flag
                        CurrLevel3Flag = aLevel3Flag
                        aGLMode = GetGLModeDescription(aGLMode)
                    Else
                        ' With a site record, each site value wins unless it is empty after
                        ' trimming, in which case the warehouse-wide value is used. For example, a
                        ' blank site Level2Flag takes the warehouse Level2Flag.
                        Dim aGLMode As String = Trim(CurrWHSiteParmRecord.GLMode)
                        If String.IsNullOrEmpty(aGLMode) Then
                            aGLMode = Trim(value.GLMode)
                        End If
                        CurrGLMode = aGLMode
                        aGLMode = GetGLModeDescription(aGLMode)

                        Dim aLevel1Flag As String = Trim(CurrWHSiteParmRecord.Level1Flag)
                        If String.IsNullOrEmpty(aLevel1Flag) Then
                            aLevel1Flag = Trim(value.Level1Flag)
                        End If
                        CurrLevel1Flag = aLevel1Flag
                        aLevel1Flag = GetApprovalFlagDisplayString(aLevel1Flag)

                        Dim aLevel2Flag As String = Trim(CurrWHSiteParmRecord.Level2Flag)
                        If String.IsNullOrEmpty(aLevel2Flag) Then
                            aLevel2Flag = Trim(value.Level2Flag)
                        End If
                        CurrLevel2Flag = aLevel2Flag
                        aLevel2Flag = GetApprovalFlagDisplayString(aLevel2Flag)

                        Dim aLevel3Flag As String = Trim(CurrWHSiteParmRecord.Level3Flag)
                        If String.IsNullOrEmpty(aLevel3Flag) Then
                            aLevel3Flag = Trim(value.Level3Flag)
                        End If
                        CurrLevel3Flag = aLevel3Flag
                        aLevel3Flag = GetApprovalFlagDisplayString(aLevel3Flag)
                    End If
                Else
                    ' With no warehouse record, the label shows only its prefix, and the credit
                    ' date is cleared, set to tomorrow, then to today, and made read-only.
                    lblAcctCtrl.Text = CStr(lblAcctCtrl.Tag)
                    With qdtCreditDate
                        .ClearDate()
                        .Value = GetTomorrow()
                        .Value = Date.Today
                        .Editable = False
                    End With
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only add mode stores the value; in other modes the assignment is ignored and the previous
    ''' site record is kept.
    ''' </summary>
    Public Property CurrWHSiteParmRecord() As MasterfileBroker.WHOUSE_SITERecord
        Get
            Return _currWHSiteParmRecord
        End Get
        Set(ByVal value As MasterfileBroker.WHOUSE_SITERecord)
            If Mode = DATA_FORM_MODE.ADD_MODE Then
                _currWHSiteParmRecord = value
                If value IsNot Nothing Then
                    ' Site values are trimmed first; any that end up empty fall back to the
                    ' warehouse-wide record when one is loaded.
                    Dim aGLMode As String = Trim(value.GLMode)
                    Dim aLevel1Flag As String = Trim(value.Level1Flag)
                    Dim aLevel2Flag As String = Trim(value.Level2Flag)
                    Dim aLevel3Flag As String = Trim(value.Level3Flag)
                    If String.IsNullOrEmpty(aGLMode) AndAlso CurrWHParmRecord IsNot Nothing Then
                        aGLMode = CurrWHParmRecord.GLMode
                    End If
                    If String.IsNullOrEmpty(aLevel1Flag) AndAlso CurrWHParmRecord IsNot Nothing Then
                        aLevel1Flag = CurrWHParmRecord.Level1Flag
                    End If
                    If String.IsNullOrEmpty(aLevel2Flag) AndAlso CurrWHParmRecord IsNot Nothing Then
                        aLevel2Flag = CurrWHParmRecord.Level2Flag
                    End If
                    If String.IsNullOrEmpty(aLevel3Flag) AndAlso CurrWHParmRecord IsNot Nothing Then
                        aLevel3Flag = CurrWHParmRecord.Level3Flag
                    End If
                    CurrGLMode = aGLMode
                    CurrLevel1Flag = aLevel1Flag
                    CurrLevel2Flag = aLevel2Flag
                    CurrLevel3Flag = aLevel3Flag
                    aGLMode = GetGLModeDescription(aGLMode)
                ElseIf CurrWHParmRecord Is Nothing Then
                    CurrGLMode = Nothing
                    CurrLevel1Flag = Nothing
                    CurrLevel2Flag = Nothing
                    CurrLevel3Flag = Nothing
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing when the current masterfile record is not a credit record, since TryCast
    ''' does not throw.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.CREDITRecord
        Get
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.CREDITRecord)
        End Get
    End Property

    Public Property CurrIssueRecord() As MasterfileBroker.ISSUERecord
        Get
            Return _currIssueRecord
        End Get
        Set(ByVal value As MasterfileBroker.ISSUERecord)
            _currIssueRecord = value
        End Set
    End Property

    Public Property CurrStockItem() As MasterfileBroker.STOCKRecord
        Get
            Return _currStockItem
        End Get
        Set(ByVal value As MasterfileBroker.STOCKRecord)
            _currStockItem = value
        End Set
    End Property

    Public Property CurrWH() As MasterfileBroker.WAREHOUSERecord
        Get
            Return _currWH
        End Get
        Set(ByVal value As MasterfileBroker.WAREHOUSERecord)
            _currWH = value
        End Set
    End Property

    Public ReadOnly Property CurrDist() As String
        Get
            Return _currDist
        End Get
    End Property

    Public Property CurrFY() As MasterfileBroker.FiscalYear
        Get
            Return _currFY
        End Get
        Set(ByVal value As MasterfileBroker.FiscalYear)
            _currFY = value
        End Set
    End Property
#End Region

#Region " Event Handlers "
    ''' <summary>
    ''' Shared by the three key fields. The form is marked dirty only outside lookup mode and while
    ''' change tracking is on.
    ''' </summary>
    Private Sub txtNo_TextChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles txtFY.TextChanged, txtIssueNo.TextChanged, txtWH.TextChanged
        IsDirty = Mode <> DATA_FORM_MODE.LOOKUP_MODE AndAlso TrackDataChange
    End Sub

    Private Sub tsmViewStock_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmInspectStock.Click
        InspectStockItem(sender, e)
    End Sub

    Private Sub tsmTrack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmTrackStock.Click
        TrackStockItem(sender, e)
    End Sub

    Private Sub grdSearchResults_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grdSearchResults.KeyDown
        ' Enter on a grid row is forwarded to the double-click handler with the current cell. The
        ' key is marked handled so the grid does not also move down a row. Any error is swallowed.
        If e.KeyCode = Keys.Return Then
            Try
                If grdSearchResults.RowCount <= 0 Then Exit Sub
                If grdSearchResults.GetCurrentRow() < 0 Then Exit Sub
                grdSearchResults_CellDoubleClick(sender, _
                    New DataGridViewCellEventArgs(grdSearchResults.GetCurrentColumn(), grdSearchResults.GetCurrentRow()))
                e.Handled = True
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The context menu opens on right mouse up only over a data cell. The MouseDown handler has
    ''' already made that row current, so the menu actions apply to it.
    ''' </summary>
    Private Sub grdSearchResults_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grdSearchResults.MouseUp
        If e.Button = MouseButtons.Right Then
            Dim aHitTest As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            If aHitTest.Type = DataGridViewHitTestType.Cell AndAlso aHitTest.RowIndex >= 0 Then
                cmsContext1.Show(grdSearchResults, New Point(e.X, e.Y))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Right-click moves the current row to the clicked row before the menu appears, because
    ''' inspect and track both act on CurrentRow.
    ''' </summary>
    Private Sub grdSearchResults_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles grdSearchResults.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim aHitTest As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            If aHitTest.Type = DataGridViewHitTestType.Cell AndAlso aHitTest.RowIndex >= 0 Then
                Try
                    grdSearchResults.GoToRow(aHitTest.RowIndex)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) _
        Handles grdSearchResults.CellDoubleClick
    End Sub

    ''' <summary>
    ''' Runs only while the FY box is editable. A non-blank entry creates a FiscalYear, marked
    ''' accessible only if the server allows it; a blank entry clears CurrFY. FY control and
    ''' warehouse parameters are then refreshed, in that order.
    ''' </summary>
    Private Sub HandleFYValidation(ByVal sender As Object, ByVal e As EventArgs) Handles txtFY.Validated
        If txtFY.Editable Then
            If Not String.IsNullOrEmpty(Trim(txtFY.Text)) Then
                CurrFY = New MasterfileBroker.FiscalYear(Trim(txtFY.Text))
                If GlobalServerCalls.IsFYAccessible(txtFY.Text) Then
                    CurrFY.IsAccessible = True
                Else
                    DisplayStatus("You do not have access to FY: " & txtFY.Text)
                End If
            Else
                CurrFY = Nothing
            End If
            UpdateCurrFYControl(sender, e)
            UpdateCurrWHParameter(sender, e)
            ' Issue-number validation runs here only when the FY box itself triggered the call.
            ' When called from warehouse validation, that handler runs it afterwards, so it is not
            ' run twice.
            If sender Is txtFY Then
                HandleIssueNoValidation(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates the warehouse number, loads the WAREHOUSE record into CurrWH, and shows its name
    ''' or a marker in lblWHName, then runs FY and issue-number validation.
    ''' </summary>
    Private Sub HandleWarehouseValidation(ByVal sender As Object, ByVal e As EventArgs) Handles txtWH.Validated
        Dim aWHNo As String = txtWH.Text
        Dim anOKColor As Color = Color.Blue
        Dim aBadColor As Color = Color.Maroon
        If Not String.IsNullOrEmpty(aWHNo) Then
            Dim aValidationResult As MasterfileBroker.ValidateWHParmsResult = _
                MasterfileBroker.GetWHParmsValidationResult(sender, e, aWHNo)
            If aValidationResult IsNot Nothing AndAlso aValidationResult.IsAllValid Then
                Dim aWarehouse As MasterfileBroker.WAREHOUSERecord = Nothing
                ' Re-entering the current warehouse skips the server lookup and the follow-up
                ' validations, except that issue-number validation still runs when
                ' ForceIssueNoValidation is set.
                If CurrWH IsNot Nothing AndAlso CurrWH.WhNo = aWHNo Then
                    If ForceIssueNoValidation Then
                        HandleIssueNoValidation(sender, e)
                    End If
                    Exit Sub
                End If

                aWarehouse = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, _
                    New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, aWHNo))
                If aWarehouse IsNot Nothing Then
                    ' An inaccessible warehouse is still kept in CurrWH and in the label Tag, but
                    ' without IsAccessible set and with the label shown in maroon.
                    If GlobalServerCalls.IsWarehouseAccessible(aWarehouse.WhNo) Then
                        aWarehouse.IsAccessible = True
                        CurrWH = aWarehouse
                        With lblWHName
                            .ForeColor = anOKColor
                            .Text = Trim(CType(aWarehouse.Value, TELTANORSystem.Databases.STRSYS.WAREHOUSE).NameAbbr)
                            .Tag = aWarehouse
                        End With
                    Else
                        CurrWH = aWarehouse
                        With lblWHName
                            .ForeColor = aBadColor
                            .Text = "<INACCESSIBLE>"
                            .Tag = aWarehouse
                        End With
                    End If
                Else
                    With lblWHName
                        .ForeColor = aBadColor
                        .Text = "<WH NOT DEFINED>"
                        .Tag = Nothing
                    End With
                    CurrWH = Nothing
                End If
            Else
                ' After a failed validation, the box reverts to the global warehouse. If that
                ' differs from the entry, validation runs again on it and that call does the later
                ' steps; otherwise CurrWH is cleared. The rest of this call is skipped either way.
                MasterfileBroker.ShowWHParmsValidationDialog(sender, e, aValidationResult)
                txtWH.Text = __GlobalWarehouse.WhNo
                If txtWH.Text <> aWHNo Then
                    HandleWarehouseValidation(sender, e)
                Else
                    CurrWH = Nothing
                End If
                Exit Sub
            End If
        Else
            With lblWHName
                .ForeColor = aBadColor
                .Text = "<WH NOT DEFINED>"
                .Tag = Nothing
            End With
            CurrWH = Nothing
        End If

        ' FY validation follows only while the warehouse box is editable; issue-number validation
        ' runs either way.
        If txtWH.Editable Then
            HandleFYValidation(sender, e)
        End If
        HandleIssueNoValidation(sender, e)
    End Sub
#End Region

#Region " Methods "
    ''' <summary>
    ''' Errors raised while inspecting are swallowed, so a failed lookup does not escape the menu
    ''' action.
    ''' </summary>
    Protected Overrides Sub InspectStockItem(ByVal sender As Object, ByVal e As EventArgs)
        Try
            InspectIssueItemStockItem(sender, e)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Errors raised while starting tracking are swallowed in the same way as for inspection.
    ''' </summary>
    Protected Overrides Sub TrackStockItem(ByVal sender As Object, ByVal e As EventArgs)
        Try
            TrackIssueItemStockItem(sender, e)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Needs a current row whose Tag is an ISSUE_ITEMRecord; in any other case it returns without
    ''' doing anything.
    ''' </summary>
    Public Sub TrackIssueItemStockItem(ByVal sender As Object, ByVal e As EventArgs)
        With Me
            If .grdSearchResults.RowCount <= 0 Then Exit Sub
            Dim currRow As DataGridViewRow = Nothing
            Try
                currRow = .grdSearchResults.CurrentRow
            Catch ex As Exception
            End Try

            If currRow IsNot Nothing Then
                Dim currLine As MasterfileBroker.ISSUE_ITEMRecord = Nothing
                Try
                    currLine = TryCast(currRow.Tag, MasterfileBroker.ISSUE_ITEMRecord)
                Catch ex As Exception
                End Try

                If currLine IsNot Nothing Then
                    ' The stock record is fetched once and kept on the issue item, so later track
                    ' or inspect calls for the same line reuse it.
                    If currLine.TheStockRecord Is Nothing Then _
                        currLine.TheStockRecord = _
                            MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, _
                                New MasterfileBroker.MasterfileGetParms.STOCKGetParms( _
                                    __GlobalDistrict.DistNo, currLine.WhNo, currLine.YrNo, currLine.SkNo))
                    GlobalServerCalls.LaunchStockTracking(currLine.TheStockRecord)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens the current line's stock item in lookup mode, reusing an already loaded maintenance
    ''' form for that record when one exists.
    ''' </summary>
    Public Sub InspectIssueItemStockItem(ByVal sender As Object, ByVal e As EventArgs)
        With Me
            If .grdSearchResults.RowCount <= 0 Then Exit Sub
            Dim currRow As DataGridViewRow = Nothing
            Try
                currRow = .grdSearchResults.CurrentRow
            Catch ex As Exception
            End Try

            If currRow IsNot Nothing Then
                Dim currLine As MasterfileBroker.ISSUE_ITEMRecord = Nothing
                Try
                    currLine = TryCast(currRow.Tag, MasterfileBroker.ISSUE_ITEMRecord)
                Catch ex As Exception
                End Try

                If currLine IsNot Nothing Then
                    If currLine.TheStockRecord Is Nothing Then _
                        currLine.TheStockRecord = _
                            MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, _
                                New MasterfileBroker.MasterfileGetParms.STOCKGetParms( _
                                    __GlobalDistrict.DistNo, currLine.WhNo, currLine.YrNo, currLine.SkNo))
                    Dim aStockRecord As MasterfileBroker.STOCKRecord = currLine.TheStockRecord
                    If aStockRecord IsNot Nothing Then
                        ' A found form is restored if minimized, set to lookup only, given this
                        ' stock record, refreshed and then focused.
                        Dim anInventoryDetailForm = _
                            GetMaintenanceScreenLoadedForMasterfile(aStockRecord, DATA_FORM_MODE.LOOKUP_MODE)
                        If anInventoryDetailForm IsNot Nothing Then
                            If anInventoryDetailForm.WindowState = FormWindowState.Minimized Then _
                                anInventoryDetailForm.WindowState = FormWindowState.Normal
                            anInventoryDetailForm.LookUpOnly = True
                            anInventoryDetailForm.CurrMasterfileRecord = aStockRecord
                            anInventoryDetailForm.DisplayData()
                            anInventoryDetailForm.Focus()
                        Else
                            ' Otherwise a new frmStockItemInfo is created in lookup mode, passing
                            ' this form and the stock record.
                            Dim aNewInventoryDetailForm As frmStockItemInfo
                            aNewInventoryDetailForm = _
                                New frmStockItemInfo(Me.FindForm(), aStockRecord, DATA_FORM_MODE.LOOKUP_MODE, True)
                            aNewInventoryDetailForm.ShowForm(Me.FindForm())
                        End If
                    Else
                        ' Reached when the server returns no stock record for the line.
                        MsgBox("This stock item is not on file!", _
                            MsgBoxStyle.Critical, "Stock not on file")
                    End If
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' The control name picks the move by substring, checked in the order First, Previous, Next;
    ''' any other name moves to the last row. A move that would not change the row exits early. For
    ''' example, with 5 rows and the current index 3, Next moves to 4, and a second Next exits
    ''' because 4 equals RowCount - 1.
    ''' </summary>
    Protected Overrides Sub DoNavigation(ByVal ctrlName As String)
        Try
            With Me
                If .grdSearchResults.RowCount <= 0 Then
                    Exit Sub
                End If

                Dim currRowIndex As Integer = 0
                Dim currentRow As DataGridViewRow = .grdSearchResults.CurrentRow
                ' With no current row the index starts at 0, so First and Previous do nothing and
                ' Next moves to index 1.
                If currentRow IsNot Nothing Then
                    currRowIndex = currentRow.Index
                End If

                Try
                    If ctrlName.Contains("First") Then
                        If currRowIndex = 0 Then Exit Sub
                        currRowIndex = 0
                    ElseIf ctrlName.Contains("Previous") Then
                        If currRowIndex = 0 Then Exit Sub
                        currRowIndex -= 1
                    ElseIf ctrlName.Contains("Next") Then
                        If currRowIndex = .grdSearchResults.RowCount - 1 Then Exit Sub
                        currRowIndex += 1
                    Else
                        If currRowIndex = .grdSearchResults.RowCount - 1 Then Exit Sub
                        currRowIndex = .grdSearchResults.RowCount - 1
                    End If

                    .grdSearchResults.GoToRow(currRowIndex)
                Catch ex As Exception
                End Try
            End With
        Catch ex As Exception
        End Try
    End Sub
#End Region
End Class

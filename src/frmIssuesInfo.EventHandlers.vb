Imports System.ComponentModel
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmIssuesInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "Form Event Handlers"

    Private Sub frmIssuesInfo_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' The lookup dialog is open for another form. Relaunching it for this form is done
            ' from the timer rather than inside Activated.
            If (dlgStockLookup.LookupLaunched = True) AndAlso (My.Forms.dlgStockLookup.Visible = True) AndAlso
                dlgStockLookup.CallingForm IsNot Me Then
                Timer1.Enabled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stops the lookup relaunch timer and lets go of the date picker's masked box, so no handler
    ''' of this form runs after it has closed.
    ''' </summary>
    Private Sub frmIssuesInfo_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            Timer1.Enabled = False
            _maskedTB = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the item entry area adds the item line. Enter in a header field or in the grid does
    ''' not, so the header can be confirmed on its own.
    ''' </summary>
    Private Sub frmIssuesInfo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Static keeps this flag across calls, so a KeyDown that arrives while an earlier one is
        ' still adding an item is ignored. Finally clears it on every exit path.
        Static ProcessingKeys As Boolean = False

        Try
            If ProcessingKeys Then
                Exit Sub
            End If

            ProcessingKeys = True
            If (e.KeyCode = Keys.Enter) OrElse (e.KeyCode = Keys.Return) Then
                Dim aControl As Control = Me.ActiveControl
                If aControl Is Nothing Then Exit Sub
                If Mode = DATA_FORM_MODE.READ_ONLY_MODE OrElse Not tsbAddItem.Enabled Then Exit Sub
                If HeaderAreaControls IsNot Nothing AndAlso Array.IndexOf(HeaderAreaControls, aControl) >= 0 Then Exit Sub
                If aControl Is grdSearchResults OrElse aControl Is txtHeaderDesc Then Exit Sub

                AddIssueOrOrderItem(tsbAddItem, EventArgs.Empty)
                e.Handled = True
            End If
        Catch ex As Exception
        Finally
            ProcessingKeys = False
        End Try
    End Sub

    ''' <summary>
    ''' Marks Enter as an input key while the form itself has focus, so it reaches KeyDown.
    ''' </summary>
    Private Sub frmIssuesInfo_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown
        If e.KeyCode = Keys.Enter Then
            e.IsInputKey = True
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            btnStockLookup_Click(sender, e)
            ' The timer is one-shot: it is disabled after a single relaunch of the lookup.
            Timer1.Enabled = False
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Toolbar and Context Menu Handlers"

    ''' <summary>
    ''' The item toolbar of this form; each button runs the same action as its menu item.
    ''' </summary>
    Private Sub IssueItemToolbar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        tsbAddItem.Click, tsbClearItem.Click, tsbClearUnsavedIssueItems.Click, tsbCopyDefaultAcct.Click,
        tsbIssueItemGridOutput.Click, tsbRemoveIssueItemLine.Click, tsbCopyIssueItemLine.Click

        If sender Is tsbAddItem Then
            AddIssueOrOrderItem(sender, e)
        ElseIf sender Is tsbClearItem Then
            ClearIssueOrOrderItemInfo(sender, e)
        ElseIf sender Is tsbClearUnsavedIssueItems Then
            ClearUnsavedIssueOrOrderItems(sender, e)
        ElseIf sender Is tsbCopyDefaultAcct Then
            CopyDefaultAccount(sender, e)
        ElseIf sender Is tsbIssueItemGridOutput Then
            IssueOrOrderItemGridOutput(sender, e)
        ElseIf sender Is tsbRemoveIssueItemLine Then
            RemoveIssueOrOrderItemLine(sender, e)
        ElseIf sender Is tsbCopyIssueItemLine Then
            CopyIssueOrOrderItemLineForModification(sender, e)
        End If
    End Sub

    Private Sub csmInspectStock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csmInspectStock.Click
        InspectIssueItemStockItem(sender, e)
    End Sub

    Private Sub csmTrackStock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles csmTrackStock.Click
        TrackIssueItemStockItem(sender, e)
    End Sub

    Private Sub grdSearchResults_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hit As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            ' The menu only opens over a data cell, not over headers or empty space.
            If (hit.Type = DataGridViewHitTestType.Cell AndAlso (hit.RowIndex >= 0)) Then
                cmsContext1.Show(grdSearchResults, New Point(e.X, e.Y))
            End If
        End If
    End Sub

    ''' <summary>
    ''' A right-click selects the row under the pointer first, so context menu actions apply to that
    ''' row.
    ''' </summary>
    Private Sub grdSearchResults_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hit As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            If (hit.Type = DataGridViewHitTestType.Cell AndAlso (hit.RowIndex >= 0)) Then
                Try
                    grdSearchResults.GoToRow(hit.RowIndex)
                    Me.ActiveControl = grdSearchResults
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    Private Sub btnStockLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStockLookup.Click
        Try
            My.Forms.dlgStockLookup.LaunchStockItemLookup(Me, cb, GetSelectedSiteNumber(), CallingContext)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Account Class Handlers"

    Private Sub btnAcctLU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHACLU.Click, btnIACLU.Click
        LaunchAccountLookup(sender, e)
    End Sub

    ''' <summary>
    ''' The item account can be looked up only while its lookup button is enabled.
    ''' </summary>
    Private Sub btnIACLU_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIACLU.EnabledChanged
        acctIAC.AllowLookUp = btnIACLU.Enabled
    End Sub

    ''' <summary>
    ''' Polls the lookup every 100 ms until it returns a non-blank account, then passes that account
    ''' to the UI thread. One handler serves both workers; the sender picks the account box.
    ''' </summary>
    Private Sub bwAcct_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwAcctHAC.DoWork, bwAcctIAC.DoWork
        Dim tmpAcct As String = ""

        Do While tmpAcct.Trim.Length() <= 0
            tmpAcct = GLLookupWrapper.AccountReturned
            If tmpAcct Is Nothing Then tmpAcct = ""
            System.Threading.Thread.Sleep(100)
        Loop

        If sender Is bwAcctHAC Then
            UpdateAccountClass(acctHAC, tmpAcct)
        Else
            UpdateAccountClass(acctIAC, tmpAcct)
        End If
    End Sub

    Private Sub acctHAC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles acctHAC.TextChanged
        IsDirty = Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE AndAlso TrackDataChange
    End Sub

    ''' <summary>
    ''' Enter in the header account moves on to the next field instead of adding a line. The move
    ''' is posted, so the form's KeyDown still sees the account as the active control.
    ''' </summary>
    Private Sub acctHAC_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles acctHAC.PreviewKeyDown
        If e.KeyCode = Keys.Enter Then
            Me.BeginInvoke(New MethodInvoker(Sub() Me.SelectNextControl(acctHAC, True, True, True, True)))
        End If
    End Sub

    ''' <summary>
    ''' A valid header account shows its balance and is carried to the unsaved lines, and to the
    ''' item account when the item account only mirrors it.
    ''' </summary>
    Private Sub acctHAC_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles acctHAC.Validated
        Try
            If Not acctHAC.Editable Then Exit Sub
            If String.IsNullOrEmpty(Trim(acctHAC.ClipText)) Then Exit Sub
            If Not ValidateAccountClass(sender, e, acctHAC, True, True, False) Then Exit Sub
            ValidateAccountBudget(acctHAC, e, acctHAC, True, False, False)

            If Not btnIACLU.Enabled AndAlso Me.CurrStockItem IsNot Nothing Then
                acctIAC.ClipText = acctHAC.ClipText
            End If
            UpdateIssueHeaderAndItemInformationForUnsavedIssues(acctHAC, e)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A valid item account shows its balance.
    ''' </summary>
    Private Sub acctIAC_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles acctIAC.Validated
        Try
            If Not acctIAC.Editable Then Exit Sub
            If String.IsNullOrEmpty(Trim(acctIAC.ClipText)) Then Exit Sub
            If ValidateAccountClass(sender, e, acctIAC, True, True, False) Then ValidateAccountBudget(acctIAC, e, acctIAC, True, False, False)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Header Field Handlers"

    Private Sub txtWH_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWH.Validated, txtFY.Validated
        HandleWarehouseValidation(sender, e)
    End Sub

    ''' <summary>
    ''' A validated site is carried to the unsaved lines and announced to the stock lookup through
    ''' SiteNumberValidated.
    ''' </summary>
    Private Sub cmbSite_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSite.Validated
        HandleSiteValidation(sender, e)
        UpdateIssueHeaderAndItemInformationForUnsavedIssues(cmbSite, e)
        RaiseEvent SiteNumberValidated(Me, e, GetSelectedSiteNumber())
    End Sub

    Private Sub txtHeaderField_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIssueNo.Validated, txtHeaderDesc.Validated
        UpdateIssueHeaderAndItemInformationForUnsavedIssues(sender, e)
    End Sub

    ''' <summary>
    ''' The issue date is checked when its masked box is left, then carried to the unsaved lines.
    ''' </summary>
    Private Sub _maskedTB_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _maskedTB.Validated
        If ValidateIssueDate(sender, e, True, True, False) Then
            UpdateIssueHeaderAndItemInformationForUnsavedIssues(qdtIssueDt, e)
        End If
    End Sub

#End Region

#Region "Item Field Handlers"

    Private Sub txtStockNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStockNo.Enter
        txtStockNo.SelectAll()
    End Sub

    Private Sub txtStockNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtStockNo.Validating
        HandleStockValidating(sender, e)
    End Sub

    Private Sub txtStockNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStockNo.Validated
        HandleStockValidation(sender, e)
    End Sub

    Private Sub txtQtyIssued_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyIssued.Validated
        HandleQtyIssuedValidated(sender, e)
    End Sub

    ''' <summary>
    ''' The back-issue flag is kept on the line only when a back-issue quantity is entered
    ''' (AddIssueOrOrderItem); ticking it is an edit like any other.
    ''' </summary>
    Private Sub chkBI_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBI.CheckedChanged
        IsDirty = Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE AndAlso TrackDataChange
    End Sub

    ''' <summary>
    ''' Shows the back-issue quantity with the quantity decimals: 2 when __IsQDBI is set, else 0.
    ''' </summary>
    Private Sub txtQtyBI_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyBI.Validated
        If String.IsNullOrEmpty(Trim(txtQtyBI.Text)) Then Exit Sub
        txtQtyBI.Text = GetFormattedNumericValue(txtQtyBI.Text, CInt(IIf(__IsQDBI, 2, 0)), 9, True)
    End Sub

#End Region

End Class

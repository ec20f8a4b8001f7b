' Runs a stock lookup window that one instance serves across many launches. A caller starts it
' with LaunchStockItemLookup, passing a callback, a site number and a calling context such as "IS"
' or "SO". The first launch loads the form settings and runs PerformStartupChores. Later launches
' save the search fields of the old context into lookupParmsDic, clear them, and restore the new
' context's fields. The grid passes the selected STOCKRecord back through the callback, starts a
' copy drag of a row, or opens a context menu, and the record-change handlers re-run PerformSearch
' when the context and security flags match.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Partial Public Class dlgStockLookup
    Inherits System.Windows.Forms.Form

    'To save search parms for the different calling contexts


    Public Sub PerformStartupChores()
        ' Grid output files go to a temp subfolder of the user's QCC data path; the separator
        ' before the folder is added here, so the global path is used without a trailing one.
        grdSearchResults.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser + "\temp\"
        ' A failure while styling the date pickers is swallowed so the rest of the startup chores
        ' still run.
        Try
            'For date picker
            ChangeDatePickerStyle(Me.FindForm, TELTANOREnumerations.TELTANORDatePickerStyle.Holiday)
        Catch ex As Exception 'Ignore exception
        End Try
        ' IIf evaluates both branches and returns Object, which is converted to Integer here: 8
        ' when __IsQDBI is true, otherwise 4, applied alike to the three user-id filter boxes.
        Dim maxLen As Integer = IIf(__IsQDBI, 8, 4)
        txtAddedBy.MaxLength = maxLen
        txtLastChangedBy.MaxLength = maxLen
        txtLastUsedBy.MaxLength = maxLen
        ' These images set the context menu entries; the toolbar and main menu entries sharing
        ' their handlers are not set here.
        csmInspectStock.Image = _imageInspectStock
        csmTrackStock.Image = _imageTrackStock

        'Populate Status box first 
        PopulateStatus()
        'Then category flags
        PopulateCatFlags()

        'Then distribution
        Me.CurrDist = TELTANORClass.UserDiNo
        'Update dist and FY if needed
        EnableDisableDistFYChange()

        'Set default expand/collapse image
        tsbExpandCollapse.Image = frmMain._upImage
        ' This runs on every call, including the later calls made when the warehouse or site
        ' changes, so the toolbar button and the remembered image are reset to the up image each
        ' time; the menu item image is not touched here.
        Me.LastExpandCollapseImage = frmMain._upImage

        'Then clear all
        Me.ClearAll()
    End Sub

    ''' <summary>
    ''' The whole launch is skipped while Searching is true, so the caller, callback, site and
    ''' context from that call are not stored at all.
    ''' </summary>
    Public Sub LaunchStockItemLookup(ByVal lookupCaller As Object, ByVal callback As StockLookupCallback, ByVal siteNo As String, ByVal callingContext As String)
        If Not Searching Then
            If firstTimeLoading Then
                'Common form loading chores
                Try
                    ' Any exception in this first-time block is swallowed, leaving the toolbar
                    ' items in whatever state was reached before it.
                    SaveCustomSettings.LoadFormSettings(Me, 1160, 929, "")
                    tsbClearScreen.Enabled = True
                    tsbGridOutput.Enabled = True
                    tspExpandCollapse.Visible = True
                    tsmExpandCollapse.Visible = True
                    tsbExpandCollapse.Visible = True

                    If Me.LastExpandCollapseImage IsNot Nothing Then
                        tsbExpandCollapse.Image = Me.LastExpandCollapseImage
                        tsmExpandCollapse.Image = tsbExpandCollapse.Image
                    Else
                        'Set default expand/collapse image
                        tsbExpandCollapse.Image = frmMain._upImage
                        tsmExpandCollapse.Image = frmMain._upImage
                        Me.LastExpandCollapseImage = frmMain._upImage
                    End If

                    ' Only the down image counts as collapsed; any other image, including the up
                    ' image, gives "Collapse search panel", e.g. down image gives the tip "Expand
                    ' search panel [Alt + S]" on the button.
                    Dim tip As String = IIf(tsbExpandCollapse.Image Is frmMain._downImage, "Expand search panel", "Collapse search panel")
                    tsmExpandCollapse.Text = tip
                    tsbExpandCollapse.ToolTipText = tip & " [Alt + S]"
                Catch ex As Exception
                End Try
            End If

            ' A Static local keeps its value between calls; it is empty on the first launch, so
            ' the save/restore branches below are skipped until a context has been recorded.
            Static lastContext As String = String.Empty

            ' The caller, callback, site and context are stored before the startup chores and the
            ' search, so those steps see the new launch's values.
            Me.Caller = lookupCaller
            CallbackDelegate = callback
            _currSiteNo = siteNo
            _currCallingContext = callingContext

            Try
                If firstTimeLoading Then
                    Call PerformStartupChores()
                Else
                    'First, see if the calling context has just changed.  If so, then we want to save the current
                    'search parms so that we can restore them once the context comes back the way it was.
                    If Not String.IsNullOrEmpty(lastContext) AndAlso lastContext <> callingContext Then
                        ' The outgoing context's fields are saved before ClearAll, so the new
                        ' context starts from blank fields unless it has saved ones of its own.
                        SaveSearchParmsForCallingContext(lastContext)
                        ClearAll()
                    End If

                    'If in the same context, check to see if site and warehouse have changed and if so, perform the startup chores to make the
                    'form default to the new order, issue, or receipt information
                    If Me.txtWarehouse.Text <> __GlobalWarehouse.WhNo OrElse siteNo <> lastSiteNo AndAlso Not String.IsNullOrEmpty(siteNo) Then
                        ' And binds tighter than OrElse, so this reads: warehouse differs, or
                        ' (site differs and site is not empty); e.g. same warehouse, siteNo "" and
                        ' lastSiteNo "12" runs no chores.
                        PerformStartupChores()
                    End If
                End If

                ' Only the "IS" context records lastSiteNo, so the site check above always
                ' compares against the last issues launch.
                If callingContext = "IS" Then
                    lastSiteNo = siteNo
                End If

                Try
                    ' A caller that is not a Form leaves CallingForm unchanged and gives a title
                    ' with the site only.
                    Dim parentForm As Form = TryCast(Me.Caller, Form)
                    If Not parentForm Is Nothing Then
                        CallingForm = parentForm

                        If Me._currCallingContext = "IS" Then
                            Me.Text = parentForm.Text & " - Stock Lookup - Site: " & siteNo
                        Else
                            Me.Text = parentForm.Text & " - Stock Lookup"
                        End If

                        'Enforce form closing
                        RemoveHandler CallingForm.FormClosed, AddressOf CallerForm_FormClosed
                        ' Removing before adding keeps exactly one subscription when the same form
                        ' launches the lookup repeatedly.
                        AddHandler CallingForm.FormClosed, AddressOf CallerForm_FormClosed
                        Try
                            'Handle site change
                            If parentForm.Name = "frmIssuesInfo" Then
                                ' The form is picked out by Name; if the name matched a different
                                ' type, DirectCast would throw and the catch below would skip the
                                ' site wiring.
                                Dim issuesForm As frmIssuesInfo = DirectCast(parentForm, frmIssuesInfo)
                                RemoveHandler issuesForm.SiteNumberValidated, AddressOf HandleSiteChanged
                                AddHandler issuesForm.SiteNumberValidated, AddressOf HandleSiteChanged
                            End If
                        Catch ex As Exception
                            'Do nothing
                        End Try
                    Else
                        Me.Text = "Stock Lookup - Site: " & siteNo
                    End If
                    ' After the first launch, Show is needed only when a user close has hidden the
                    ' form.
                    If firstTimeLoading Then
                        Me.Show()
                        firstTimeLoading = False
                    ElseIf Me.Visible = False Then
                        Me.Show()
                    End If
                    Me.Focus()
                    'Restore previous calling context search parms, if any
                    If Not String.IsNullOrEmpty(lastContext) AndAlso lastContext <> callingContext Then
                        ' This runs after the form is shown; PerformSearch runs even when no
                        ' fields were saved for this context, in which case it searches with the
                        ' fields ClearAll left.
                        RestoreSearchParmsForCallingContext(callingContext)
                        PerformSearch()
                    End If
                    ' Updated last, so both context checks in this call compare against the
                    ' previous launch's context.
                    lastContext = callingContext

                    ' The first stock-number box only gets focus when the search panel is
                    ' expanded.
                    If SplitContainer1.Panel1Collapsed = False Then
                        txtStockNoFrom_1.Focus()
                    End If

                Catch ex As Exception
                    'Do nothing
                End Try

            Catch ex As Exception
            Finally
                ' The Finally runs even after a swallowed exception, so the status line is reset
                ' and the window raised on every non-searching launch.
                DisplayStatus(Nothing)
                Me.BringToFront()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' One set of parameters is kept per context; saving again overwrites the earlier set, and any
    ''' error is swallowed.
    ''' </summary>
    Private Sub SaveSearchParmsForCallingContext(ByVal callingContext As String)
        Try
            Dim parms As StockLookupParms = GetCurrStockLookupParms()
            If lookupParmsDic.ContainsKey(callingContext) Then
                lookupParmsDic.Item(callingContext) = parms
            Else
                lookupParmsDic.Add(callingContext, parms)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A context with no saved entry leaves the current fields as they are.
    ''' </summary>
    Private Sub RestoreSearchParmsForCallingContext(ByVal callingContext As String)
        Try
            If lookupParmsDic.ContainsKey(callingContext) Then
                RestoreStockLookupParms(lookupParmsDic.Item(callingContext))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saving happens before PopulateCatFlags repopulates the category flags, and restoring happens
    ''' after, so the new context's saved flags are applied to the refreshed list.
    ''' </summary>
    Private Sub EnforceCallingContextChanged(ByVal oldContext As String, ByVal newContext As String)
        Try
            SaveSearchParmsForCallingContext(oldContext)
            PopulateCatFlags()
            RestoreSearchParmsForCallingContext(newContext)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Acts only while the calling form is named "frmIssuesInfo"; _currSiteNo always takes the new
    ''' site, but the title and a new search change only when it differs from lastSiteNo.
    ''' </summary>
    Public Sub HandleSiteChanged(sender As Object, e As EventArgs, newSiteNo As String)
        Try
            If CallingForm Is Nothing Then
                Return
            ElseIf CallingForm.Name <> "frmIssuesInfo" Then
                Return
            Else
                _currSiteNo = newSiteNo
                If newSiteNo <> lastSiteNo Then
                    Me.Text = CallingForm.Text & " - Stock Lookup - Site: " & newSiteNo
                    lastSiteNo = newSiteNo
                    PerformSearch()
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' With no status manager this returns quietly, and any error from setting the message is
    ''' swallowed.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
        Try
            If Me.SSManager Is Nothing Then Return
            Try
                Me.SSManager.setStatusMessage(message)
            Catch ex As Exception
                'Do nothing
            End Try
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    Private Sub btnCollapse_Click(sender As Object, e As EventArgs)
        Call ExpandCollapseSearchPanel()
    End Sub

    Private Sub grdSearchResults_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        Try
            ' RowIndex -1 is the column header, so double-clicking a header returns nothing.
            If e.RowIndex <> -1 Then
                tsbReturnSelected_Click(Me, EventArgs.Empty)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grdSearchResults_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseDown
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                ' When ShouldLaunchStockMaintenanceOnDoubleClick is true, a left press starts no
                ' drag.
                If ShouldLaunchStockMaintenanceOnDoubleClick() Then
                    Return
                End If

                'Handle drag drop 
                ' Determine whether we dragged outside the DataGridView on a row
                ' If so, pass back the appropriate item here
                Dim info As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)

                ' A drag starts only for a row whose Tag holds a STOCKRecord; DoDragDrop does not
                ' return until the drop ends.
                If info.RowIndex >= 0 Then
                    'Get the appropriate item here
                    Dim stockRec As MasterfileBroker.STOCKRecord = TryCast(grdSearchResults.Rows(info.RowIndex).Tag, MasterfileBroker.STOCKRecord)
                    If Not stockRec Is Nothing Then
                        grdSearchResults.DoDragDrop(stockRec, DragDropEffects.Copy)
                    End If
                End If
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                Dim info As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
                ' The row is moved here, on MouseDown, before MouseUp opens the context menu for
                ' the same kind of hit, so menu actions apply to the clicked row.
                If info.Type = DataGridViewHitTestType.Cell AndAlso info.RowIndex >= 0 Then
                    Try
                        'Move the row if needed
                        grdSearchResults.GoToRow(info.RowIndex)
                    Catch ex As Exception
                    End Try
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grdSearchResults_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            'Display the context menu here
            ' Get cursor information
            Dim info As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            'If a cell has been clicked or right clicked, set the context menu for this cell
            If info.Type = DataGridViewHitTestType.Cell AndAlso info.RowIndex >= 0 Then
                'Show the context menu
                cmsContext1.Show(grdSearchResults, New Point(e.X, e.Y))
            End If
        End If
    End Sub

    Private Sub grdSearchResults_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyUp
        Try
            ' The comparison binds before And, so this is Control held and key equals Enter.
            If e.Control And e.KeyCode = Keys.Enter Then
                ' A negative current row means no row is selected, and the key is then left
                ' unhandled.
                If grdSearchResults.GetCurrentRow >= 0 Then
                    e.Handled = True
                    tsbReturnSelected_Click(Me, EventArgs.Empty)
                End If
            End If
        Catch ex As Exception
            ' Unlike most handlers here, this one shows the error text in the status line.
            DisplayStatus(ex.Message)
        End Try
    End Sub

    Private Sub HandleNumericFieldsValidating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtLastPONo.Validating, txtLastVendorNo.Validating,
        txtAUPFrom.Validating, txtAUPTo.Validating, txtCUPFrom.Validating, txtCUPTo.Validating, txtWarehouse.Validating, txtFY.Validating,
        txtStockNoFrom_5.Validating, txtStockNoTo_5.Validating, txtStockNoFrom_4.Validating, txtStockNoTo_4.Validating, txtStockNoFrom_3.Validating,
        txtStockNoTo_3.Validating, txtStockNoFrom_2.Validating, txtStockNoTo_2.Validating, txtStockNoFrom_1.Validating, txtStockNoTo_1.Validating,
        txtStockClassFrom_1.Validating, txtStockClassFrom_2.Validating, txtStockClassFrom_3.Validating, txtStockClassFrom_4.Validating, txtStockClassFrom_5.Validating,
        txtStockClassTo_1.Validating, txtStockClassTo_2.Validating, txtStockClassTo_3.Validating, txtStockClassTo_4.Validating, txtStockClassTo_5.Validating
        ' Blank or whitespace-only input is cleared and not formatted; other input is reformatted
        ' within the box's MaxLength.
        If Not sender Is Nothing Then
            Dim currTextbox As TELTANORTextBox = DirectCast(sender, TELTANORTextBox)
            If String.IsNullOrEmpty(Trim(currTextbox.Text)) Then
                currTextbox.Clear()
                Return
            End If

            ' Unit-price boxes, matched by "AUP" or "CUP" in the name, get 4 decimals; all the
            ' others get 0.
            If (currTextbox.Name.Contains("AUP") OrElse currTextbox.Name.Contains("CUP")) Then
                currTextbox.Text = GetFormattedNumericValue(currTextbox.Text, 4, currTextbox.MaxLength, False)
            Else
                currTextbox.Text = GetFormattedNumericValue(currTextbox.Text, 0, currTextbox.MaxLength, False)
            End If
        End If
    End Sub

    Private Sub DistFYSelectionChanged(sender As Object, e As EventArgs)
        If Not sender Is Nothing Then
            Dim cb As TELTANORComboBox = DirectCast(sender, TELTANORComboBox)
            If cb.Name.Contains("FY") Then
                'Do nothing to the calling form on a change of FY
            End If
        End If
    End Sub

    Private Sub csmInspectStock_Click(sender As Object, e As EventArgs) Handles tsmInspectStock.Click, csmInspectStock.Click, tsbInspectStock.Click
        InspectStockItem(sender, e)
    End Sub

    Private Sub csmTrackStock_Click(sender As Object, e As EventArgs) Handles tsmTrackStock.Click, csmTrackStock.Click, tsbTrackStock.Click
        TrackStockItem(sender, e)
    End Sub

    ''' <summary>
    ''' Enter in a From box copies its text into the sibling To box with the same parent, but only
    ''' when that To box is blank; e.g. txtStockNoFrom_3 fills txtStockNoTo_3.
    ''' </summary>
    Private Sub txtStockNoFrom_1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtStockNoFrom_5.KeyDown,
        txtStockNoFrom_4.KeyDown, txtStockNoFrom_3.KeyDown, txtStockNoFrom_2.KeyDown, txtStockNoFrom_1.KeyDown,
        txtStockClassFrom_5.KeyDown, txtStockClassFrom_4.KeyDown, txtStockClassFrom_3.KeyDown, txtStockClassFrom_2.KeyDown, txtStockClassFrom_1.KeyDown,
        txtWHLocatorFrom_9.KeyDown, txtWHLocatorFrom_8.KeyDown, txtWHLocatorFrom_7.KeyDown,
        txtWHLocatorFrom_6.KeyDown, txtWHLocatorFrom_5.KeyDown, txtWHLocatorFrom_4.KeyDown, txtWHLocatorFrom_3.KeyDown, txtWHLocatorFrom_2.KeyDown, txtWHLocatorFrom_10.KeyDown, txtWHLocatorFrom_1.KeyDown
        Try
            If e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Return Then Return
            Dim fromTb As TextBox = DirectCast(sender, TextBox)
            Dim toName As String = fromTb.Name.Replace("From_", "To_")
            Dim p As Control = fromTb.Parent
            If Not p Is Nothing Then
                ' Controls(name) gives Nothing when no sibling has that name, and nothing is
                ' copied then.
                Dim toTb As TextBox = DirectCast(p.Controls(toName), TextBox)
                If Not toTb Is Nothing Then
                    If String.IsNullOrEmpty(Trim(toTb.Text)) Then
                        toTb.Focus()
                        toTb.Text = fromTb.Text
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' These names have no underscore, so "From" is swapped for "To": txtAUPFrom maps to txtAUPTo.
    ''' </summary>
    Private Sub txtAUPFrom_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCUPFrom.KeyDown, txtAUPFrom.KeyDown
        Try
            If e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Return Then Return
            Dim fromTb As TextBox = DirectCast(sender, TextBox)
            Dim toName As String = fromTb.Name.Replace("From", "To")
            Dim p As Control = fromTb.Parent
            If Not p Is Nothing Then
                Dim toTb As TextBox = DirectCast(p.Controls(toName), TextBox)
                If Not toTb Is Nothing Then
                    If String.IsNullOrEmpty(Trim(toTb.Text)) Then
                        toTb.Focus()
                        toTb.Text = fromTb.Text
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub grdSearchResults_GiveFeedback(sender As Object, e As GiveFeedbackEventArgs) Handles grdSearchResults.GiveFeedback
        Try
            ' For a copy effect the default drag cursors are switched off, leaving the current
            ' cursor; every other effect keeps the standard drag cursors.
            Dim useCopyCursor As Boolean = (e.Effect = DragDropEffects.Copy)
            e.UseDefaultCursors = Not useCopyCursor

        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsbSearch.Click, tsmSearch.Click
        Try
            PerformSearch()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsbClearScreen_Click(sender As Object, e As EventArgs) Handles tsbClearScreen.Click, tsmClearScreen.Click
        Try
            ClearAll()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsbExpandCollapse_Click(sender As Object, e As EventArgs) Handles tsbExpandCollapse.Click, tsmExpandCollapse.Click
        Try
            ExpandCollapseSearchPanel()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CallerForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
        Try
            ' Unsubscribing first means each closed form drops this handler; an earlier caller
            ' that is not the current CallingForm is only detached and does not close the lookup.
            RemoveHandler DirectCast(sender, Form).FormClosed, AddressOf CallerForm_FormClosed
            If sender IsNot CallingForm Then Return
            SaveCustomSettings.SaveFormSettings(Me, "")
            Me.Close()
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    Private Sub dlgStockLookup_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' This is cleared before the close reason is checked, so every closing attempt drops
            ' the callback.
            CallbackDelegate = Nothing
            If e.CloseReason <> CloseReason.UserClosing Then Return
            ' A user close is cancelled and the form is hidden, so one instance is reused across
            ' launches. Dropping the callback means the return actions reach no caller until the
            ' next launch sets a new one.
            e.Cancel = True
            Me.Hide()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsbClose.Click, tsmClose.Click
        Try
            ' Closing goes through dlgStockLookup_FormClosing, which decides between hiding and
            ' closing.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsbReturnSelected_Click(sender As Object, e As EventArgs) Handles tsbReturnSelected.Click, tsmReturnSelected.Click, csmReturnSelected.Click
        Try
            ' The single selected record is sent as a one-element array with OK; when
            ' CallbackDelegate is Nothing, Invoke throws and the catch makes the action do
            ' nothing.
            Me.CallbackDelegate.Invoke(Me, New MasterfileBroker.STOCKRecord() {GetSelectedStockItem()}, Windows.Forms.DialogResult.OK)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsbGridOutput_Click(sender As Object, e As EventArgs) Handles tsbGridOutput.Click, tsmGridOutput.Click
        Try
            grdSearchResults.OutputGrid()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shared, so one value covers every instance; the Shown handler sets it to True and nothing
    ''' here sets it back.
    ''' </summary>
    Public Shared Property LookupLaunched() As Boolean
        Get
            Return _LookupLaunched
        End Get
        Set(value As Boolean)
            _LookupLaunched = value
        End Set
    End Property

    Private Sub dlgStockLookup_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' The grid takes focus only when it already holds results from an earlier search.
            If grdSearchResults.RowCount > 0 Then
                grdSearchResults.Focus()
            End If
            LookupLaunched = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dlgStockLookup_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                Try
                    ' Enter on the form returns a row only when the grid has rows and a current
                    ' row; otherwise the key is left unhandled.
                    If grdSearchResults.RowCount <= 0 Then Return
                    If grdSearchResults.GetCurrentRow < 0 Then Return
                    tsbReturnSelected_Click(Me, EventArgs.Empty)
                    e.Handled = True
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnAddDeleteStockSiteRecord(sender As Object, e As EventArgs, rec As MasterfileBroker.STOCK_SITERecord)
        Try
            ' Re-searches only with the Byte11 permission, in the "IS" context, for the same site;
            ' CInt compares numerically, so "012" equals "12", and a non-numeric site throws into
            ' the empty catch.
            If UserSecurityManager.USERSEC_SKUPDT.Byte11 AndAlso _currCallingContext = "IS" AndAlso CInt(_currSiteNo) = CInt(rec.No) Then
                PerformSearch()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnIssueHighLowMaxChanged(sender As Object, e As EventArgs, rec As MasterfileBroker.STOCK_SITERecord)
        Try
            ' Same test as the add/delete handler, but gated by Byte12.
            If UserSecurityManager.USERSEC_SKUPDT.Byte12 AndAlso _currCallingContext = "IS" AndAlso CInt(_currSiteNo) = CInt(rec.No) Then
                PerformSearch()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnStockActivatedDeactivated(sender As Object, e As EventArgs, rec As MasterfileBroker.STOCKRecord)
        Try
            ' Any activation change re-runs the search, whatever the context or permissions.
            PerformSearch()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OnStockIncludeInCatalogChanged(sender As Object, e As EventArgs, rec As MasterfileBroker.STOCKRecord)
        Try
            ' The issues flag applies to the "IS" context and the orders flag to "SO"; other
            ' contexts never re-search here.
            If UserSecurityManager.USERSEC_SKUPDT.EnforceCatFlagForIssues AndAlso _currCallingContext = "IS" Then
                PerformSearch()
            ElseIf UserSecurityManager.USERSEC_SKUPDT.EnforceCatFlagForOrders AndAlso _currCallingContext = "SO" Then
                PerformSearch()
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class

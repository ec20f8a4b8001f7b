' Back-issue search control: it resets the search criteria, cleans up numeric entry boxes as focus
' leaves them, looks up and labels the warehouse typed in, turns the site boxes on or off from the
' site combo, and routes grid double-clicks and context-menu items to view, inspect, track, select
' and cancel actions. Records reach the grid through AddRecordToGrid, which hands them to
' DisplaySearchResults, and ClearResultsGrid raises _loadGeneration before emptying the grid.
' CurrWH holds the last warehouse record looked up and lets a repeated number skip the server
' call. A right-click is handled in two steps: MouseDown makes the clicked row current, then
' MouseUp opens the context menu.
Option Strict Off
Option Explicit On

Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORControls = TELTANORSystem.GUI.Controls


Partial Public Class ucBackIssueSearch
    Inherits System.Windows.Forms.UserControl

#Region "Private Routines"

    ''' <summary>
    ''' Clears every TELTANORTextBox on the host form, then fills in the warehouse and fiscal-year
    ''' defaults, sets the show-all or show-selected radio, clears dates and focuses the first
    ''' editable key box; if the control is not yet on a form, nothing happens.
    ''' </summary>
    Public Sub ClearSearchPanel(ByVal resetCollapsedSearchArea As Boolean)
        Dim hostForm As Form = Me.FindForm
        If hostForm IsNot Nothing Then
            Dim allControls As ArrayList = getAllControlsOnForm(hostForm)
            If allControls IsNot Nothing Then
                For Each c As Object In allControls
                    ' This is an exact type match over the whole parent form, not just this panel,
                    ' so subclasses of TELTANORTextBox are not cleared.
                    If c.GetType Is GetType(TELTANORControls.TELTANORTextBox) Then
                        CType(c, TELTANORControls.TELTANORTextBox).Clear()
                    End If
                Next

                If resetCollapsedSearchArea Then
                    ' The toolbar image is compared by reference; only when it is the down image
                    ' is the panel treated as collapsed and expanded, so an open panel stays open.
                    If EntryPoint._mainForm.tsbExpandCollapse.Image Is frmMain._downImage Then
                        ExpandCollapseSearchPanel()
                    End If
                End If

                ' default warehouse from the GP, if any
                Me.txtWarehouse.Text = CType(__GlobalWarehouse.Value, Databases.STRSYS.WAREHOUSE).No
                Me.txtFY.Text = TELTANORClass.UserYear

                ' The radio choice follows the user's security filter, not the user's last choice
                ' on screen.
                If UserSecurityManager.USERSEC_BIUPDT.SearchFilter = UserSecurityManager.USERSEC_BIUPDT.BISearchFilter.ShowAllBackIssues Then
                    Me.rbShowAll.Checked = True
                Else
                    Me.rbShowSelected.Checked = True
                End If

                ' Dates are cleared across the whole host form, after the defaults are set.
                ClearDatesOnForm(hostForm)
                ' Focus goes to the warehouse box if it can be edited, else to the year box, the
                ' same order StartUpControl uses.
                If Me.txtWarehouse.Editable Then
                    Me.txtWarehouse.Focus()
                Else
                    If Me.txtFY.Editable Then Me.txtFY.Focus()
                End If

            End If
        End If


    End Sub

    ''' <summary>
    ''' Unlike ClearSearchPanel, this returns txtFY even when txtFY is not editable.
    ''' </summary>
    ReadOnly Property StartUpControl() As Control
        Get
            If Me.txtWarehouse.Editable Then
                Return Me.txtWarehouse
            Else
                Return Me.txtFY
            End If
        End Get
    End Property

    Friend Sub ClearResultsGrid()
        ' Every clear raises _loadGeneration by one before the grid is emptied, so the count
        ' tracks how many times the results have been reset.
        _loadGeneration += 1
        grdSearchResults.ClearGrid()
    End Sub

    Private _loadGeneration As Integer

    ''' <summary>
    ''' Resets the criteria, including the collapse state, and then the results.
    ''' </summary>
    Public Sub ClearAll()
        ClearSearchPanel(True)
        ClearResultsGrid()
    End Sub
    ''' <summary>
    ''' A single record is wrapped in a one-element array so single and batch adds share
    ''' DisplaySearchResults with the same False argument; a Nothing record adds nothing.
    ''' </summary>
    Public Sub AddRecordToGrid(ByVal mfrb As MasterfileBroker.BACK_ISSUERecord)
        If mfrb IsNot Nothing Then
            Dim arr(0) As MasterfileBroker.BACK_ISSUERecord
            arr(0) = mfrb
            DisplaySearchResults(arr, False)
        End If
    End Sub
    ''' <summary>
    ''' A Nothing array is ignored, but an empty array is still passed on.
    ''' </summary>
    Public Sub AddRecordToGrid(ByVal mfrb() As MasterfileBroker.BACK_ISSUERecord)
        If mfrb IsNot Nothing Then
            DisplaySearchResults(mfrb, False)
        End If
    End Sub

    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        ' Row index -1 is the column header row, so only data rows open the record in view mode.
        If e.RowIndex <> -1 Then
            ShowSelectedRecord(ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.VIEW)
        End If
    End Sub


    Private Sub tsmViewStock_Click(sender As Object, e As System.EventArgs) Handles tsmInspect.Click
        InspectStockItem(sender, e)
    End Sub

    Private Sub tsmTrack_Click(sender As Object, e As System.EventArgs) Handles tsmTrack.Click
        TrackStockItem(sender, e)
    End Sub

    Private Sub tsmOnlineSelectBI_Click(sender As Object, e As System.EventArgs) Handles tsmOnlineSelectBI.Click
        LaunchSelectBIScreen(sender, e)
    End Sub

    Private Sub tsmCancelOutstandingBI_Click(sender As Object, e As System.EventArgs) Handles tsmCancelOutstandingBI.Click
        LaunchCancelScreen(sender, e)
    End Sub

    Private Sub grdSearchResults_MouseUp(sender As Object, e As MouseEventArgs) Handles grdSearchResults.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            ' The menu opens only over a cell in a data row; right-clicks on headers or empty grid
            ' space show nothing.
            If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.RowIndex >= 0 Then
                Me.cmsContext1.Show(Me.grdSearchResults, New System.Drawing.Point(e.X, e.Y))
            End If
        End If
    End Sub

    Private Sub grdSearchResults_MouseDown(sender As Object, e As MouseEventArgs) Handles grdSearchResults.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim hti As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.RowIndex >= 0 Then
                Try
                    ' A failure to move to the row is swallowed so a right-click never raises an
                    ' error.
                    grdSearchResults.GoToRow(hti.RowIndex)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' This one handler serves every numeric box. When the sender is a TELTANORTextBox, only that
    ''' box is checked. Any other sender re-checks the warehouse, year, issue, stock and site boxes
    ''' together.
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
            Handles txtFY.Validating, txtWarehouse.Validating, txtIssueNoFrom.Validating, txtIssueNoTo.Validating, txtIssueLineNo.Validating, txtStockNo_1.Validating,
                txtStockNo_2.Validating, txtStockNo_3.Validating, txtStockNo_4.Validating, txtStockNo_5.Validating, txtStockNo_6.Validating, txtStockNo_7.Validating,
                txtStockNo_8.Validating, txtStockNo_9.Validating, txtStockNo_10.Validating, txtSite_1.Validating, txtSite_2.Validating, txtSite_3.Validating, txtSite_4.Validating, txtSite_5.Validating,
                txtSite_6.Validating, txtSite_7.Validating, txtSite_8.Validating, txtSite_9.Validating, txtSite_10.Validating

        ' Any error in the checks below is swallowed and e.Cancel is never set, so validation
        ' never holds focus in a box.
        Try
            If sender Is Nothing Then Exit Sub

            ' This is an exact type match; a subclass of TELTANORTextBox or any other sender falls
            ' to the branch that checks every box.
            If sender.GetType Is GetType(TELTANORControls.TELTANORTextBox) Then

                Dim tb As TELTANORControls.TELTANORTextBox = CType(sender, TELTANORControls.TELTANORTextBox)

                'This should never happen, but just in case....
                If Not tb.Editable Then Exit Sub

                Dim txt As String = Trim(tb.Text)
                ' The text is trimmed first, so " 42 " goes on as "42" with the box's MaxLength,
                ' while blank or non-numeric text such as "abc" empties the box.
                If String.IsNullOrEmpty(txt) OrElse Not IsNumeric(txt) Then    ' Guard non-numeric data
                    tb.Clear()
                Else
                    tb.Text = GetFormattedNumericValue(txt, 0, tb.MaxLength, False)
                End If

                ' Only the numbered stock and site boxes have an underscore in their names, so
                ' only they go on to ShuffleCodes with their group box and a count of 10; TryCast
                ' gives Nothing if the parent is not a GroupBox.
                If tb.Name.Contains("_") Then VirtualReportForm.ShuffleCodes(TryCast(tb.Parent, GroupBox), tb.Name, 10)

            Else

                Dim txt As String = Nothing
                Dim tb As TELTANORControls.TELTANORTextBox = Nothing

                ' This branch runs the same trim, check and format on each fixed box in turn and
                ' skips boxes that cannot be edited; no ShuffleCodes call is made here.
                tb = Me.txtWarehouse
                If tb.Editable Then
                    txt = Trim(tb.Text)
                    If String.IsNullOrEmpty(txt) OrElse Not IsNumeric(txt) Then    ' Guard non-numeric data
                        tb.Clear()
                    Else
                        tb.Text = GetFormattedNumericValue(txt, 0, tb.MaxLength, False)
                    End If
                End If

                tb = Me.txtFY
                If tb.Editable Then
                    txt = Trim(tb.Text)
                    If String.IsNullOrEmpty(txt) OrElse Not IsNumeric(txt) Then    ' Guard non-numeric data
                        tb.Clear()
                    Else
                        tb.Text = GetFormattedNumericValue(txt, 0, tb.MaxLength, False)
                    End If
                End If

                tb = Me.txtIssueLineNo
                If tb.Editable Then
                    txt = Trim(tb.Text)
                    If String.IsNullOrEmpty(txt) OrElse Not IsNumeric(txt) Then    ' Guard non-numeric data
                        tb.Clear()
                    Else
                        tb.Text = GetFormattedNumericValue(txt, 0, tb.MaxLength, False)
                    End If
                End If

                tb = Me.txtIssueNoFrom
                If tb.Editable Then
                    txt = Trim(tb.Text)
                    If String.IsNullOrEmpty(txt) OrElse Not IsNumeric(txt) Then    ' Guard non-numeric data
                        tb.Clear()
                    Else
                        tb.Text = GetFormattedNumericValue(txt, 0, tb.MaxLength, False)
                    End If
                End If

                tb = Me.txtIssueNoTo
                If tb.Editable Then
                    txt = Trim(tb.Text)
                    If String.IsNullOrEmpty(txt) OrElse Not IsNumeric(txt) Then    ' Guard non-numeric data
                        tb.Clear()
                    Else
                        tb.Text = GetFormattedNumericValue(txt, 0, tb.MaxLength, False)
                    End If
                End If

                ' Boxes are found by name, so n = 3 fetches txtStockNo_3 and txtSite_3; a name
                ' that is not found gives Nothing, and the error that follows ends the remaining
                ' checks through the outer Catch.
                For n As Integer = 1 To 10 ' up to 10 stock and site parts
                    tb = CType(Me.grpStockNo.Controls("txtStockNo_" & n.ToString), TELTANORControls.TELTANORTextBox)
                    If tb.Editable Then
                        txt = Trim(tb.Text)
                        If String.IsNullOrEmpty(txt) OrElse Not IsNumeric(txt) Then    ' Guard non-numeric data
                            tb.Clear()
                        Else
                            tb.Text = GetFormattedNumericValue(txt, 0, tb.MaxLength, False)
                        End If
                    End If

                    tb = CType(Me.grpSite.Controls("txtSite_" & n.ToString), TELTANORControls.TELTANORTextBox)
                    If tb.Editable Then
                        txt = Trim(tb.Text)
                        If String.IsNullOrEmpty(txt) OrElse Not IsNumeric(txt) Then    ' Guard non-numeric data
                            tb.Clear()
                        Else
                            tb.Text = GetFormattedNumericValue(txt, 0, tb.MaxLength, False)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            ' do nothing
        End Try

    End Sub

    ''' <summary>
    ''' This handler runs for both boxes but returns at once for txtFY, so only a change in the
    ''' warehouse box triggers a lookup.
    ''' </summary>
    Private Sub HandleWarehouseValidation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWarehouse.Validated, txtFY.Validated
        If sender Is txtFY Then Exit Sub

        Dim whID As String = txtWarehouse.Text
        Dim validColor As Color = Color.Blue
        Dim invalidColor As Color = Color.Maroon

        If Not String.IsNullOrEmpty(whID) Then
            Dim WH As MasterfileBroker.WAREHOUSERecord = Nothing
            ' If the typed text equals the cached warehouse number, the server call is skipped and
            ' the label is left as it is.
            If Me.CurrWH IsNot Nothing AndAlso Me.CurrWH.WhNo = whID Then
                Exit Sub
            Else
                ' The lookup pairs the global district number with the typed warehouse number.
                WH = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, whID))
            End If
            If WH IsNot Nothing Then
                ' A warehouse that is found is cached in CurrWH either way; only an accessible one
                ' is marked IsAccessible and shows its abbreviated name in blue.
                If GlobalServerCalls.IsWarehouseAccessible(WH.WhNo) Then
                    WH.IsAccessible = True
                    Me.CurrWH = WH
                    With lblWHName
                        .ForeColor = validColor
                        .Text = Trim(CType(WH.Value, Databases.STRSYS.WAREHOUSE).NameAbbr)
                        .Tag = WH
                    End With
                Else
                    Me.CurrWH = WH
                    With lblWHName
                        .ForeColor = invalidColor
                        .Text = "<INACCESSIBLE>"
                        .Tag = WH
                    End With
                End If
            Else
                ' When no record is found, the cache is dropped, so typing the same number again
                ' triggers a fresh lookup.
                With lblWHName
                    .ForeColor = invalidColor
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                    Me.CurrWH = Nothing
                End With
            End If
        Else
            ' An empty warehouse box is shown the same way as an undefined warehouse and also
            ' drops the cache.
            With lblWHName
                .ForeColor = invalidColor
                .Text = "<WH NOT DEFINED>"
                .Tag = Nothing
                Me.CurrWH = Nothing
            End With
        End If

    End Sub

    Private Sub cmbSiteSelection_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbSiteSelection.SelectedIndexChanged
        Try
            Dim ccb As TELTANORControls.TELTANORComboBox = TryCast(sender, TELTANORControls.TELTANORComboBox)
            If ccb IsNot Nothing Then
                ' Index 2 disables the site boxes, and every other index enables them.
                Dim isEnabled As Boolean = ccb.SelectedIndex <> 2
                With Me.grpSite
                    For Each ctrl As Control In .Controls
                        If ctrl.GetType Is GetType(TELTANORControls.TELTANORTextBox) Then
                            With CType(ctrl, TELTANORControls.TELTANORTextBox)
                                .Editable = isEnabled
                                .TabStop = .Editable
                                ' A box that cannot be edited also loses its tab stop and is
                                ' cleared, so no site value stays hidden in a disabled box.
                                If Not .Editable Then .Clear()
                            End With
                        End If
                    Next
                End With
            End If
        Catch ex As Exception
            ' do nothing
        End Try
    End Sub

#End Region

End Class

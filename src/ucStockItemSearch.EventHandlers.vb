' Event handlers and startup logic for a stock item search control, built around a results grid
' whose rows carry a stock record in their Tag. Startup sets up the grid, the criteria fields and
' the selection lists. Grid mouse and key events then open the selected record, start a drag of
' the row's record, or select the clicked row and show the inspect/track context menu. Numeric
' criteria boxes are reformatted when they validate. Pressing Enter in a "From" box copies its
' value into the matching "To" box when that box is empty.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass

Partial Public Class ucStockItemSearch
    Inherits System.Windows.Forms.UserControl

#Region "Declarations"

#End Region

#Region "Methods"


    ''' <summary>
    ''' Reads the record from the current row's Tag with TryCast, so a Tag that is not a stock
    ''' record gives Nothing, and that Nothing is still passed on to LaunchStockTracking. The
    ''' context menu's Track item calls this method.
    ''' </summary>
    Public Sub TrackStockItem(sender As Object, e As EventArgs)
        If grdSearchResults.CurrentRow IsNot Nothing Then
            Dim stockToTrack As MasterfileBroker.STOCKRecord = TryCast(grdSearchResults.CurrentRow.Tag,
                                                                       MasterfileBroker.STOCKRecord)
            GlobalServerCalls.LaunchStockTracking(EntryPoint._mainForm, stockToTrack)
        End If
    End Sub

    Public Sub PerformStartupChores()
        'set the location to save some parts of the grid
        grdSearchResults.FileSaveLocation = TELTANORPathDataQCCUser & "\temp\"

        ' Any exception from changing the date picker style is swallowed, so the rest of the
        ' startup steps still run.
        Try
            'change date picker to combo boxes (they're easier and faster to set than the date pickers with date popups)
            ChangeDatePickerStyle(Me, TELTANOREnumerations.TELTANORDatePickerStyle.Combo)

        Catch ex As Exception
            'should never hit
        End Try

        ' IIf evaluates both branches and returns an Object that is converted to Integer. When
        ' __IsQDBI is True the limit is 8, otherwise 4. The three "by" boxes below all share this
        ' one limit.
        Dim reqdTextSize As Integer = IIf(__IsQDBI = True, 8, 4)
        txtAddedBy.MaxLength = reqdTextSize
        txtLastChangedBy.MaxLength = reqdTextSize
        txtLastUsedBy.MaxLength = reqdTextSize

        ' initialize inspect / track images
        csmInspectStock.Image = _imageInspectStock
        ' The inspect and track menu items get their images here, before the menu can first be
        ' shown from the MouseUp handler.
        csmTrackStock.Image = _imageTrackStock

        ' initialize selection lists
        PopulateStatus()
        PopulateCatFlags()

        ' initialize combobox indicies
        CurrDist = UserDiNo
        ' The current district is set from the user's district before EnableDisableDistFYChange
        ' runs.
        EnableDisableDistFYChange()

        ' set the window state / size
        EntryPoint._mainForm.tsbExpandCollapse.Image = frmMain._upImage
        ' Kept in step with the main form's expand/collapse button image set on the line above.
        LastExpandCollapseImage = frmMain._upImage

        ' Initially clear the search criteria
        ClearAll()

        ' Allow resizing to show all info in the grid
        grdSearchResults.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        ' Moves the column at index 52 to display position 6. This needs the grid to have at least
        ' 53 columns, or the indexer throws.
        grdSearchResults.Columns(52).DisplayIndex = 6
    End Sub

    Private Sub btnCollapse_Click(sender As Object, e As EventArgs)
        ' Click event used to collapse the group box
        ExpandCollapseSearchPanel()
    End Sub

    Private Sub grdSearchResults_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) _
        Handles grdSearchResults.CellDoubleClick
        ' A RowIndex of -1 is the column header row, so double-clicking a header does not open a
        ' record.
        If e.RowIndex <> -1 Then
            ShowSelectedRecord(TELTANOREnumerations.DATA_FORM_MODE.View)
        End If
    End Sub

    Private Sub grdSearchResults_MouseDown(sender As Object, e As MouseEventArgs) _
        Handles grdSearchResults.MouseDown
        Try
            If e.Button = MouseButtons.Left Then

                ' This check runs before any drag starts, so when it returns True the left click
                ' never begins a drag.
                If (ShouldLaunchStockMaintenanceOnDoubleClick()) Then
                    Return
                End If

                Dim hitTestInfo As DataGridView.HitTestInfo
                hitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
                ' A negative row index means the click hit a header or empty space, so no drag
                ' starts.
                If hitTestInfo.RowIndex >= 0 Then
                    Dim stock As MasterfileBroker.STOCKRecord =
                            TryCast(grdSearchResults.Rows(hitTestInfo.RowIndex).Tag, MasterfileBroker.STOCKRecord)
                    If stock IsNot Nothing Then
                        ' The stock record object itself is the drag data, offered as a Copy. Rows
                        ' whose Tag holds no stock record cannot be dragged.
                        grdSearchResults.DoDragDrop(stock, DragDropEffects.Copy)
                    End If
                End If

            ElseIf (e.Button = MouseButtons.Right) Then
                Dim hitTestInfo As DataGridView.HitTestInfo
                hitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
                ' Only a right click on a data cell moves to that row, which happens on MouseDown,
                ' before MouseUp opens the context menu.
                If hitTestInfo.Type = DataGridViewHitTestType.Cell AndAlso hitTestInfo.RowIndex >= 0 Then
                    Try
                        grdSearchResults.GoToRow(hitTestInfo.RowIndex)
                    Catch ex As Exception
                        'Suppress any errors here
                    End Try
                End If
            End If

        Catch ex As Exception
            'Suppress any errors
        End Try
    End Sub

    Private Sub grdSearchResults_MouseUp(sender As Object, e As MouseEventArgs) _
        Handles grdSearchResults.MouseUp
        ' The context menu is opened on MouseUp, and only for a data cell, so right clicks on
        ' headers or empty grid area show nothing.
        If e.Button = MouseButtons.Right Then
            Dim hitTestInfo As DataGridView.HitTestInfo
            hitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            If hitTestInfo.Type = DataGridViewHitTestType.Cell AndAlso hitTestInfo.RowIndex >= 0 Then
                ' The point is in the grid's own client coordinates because the grid is passed as
                ' the menu's owner control.
                cmsContext1.Show(grdSearchResults, New Point(e.X, e.Y))
            End If
        End If
    End Sub

    Private Sub grdSearchResults_KeyUp(sender As Object, e As KeyEventArgs) _
        Handles grdSearchResults.KeyUp
        Try
            ' Ctrl+Enter opens the current row in view mode. And evaluates both tests, with no
            ' short-circuit.
            If e.Control = True And e.KeyCode = Keys.Enter Then
                ' A negative current row index means no row is current, and then the key is left
                ' unhandled.
                If grdSearchResults.GetCurrentRow() >= 0 Then
                    e.Handled = True
                    ShowSelectedRecord(TELTANOREnumerations.DATA_FORM_MODE.View)
                End If
            End If
        Catch ex As Exception
            ' Errors are shown on the main form's status display instead of being rethrown.
            EntryPoint._mainForm.DisplayStatus(ex.Message)
        End Try
    End Sub

    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
        Handles _
        txtStockNoFrom_1.Validating,
        txtStockNoFrom_2.Validating,
        txtStockNoFrom_3.Validating,
        txtStockNoFrom_4.Validating,
        txtStockNoFrom_5.Validating,
        txtStockNoTo_1.Validating,
        txtStockNoTo_2.Validating,
        txtStockNoTo_3.Validating,
        txtStockNoTo_4.Validating,
        txtStockNoTo_5.Validating,
        txtStockClassFrom_1.Validating,
        txtStockClassFrom_2.Validating,
        txtStockClassFrom_3.Validating,
        txtStockClassFrom_4.Validating,
        txtStockClassFrom_5.Validating,
        txtStockClassTo_1.Validating,
        txtStockClassTo_2.Validating,
        txtStockClassTo_3.Validating,
        txtStockClassTo_4.Validating,
        txtStockClassTo_5.Validating,
        txtLastVendorNo.Validating,
        txtLastPONo.Validating,
        txtCUPTo.Validating,
        txtAUPTo.Validating,
        txtCUPFrom.Validating,
        txtAUPFrom.Validating,
        txtWarehouse.Validating,
        txtFY.Validating


        If sender IsNot Nothing Then
            ' The handled controls must all be TELTANORTextBox, or this cast throws.
            Dim textBox As TELTANORSystem.GUI.Controls.TELTANORTextBox = CType(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
            ' Input that is empty or only whitespace is cleared to an empty string and skips
            ' formatting.
            If String.IsNullOrEmpty(Trim(textBox.Text)) Then
                textBox.Clear()

                Exit Sub
            End If

            ' The choice is made by control name: boxes whose names contain "AUP" or "CUP" are
            ' formatted with 4 decimal places, and every other box gets 0. Both are limited to the
            ' box's own MaxLength.
            If textBox.Name.Contains("AUP") OrElse textBox.Name.Contains("CUP") Then
                textBox.Text = GetFormattedNumericValue(textBox.Text, 4, textBox.MaxLength, False)
            Else
                textBox.Text = GetFormattedNumericValue(textBox.Text, 0, textBox.MaxLength, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This method has no Handles clause, and it casts the sender to the custom combo box type, so
    ''' it may only be attached to such combos.
    ''' </summary>
    Private Sub DistFYSelectionChanged(sender As Object, e As EventArgs)
        If sender IsNot Nothing Then
            Dim targetCombo As TELTANORSystem.GUI.Controls.TELTANORComboBox _
                    = CType(sender, TELTANORSystem.GUI.Controls.TELTANORComboBox)

            If targetCombo.Name.Contains("FY") Then
            End If

        End If
    End Sub

    ''' <summary>
    ''' The context menu item routes to the shared InspectStockItem method with the same arguments.
    ''' </summary>
    Private Sub csmInspectStock_Click(sender As Object, e As EventArgs) Handles csmInspectStock.Click
        InspectStockItem(sender, e)
    End Sub

    Private Sub csmTrackStock_Click(sender As Object, e As EventArgs) Handles csmTrackStock.Click
        TrackStockItem(sender, e)
    End Sub

    ''' <summary>
    ''' When Enter is pressed, the partner box's name is built by replacing "From_" with "To_", so
    ''' txtStockNoFrom_3 pairs with txtStockNoTo_3 and txtWHLocatorFrom_10 with txtWHLocatorTo_10.
    ''' The partner is looked up by that name among the sender's parent's controls only.
    ''' </summary>
    Private Sub txtStockNoFrom_1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtStockNoFrom_1.KeyDown,
                                                                                      txtStockNoFrom_2.KeyDown,
                                                                                      txtStockNoFrom_3.KeyDown,
                                                                                      txtStockNoFrom_4.KeyDown,
                                                                                      txtStockNoFrom_5.KeyDown,
                                                                                      txtWHLocatorFrom_1.KeyDown,
                                                                                      txtWHLocatorFrom_2.KeyDown,
                                                                                      txtWHLocatorFrom_3.KeyDown,
                                                                                      txtWHLocatorFrom_4.KeyDown,
                                                                                      txtWHLocatorFrom_5.KeyDown,
                                                                                      txtWHLocatorFrom_6.KeyDown,
                                                                                      txtWHLocatorFrom_7.KeyDown,
                                                                                      txtWHLocatorFrom_8.KeyDown,
                                                                                      txtWHLocatorFrom_9.KeyDown,
                                                                                      txtWHLocatorFrom_10.KeyDown,
                                                                                      txtStockClassFrom_1.KeyDown,
                                                                                      txtStockClassFrom_2.KeyDown,
                                                                                      txtStockClassFrom_3.KeyDown,
                                                                                      txtStockClassFrom_4.KeyDown,
                                                                                      txtStockClassFrom_5.KeyDown
        Try
            If e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Enter Then Exit Sub

            Dim targetTB As TextBox = CType(sender, TextBox)

            Dim targetName As String = targetTB.Name.Replace("From_", "To_")
            Dim pnl As Control = targetTB.Parent

            If pnl Is Nothing Then Exit Sub

            ' If the parent has no control with the built name, the lookup gives Nothing and the
            ' handler exits.
            Dim partnerTB As TextBox = CType(pnl.Controls(targetName), TextBox)
            If partnerTB Is Nothing Then Exit Sub

            ' A "To" value the user has already typed is kept. Focus moves to the partner box only
            ' when it was empty.
            If String.IsNullOrEmpty(Trim(partnerTB.Text)) Then
                partnerTB.Focus()
                partnerTB.Text = targetTB.Text
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtAUPFrom_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAUPFrom.KeyDown,
                                                                                txtCUPFrom.KeyDown
        Try
            If e.KeyCode <> Keys.Enter AndAlso e.KeyCode <> Keys.Enter Then Exit Sub

            Dim targetTB As TextBox = CType(sender, TextBox)

            ' Here the replacement has no underscore, matching these names: txtAUPFrom pairs with
            ' txtAUPTo and txtCUPFrom with txtCUPTo.
            Dim targetName As String = targetTB.Name.Replace("From", "To")
            Dim pnl As Control = targetTB.Parent

            If pnl Is Nothing Then Exit Sub

            Dim partnerTB As TextBox = CType(pnl.Controls(targetName), TextBox)
            If partnerTB Is Nothing Then Exit Sub

            If String.IsNullOrEmpty(Trim(partnerTB.Text)) Then
                partnerTB.Focus()
                partnerTB.Text = targetTB.Text
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The field order and types follow the Win32 ICONINFO layout: the icon/cursor flag, the
    ''' hotspot coordinates, then the mask and color bitmap handles.
    ''' </summary>
    Public Structure IconInfo
        Public fIcon As Boolean
        Public xHotspot As Int32
        Public yHotspot As Int32
        Public hbmMask As IntPtr
        Public hbmColor As IntPtr
    End Structure

    ''' <summary>
    ''' During a Copy drag, which is the only effect the grid's MouseDown offers, default cursors
    ''' are turned off, so the framework does not replace the current cursor. Any other effect keeps
    ''' the default drag cursors.
    ''' </summary>
    Private Sub grdSearchResults_GiveFeedback(sender As Object, e As System.Windows.Forms.GiveFeedbackEventArgs) Handles grdSearchResults.GiveFeedback
        Try
            Dim bCopy = (e.Effect = DragDropEffects.Copy)
            e.UseDefaultCursors = Not (bCopy)

        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class

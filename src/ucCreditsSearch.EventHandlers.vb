' Drives a credits search screen: it resolves a warehouse, fiscal year and issue number into one
' issue, fills the header labels from it, and lists its item lines in grdSearchResults and the
' selected item's credit records in grdCredits. Warehouse validation stores the warehouse record
' in lblWHName.Tag, and the issue lookup refuses to run without it. Fiscal year and warehouse
' changes re-run the lookup at once, but the issue number box only does so after Tab, which
' PreviewKeyDown records in TabPressedOnIssueNo. The _respondToIssueItemSelectionOnGrid flag keeps
' RowEnter from loading credits while the items grid is being rebuilt. Right-clicking a credit row
' opens a menu for changing that credit's description.
Imports CSSDistrict = TELTANORSystem.ConstantsAndStructures.TELTANORDistrict
Imports CSSEnum = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Imports TELTANORDatabases = TELTANORSystem.Databases
Imports QSSSTRSYS = TELTANORSystem.Databases.STRSYS

Imports TELTANORReflectionServices = TELTANORSystem.ReflectionServices


Partial Public Class ucCreditsSearch
    Inherits System.Windows.Forms.UserControl


#Region "IssueItem Event Handlers"

    ''' <summary>
    ''' Shows the context menu only when the right button is released over a data cell, so column
    ''' headers (row -1) and empty grid space are ignored.
    ''' </summary>
    Private Sub grdCredits_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdCredits.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ht As DataGridView.HitTestInfo = grdCredits.HitTest(e.X, e.Y)
            If (ht.Type = DataGridViewHitTestType.Cell AndAlso ht.RowIndex >= 0) Then
                cmsContext2.Show(grdCredits, New Point(e.X, e.Y))
            End If
        End If
    End Sub 'grdCredits_MouseUp

    ''' <summary>
    ''' A right-click over a data cell moves the grid to that row through GoToRow. Any exception
    ''' from that call is swallowed, so a right-click never raises an error.
    ''' </summary>
    Private Sub grdSearchResults_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ht As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            If (ht.Type = DataGridViewHitTestType.Cell AndAlso ht.RowIndex >= 0) Then
                Try
                    grdSearchResults.GoToRow(ht.RowIndex)
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub 'grdSearchResults_MouseDown
    ''' <summary>
    ''' This runs on MouseDown, before grdCredits_MouseUp opens the menu, so the move to the clicked
    ''' row is attempted before tsmChangeDescription_Click reads grdCredits.CurrentRow.
    ''' </summary>
    Private Sub grdCredits_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdCredits.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ht As DataGridView.HitTestInfo = grdCredits.HitTest(e.X, e.Y)
            If (ht.Type = DataGridViewHitTestType.Cell AndAlso
                ht.RowIndex >= 0) Then
                Try
                    grdCredits.GoToRow(ht.RowIndex)
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub
    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        ' Row -1 is the header row, so double-clicking a column header does not open the
        ' query-only view.
        If e.RowIndex <> -1 Then ShowSelectedRecord(sender, New System.EventArgs, CSSEnum.DATA_FORM_MODE.DFM_QUERY_ONLY_MODE, True)
    End Sub 'grdSearchResults_CellDoubleClick

#Region "Header Search Control Validation"

    ''' <summary>
    ''' A shared Validating handler for three boxes. The numeric check may cancel e, but the
    ''' warehouse lookup below runs whether or not it did.
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFY.Validating, txtIssueNo.Validating, txtWH.Validating
        If sender Is Nothing Then Return
        VirtualReportForm.ValidateNumericValues(sender, e)
        ' Either outcome sets lblWHName.Tag: the warehouse record when found, Nothing when the
        ' text is empty or unknown. HandleIssueNoValidation tests that Tag before it queries any
        ' issue.
        If sender Is txtWH Then
            Dim _OK As Color = Color.Blue
            Dim _ERROR As Color = Color.Maroon

            Const LABEL_NOF_FOUND As String = "<WH NOT DEFINED>"

            Dim strWH As String = txtWH.Text
            If Not String.IsNullOrEmpty(strWH) Then
                ' The lookup is keyed by the global district number plus the typed code, and
                ' Nothing means no such warehouse.
                Dim ThisRecord As MasterfileBroker.WAREHOUSERecord = MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, strWH))
                If Not ThisRecord Is Nothing Then
                    With lblWHName
                        .ForeColor = _OK
                        ' The whole record is kept in Tag so the issue lookup can attach it to the
                        ' issue without fetching it again.
                        .Text = Trim(CType(ThisRecord.Value, QSSSTRSYS.WAREHOUSE).NameAbbr)
                        .Tag = ThisRecord
                    End With 'lblWHName
                Else
                    With lblWHName
                        .ForeColor = _ERROR
                        .Text = LABEL_NOF_FOUND
                        .Tag = Nothing
                    End With 'lblWHName
                End If
            Else
                With lblWHName
                    .ForeColor = _ERROR
                    .Text = LABEL_NOF_FOUND
                    .Tag = Nothing
                End With 'lblWHName
            End If

        End If
    End Sub 'HandleNumericFieldsValidating

    ''' <summary>
    ''' Re-runs the issue lookup once the fiscal year is accepted. Because sender here is txtFY, the
    ''' Tab check in HandleIssueNoValidation does not apply.
    ''' </summary>
    Private Sub HandleFYValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.Validated
        HandleIssueNoValidation(sender, e)
    End Sub 'HandleFYValidation

    ''' <summary>
    ''' Repeats the warehouse resolution after validation so lblWHName.Tag matches the final text,
    ''' then re-runs the issue lookup.
    ''' </summary>
    Private Sub HandleWarehouseValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWH.Validated
        Dim strWH As String = txtWH.Text
        Dim _OK As Color = Color.Blue
        Dim _ERROR As Color = Color.Maroon
        If Not String.IsNullOrEmpty(strWH) Then
            Dim ThisRecord As MasterfileBroker.WAREHOUSERecord = MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, strWH))
            If Not ThisRecord Is Nothing Then
                With lblWHName
                    .ForeColor = _OK
                    .Text = Trim(CType(ThisRecord.Value, QSSSTRSYS.WAREHOUSE).NameAbbr)
                    .Tag = ThisRecord
                End With 'lblWHName
            Else
                With lblWHName
                    .ForeColor = _ERROR
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                End With 'lblWHName
            End If
        Else
            With lblWHName
                .ForeColor = _ERROR
                .Text = "<WH NOT DEFINED>"
                .Tag = Nothing
            End With 'lblWHName
        End If
        ' This must come after the label update, because the lookup returns early when
        ' lblWHName.Tag is Nothing.
        HandleIssueNoValidation(sender, e)
    End Sub 'HandleWarehouseValidation

    ''' <summary>
    ''' Loads the issue for the current warehouse, fiscal year and issue number. It then fills the
    ''' header labels and the items grid, or marks the description label with an error when any
    ''' input is missing or the issue is not found.
    ''' </summary>
    Public Sub HandleIssueNoValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIssueNo.Validated
        Try
            ' When the issue number box raises this event, the lookup runs only if Tab caused the
            ' exit. The flag is then reset, so each later exit needs its own Tab. Enter is handled
            ' separately through PerformSearch.
            If sender Is txtIssueNo AndAlso Not TabPressedOnIssueNo Then Return
            TabPressedOnIssueNo = False
        Catch ex As Exception

        End Try
        Dim _OK As Color = Color.Black
        Dim _ERROR As Color = Color.Maroon

        Const LABEL_NOT_FOUND As String = "<ISSUE NOT ON FILE>"
        Dim _BOLD As Font = lblSiteNo.Font
        Dim _PLAIN As Font = lblWHName.Font

        ' RowEnter is disabled for the whole rebuild and only turned back on at the successful
        ' end. After any early return, selecting an item row does not load credits until a later
        ' lookup succeeds.
        _respondToIssueItemSelectionOnGrid = False

        'Initialize the display
        ClearResultsGrid()
        ' Cleared before any check, so a failed lookup never leaves the previous issue current.
        CurrIssueRecord = Nothing

        ' A Nothing Tag means the warehouse text was empty or not on file.
        If lblWHName.Tag Is Nothing Then
            'Invalid warehouse. Can't retrieve any issue from the database
            With lblOrderDescription
                .ForeColor = _ERROR
                .Font = New Font(.Font, FontStyle.Bold)
                .Text = LABEL_NOT_FOUND
                .Tag = Nothing
            End With 'lblOrderDescription
            Return
        End If

        Dim strWH As String = txtWH.Text
        Dim strFY As String = txtFY.Text
        Dim strIssueNo As String = txtIssueNo.Text

        ' The fiscal year is checked only for emptiness here. The warehouse was checked through
        ' its Tag, and an empty issue number is handled by the final Else.
        If String.IsNullOrEmpty(strFY) Then
            'We can't proceed if we don't have a valid fiscal year number.
            With lblOrderDescription
                .ForeColor = _ERROR
                .Font = New Font(.Font, FontStyle.Bold)
                .Text = LABEL_NOT_FOUND
                .Tag = Nothing
            End With 'lblOrderDescription
            Return
        End If

        If Not String.IsNullOrEmpty(strIssueNo) Then
            ' The same parameter object is reused for both the header query and the item query.
            Dim AllParms As New MasterfileBroker.MasterfileGetParms.IssueHeaderAndDetailGetParms(__GlobalDistrict.DistNo, strWH, strFY, strIssueNo)
            Dim issueRecords As MasterfileBroker.ISSUERecord() = MasterfileBroker.GetIssueHeaderRecords(_MySocketProxy, AllParms)
            If Not issueRecords Is Nothing Then
                ' Only the first returned record is used. A Nothing array takes the not-on-file
                ' branch below.
                CurrIssueRecord = issueRecords(0)
                If CurrIssueRecord Is Nothing Then
                    DisplayStatusInMainForm("Issue No not on file")
                    Return
                End If
                DisplayStatusInMainForm("Retrieving issue details. Please wait...")

                'Attach the retrieved Related records
                CurrIssueRecord.TheSiteRecord = MasterfileBroker.GetMasterfileRecord(_MySocketProxy, New MasterfileBroker.MasterfileGetParms.SITEGetParms(CurrIssueRecord.DiNo, CurrIssueRecord.SiteNo))
                ' The warehouse record stored during validation is attached to the issue, and the
                ' TryCast leaves Nothing if Tag holds anything else.
                CurrIssueRecord.TheWHRecord = TryCast(lblWHName.Tag, MasterfileBroker.WAREHOUSERecord)
                CurrIssueRecord.ItemRecords = MasterfileBroker.GetIssueItemRecords(_MySocketProxy, AllParms)

                ' When every item line is encumbered, the method stops before the header labels or
                ' the items grid are filled, and RowEnter stays disabled.
                If AreAllIssueItemsEncumbered(CurrIssueRecord) Then
                    DisplayStatusInMainForm("All item lines of this issue are encumbered, and can't be credited.")
                    Return
                End If

                DisplayStatusInMainForm("Sorting credit records. Please wait...")

                'Sort by GLNo so that follow-up grid cursor moves smoothly for the user
                SortCreditRecords(CurrIssueRecord)

#Region "Display issue fields"
                ' Value carries the raw ISSUE structure. The site record can be absent, in which
                ' case ThisSiteRecord stays Nothing.
                Dim ThisIssueRecord As QSSSTRSYS.ISSUE = CType(CurrIssueRecord.Value, QSSSTRSYS.ISSUE)
                Dim ThisSiteRecord As QSSSTRSYS.SITE = Nothing
                If Not CurrIssueRecord.TheSiteRecord Is Nothing Then
                    ThisSiteRecord = CType(CurrIssueRecord.TheSiteRecord.Value, QSSSTRSYS.SITE)
                End If

                With lblOrderDescription
                    .ForeColor = _OK
                    .Font = New Font(.Font, FontStyle.Regular)
                    .Text = Trim(ThisIssueRecord.Desc)
                    .Tag = CurrIssueRecord
                End With 'lblOrderDescription
                ' Each header label keeps its caption in Tag, and its text is rebuilt as that
                ' caption followed by the value. Repeated lookups therefore never stack old values
                ' onto the caption.
                lblOrderDate.Text = CStr(lblOrderDate.Tag) & GetDateInStandardTELTANORFomat(ThisIssueRecord.DateStamp)
                lblGLMode.Text = CStr(lblGLMode.Tag) & GetGLModeDescription(Trim(ThisIssueRecord.GlMode))

                Dim strAcctCtrlCode As String = Nothing
                Try
                    ' Only the first character of AcctControl is used. If Substring throws (for an
                    ' empty or Nothing field), the code stays Nothing and that is what
                    ' GetAcctCtrlDescription receives.
                    strAcctCtrlCode = ThisIssueRecord.AcctControl.Substring(0, 1)
                Catch ex As Exception

                End Try
                lblAcctCtrl.Text = CStr(lblAcctCtrl.Tag) & GetAcctCtrlDescription(strAcctCtrlCode)
                lblSiteNo.Text = CStr(lblSiteNo.Tag) & ThisIssueRecord.SiteNo
                lblSiteName.Text = CStr(lblSiteName.Tag) & Trim(ThisSiteRecord.Name)

                ' The approval arrays are read at indexes 0, 1 and 2, one per approval label row.
                lblApprovalStatus_1.Text = CStr(lblApprovalStatus_1.Tag) & Trim(CurrIssueRecord.ApprovalStatus(0))
                lblApprovalDate_1.Text = CStr(lblApprovalDate_1.Tag) & GetDateInStandardTELTANORFomat(CurrIssueRecord.ApprovalDate(0))
                lblApprovalTime_1.Text = CStr(lblApprovalTime_1.Tag) & MakeTime(CurrIssueRecord.ApprovalTime(0))

                lblApprovalStatus_2.Text = CStr(lblApprovalStatus_2.Tag) & Trim(CurrIssueRecord.ApprovalStatus(1))
                lblApprovalDate_2.Text = CStr(lblApprovalDate_2.Tag) & GetDateInStandardTELTANORFomat(CurrIssueRecord.ApprovalDate(1))
                lblApprovalTime_2.Text = CStr(lblApprovalTime_2.Tag) & MakeTime(CurrIssueRecord.ApprovalTime(1))

                lblApprovalStatus_3.Text = CStr(lblApprovalStatus_3.Tag) & Trim(CurrIssueRecord.ApprovalStatus(2))
                lblApprovalDate_3.Text = CStr(lblApprovalDate_3.Tag) & GetDateInStandardTELTANORFomat(CurrIssueRecord.ApprovalDate(2))
                lblApprovalTime_3.Text = CStr(lblApprovalTime_3.Tag) & MakeTime(CurrIssueRecord.ApprovalTime(2))

                Dim dblAddtlCost As Double = CurrIssueRecord.TotalAddtlCost
                Dim dblOrderCost As Double = CurrIssueRecord.TotalOrderCost

                Dim dtitmAdded As Date = Nothing
                Dim dtitmChged As Date = Nothing

                Dim itmAddedDate As String = Nothing
                Dim itmChgDate As String = Nothing
                Dim itmTime As String = Nothing
                Dim itmAdded As String = Nothing
                Dim itmChged As String = Nothing

                itmAdded = Trim(ThisIssueRecord.OprIdAdd)
                itmChged = Trim(ThisIssueRecord.OprIdChg)
                dtitmAdded = ThisIssueRecord.DateAdded
                dtitmChged = ThisIssueRecord.DateChged
                ' A zero date is shown as "??/??/????". IIf evaluates both of its arguments, so
                ' the date formatter is called even when its result is discarded.
                itmAddedDate = CStr(IIf(isZeroDate(dtitmAdded), "??/??/????", (GetDateInStandardTELTANORFomat(dtitmAdded))))
                itmChgDate = CStr(IIf(isZeroDate(dtitmChged), "??/??/????", (GetDateInStandardTELTANORFomat(dtitmChged))))
                itmTime = MakeTime(ThisIssueRecord.TimeStamp)

                ' The one TimeStamp is shown on the added line when the issue was never changed,
                ' and otherwise on the changed line instead.
                If isZeroDate(dtitmChged) Then
                    lblAddedBy.Text = "Added by: " & itmAdded & " on: " & itmAddedDate & " at: " & itmTime
                    lblLastChangedBy.Text = Nothing
                Else
                    lblAddedBy.Text = "Added by: " & itmAdded & " on: " & itmAddedDate
                    lblLastChangedBy.Text = "Changed by: " & itmChged & " on: " & itmChgDate & " at: " & itmTime
                End If
#End Region 'Display issue fields

                DisplayStatusInMainForm("Populating issue items. Please wait...")

                ' The items grid is filled while RowEnter is still disabled, so adding rows does
                ' not trigger credit loading.
                PopulateIssueItems(sender, e)

                DisplayStatusInMainForm(Nothing)
                grdSearchResults.Focus()
                ' Set after Focus, so any RowEnter that focusing the grid raises is still ignored.
                ' Only the user's own row moves load credits.
                _respondToIssueItemSelectionOnGrid = True

            Else
                With lblOrderDescription
                    .ForeColor = _ERROR
                    .Font = New Font(.Font, FontStyle.Bold)
                    .Text = LABEL_NOT_FOUND
                    .Tag = Nothing
                End With 'lblOrderDescription
                ' The status message appears only when the user left the issue number box. Lookups
                ' started from the fiscal year or warehouse fail silently apart from the label.
                If sender Is txtIssueNo Then
                    DisplayStatusInMainForm("Issue No not on file")
                End If
            End If
        Else
            With lblOrderDescription
                .ForeColor = _ERROR
                .Font = New Font(.Font, FontStyle.Bold)
                .Text = LABEL_NOT_FOUND
                .Tag = Nothing
            End With 'lblOrderDescription
            If sender Is txtIssueNo Then
                DisplayStatusInMainForm("Please enter the issue number to search")
            End If
        End If

    End Sub


#End Region 'Header Search Control Validation

    ''' <summary>
    ''' Changing the display filter rebuilds the items for the current issue, and any error is
    ''' swallowed.
    ''' </summary>
    Private Sub cmbDisplayFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDisplayFilter.SelectedIndexChanged
        Try
            PopulateIssueItems(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub grdSearchResults_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.RowEnter
        ' Ignored while a lookup is rebuilding the grid or after a lookup failed.
        If Not _respondToIssueItemSelectionOnGrid Then Return

        If e.RowIndex <> -1 Then
            ' The credits grid is cleared before the row is read, so a row with no usable item
            ' record leaves the grid empty.
            grdCredits.ClearGrid()

            Try
                ' Each item row carries its ISSUE_ITEMRecord in Tag. A Tag of another type makes
                ' DirectCast throw, and the handler returns with the grid cleared.
                CurrRecord = DirectCast(grdSearchResults.Rows(e.RowIndex).Tag, MasterfileBroker.ISSUE_ITEMRecord)
            Catch ex As Exception
                Return
            End Try

            If Not CurrRecord Is Nothing Then
                With CurrRecord
                    DisplayCreditRecords(sender, e, .CreditRecords)
                End With 'CurrRecord
            End If
        End If
    End Sub 'grdSearchResults_RowEnter

    ''' <summary>
    ''' Acts on the current credits row, which the right-click MouseDown moved to before the menu
    ''' opened.
    ''' </summary>
    Private Sub tsmChangeDescription_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmChangeDescription.Click
        Dim SelectedRow As DataGridViewRow = Nothing

        Try
            SelectedRow = grdCredits.CurrentRow
        Catch ex As Exception

        End Try

        If Not SelectedRow Is Nothing Then
            Dim SelectedRecord As MasterfileBroker.CREDITRecord = Nothing

            SelectedRecord = TryCast(SelectedRow.Tag, MasterfileBroker.CREDITRecord)

            If Not SelectedRecord Is Nothing Then
                With dlgChangeCreditDescription
                    .LaunchChangeDescriptionDialog(Me, e, SelectedRecord)
                    ' The record changes only when the dialog returns OK with a non-Nothing
                    ' description. The in-memory record is updated and its grid cell is refreshed.
                    If .DialogResult = DialogResult.OK Then
                        If Not .NewDescription Is Nothing Then
                            With SelectedRecord
                                .Description = dlgChangeCreditDescription.NewDescription
                                ' Column 13 is the description column, and this index must match
                                ' the grid's column layout.
                                grdCredits.SetCellValue(13, SelectedRow.Index, .DisplayableDescription)
                            End With 'SelectedRecord
                        End If 'Not .NewDescription Is Nothing
                    End If
                End With 'dlgChangeCreditDescription
            End If
        End If

    End Sub 'tsmChangeDescription_Click


    Private Sub txtIssueNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIssueNo.KeyDown
        Try
            ' Enter searches straight away through PerformSearch, without waiting for validation.
            If e.KeyCode = Windows.Forms.Keys.Enter OrElse e.KeyCode = Windows.Forms.Keys.Return Then
                PerformSearch()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtIssueNo_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtIssueNo.PreviewKeyDown
        ' KeyData includes modifiers, so Shift+Tab (Tab plus Shift) does not match and does not
        ' trigger the lookup. PreviewKeyDown fires before focus leaves, so the flag is set before
        ' Validated runs.
        If e.KeyData = Windows.Forms.Keys.Tab Then TabPressedOnIssueNo = True
    End Sub
#End Region 'IssueItem Event Handlers

End Class 'ucCreditsSearch

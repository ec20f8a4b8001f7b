' Keeps the issue-entry form's line items in step with its header and handles the line-level
' actions. Properties hold the current site, account, ledger-mode and option context, plus the
' running total that line removals reduce. Header edits in add mode are copied into the cloned
' issue record and then pushed into every grid line not yet on file, with an optional account
' rewrite confirmed by a dialog. Remove, copy-for-edit and clear-unsaved refuse or skip lines
' already on file, then renumber the remaining lines. Almost every handler catches and discards
' exceptions, so a failure partway leaves the earlier steps applied.
#Region " Imports "

Imports System.ComponentModel
Imports System.Windows.Forms

Imports TELTANORNetBase.Enumerations
Imports TalveVo.Enumerations
Imports TELTANORSystem.Databases.STRSYS

Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.DevSupport
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Enumerations
Imports TELTANORSystem.GUI.Classes
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.GridEntry
Imports TELTANORSystem.GUI.GridEntry.Enumerations
Imports TELTANORSystem.Printing
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Utilities

#End Region

Partial Public Class frmIssuesInfo
Inherits frmMasterfileMaintenanceFormBase

#Region "Constant Declarations"

#End Region

#Region " Controls "

#End Region

#Region " Private Data for Properties "

#End Region

#Region " Public Properties "

	Public Property DatePickerDroppedDown() As Boolean
		Get
			Return _datePickerDroppedDown
		End Get
		Set(ByVal value As Boolean)
			_datePickerDroppedDown = value
		End Set
	End Property

	Public Property HeaderAreaControls() As Control()
		Get
			Return _headerAreaControls
		End Get
		Private Set(ByVal value As Control())
			_headerAreaControls = value
		End Set
	End Property

	''' <summary>
	''' Outside add mode this is always False; in add mode it is True unless the warehouse parameter
	''' record asks for the current date on issues, and a missing record or an exception while
	''' reading it also leaves it True.
	''' </summary>
	Public ReadOnly Property IsIssueDateChangeable() As Boolean
		Get
			Dim result As Boolean = (Mode = DATA_FORM_MODE.ADD_MODE)

			If Not result Then
				Return False
			End If

			Try

				If CurrWHParmRecord IsNot Nothing Then
					result = Not CurrWHParmRecord.UseCurrentDateForIssues
				End If

			Catch ex As Exception
				'do nothing
			End Try

			Return result

		End Get
	End Property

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

			' The value is stored before this check, so outside add mode it is kept but the issue
			' number field is left alone.
			Try
				If Mode <> DATA_FORM_MODE.ADD_MODE Then Exit Property

				' Auto numbering needs both the form-level flag and the AutoNumber option at index
				' 1 of Prog_options; with no options record, the number must be typed.
				Dim IncludeAutoNumber As Boolean = AutoNumberingOn

				If IncludeAutoNumber Then
					If value IsNot Nothing Then
						IncludeAutoNumber = IncludeAutoNumber And value.Prog_options(1).AutoNumber
					Else
						IncludeAutoNumber = False
					End If

				End If

				Dim blnEntryMode As Boolean = Not IncludeAutoNumber
				Me.txtIssueNo.Editable = blnEntryMode
				Me.txtIssueNo.TabStop = blnEntryMode

				' Example: AutoNumberingOn True and Prog_options(1).AutoNumber False gives entry
				' mode, so a leftover STR_AUTO placeholder is not numeric and is cleared; with
				' both True the field is locked and shows STR_AUTO.
				If blnEntryMode Then

					If Not IsNumeric(Me.txtIssueNo.Text) Then Me.txtIssueNo.Clear()

				Else
					txtIssueNo.Text = STR_AUTO
				End If

			Catch ex As Exception
				'do nothing
			End Try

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

#End Region

#Region " Event Handlers "

#Region "Form Controls"

#Region "Validating and Validated Events"

#Region "Event Handlers that Set Cancel to True"

	''' <summary>
	''' Shared handler for the header controls, identified by sender, that writes the changed header
	''' value into the cloned issue record and then restamps every grid line not yet on file; it
	''' does nothing outside add mode or with an empty grid.
	''' </summary>
	Private Sub UpdateIssueHeaderAndItemInformationForUnsavedIssues(ByVal sender As Object, ByVal e As EventArgs)

		Try

			If Mode <> DATA_FORM_MODE.ADD_MODE Then Exit Sub

			If grdSearchResults.Rows.Count <= 0 Then Exit Sub

			Dim currClonedIssuesRecord As ISSUE
			Dim currDefaultAcct As String = String.Empty
			Dim shouldUpdateGridsDefaultAcct As Boolean = False
			currClonedIssuesRecord = CType(CurrClonedMasterfileRecord.Value, ISSUE)

			If sender Is txtIssueNo Then
				currClonedIssuesRecord.No = txtIssueNo.Text

				' The STR_AUTO placeholder is stored as Nothing so the literal display text never
				' becomes the issue number.
				If String.Compare(currClonedIssuesRecord.No, STR_AUTO) = 0 Then
					currClonedIssuesRecord.No = Nothing
				End If

			ElseIf sender Is qdtIssueDt Then
				currClonedIssuesRecord.DateStamp = Me.qdtIssueDt.DateOnScreen
			ElseIf sender Is cmbSite Then
				Dim currSiteNo As String = TryCast(GetSelectedListItemTag(cmbSite), String)
				currClonedIssuesRecord.SiteNo = currSiteNo
				currClonedIssuesRecord.GlMode = CurrGLMode
			ElseIf sender Is txtHeaderDesc Then
				currClonedIssuesRecord.Desc = Trim(txtHeaderDesc.Text)
			ElseIf sender Is acctHAC Then
				currDefaultAcct = Trim(acctHAC.ClipText)
				' An account change is only offered when the new header account is non-empty and
				' differs from the last default applied to the lines.
				shouldUpdateGridsDefaultAcct = Not String.IsNullOrEmpty(currDefaultAcct) AndAlso _
				 String.Compare(currDefaultAcct, LastUsedDefaultAccountClass) <> 0
			End If

			CurrClonedMasterfileRecord.Value = currClonedIssuesRecord

			' Cancelling the dialog leaves ChangeNone, so no line account is rewritten, although
			' the header fields below are still restamped.
			Dim acctChanges As dlgAcctChangeConfirmation.ChangeAcctConfirmationInfo = dlgAcctChangeConfirmation.ChangeAcctConfirmationInfo.ChangeNone

			If shouldUpdateGridsDefaultAcct Then
				With dlgAcctChangeConfirmation
					.ShowDialog(Me)
					If .DialogResult = Windows.Forms.DialogResult.OK Then
						acctChanges = .ChangeAcctOptionSelected
					End If
				End With
			End If

			With grdSearchResults
				'go through each issue item in the grid
				Dim currRowIndex As Integer = 0
				Dim currIssueItemRec As MasterfileBroker.ISSUE_ITEMRecord = Nothing
				For Each row As DataGridViewRow In .Rows
					currRowIndex = row.Index
					currIssueItemRec = TryCast(row.Tag, MasterfileBroker.ISSUE_ITEMRecord)
					If currIssueItemRec IsNot Nothing AndAlso Not currIssueItemRec.ItemOnFile Then

						With currIssueItemRec
							.IssueNo = currClonedIssuesRecord.No
							' Example: old default A, new default B, unsaved lines holding A and
							' C. ChangeAll sets both lines to B, while ChangeMatching sets only
							' the A line. The record gets the unformatted ClipText and column 17
							' gets the formatted text.
							If shouldUpdateGridsDefaultAcct AndAlso acctChanges <> dlgAcctChangeConfirmation.ChangeAcctConfirmationInfo.ChangeNone AndAlso _
							String.Compare(Trim(currIssueItemRec.UnformattedAcctClass), currDefaultAcct) <> 0 Then
								If acctChanges = dlgAcctChangeConfirmation.ChangeAcctConfirmationInfo.ChangeAll Then
									.UnformattedAcctClass = currDefaultAcct
									grdSearchResults.SetCellValue(17, currRowIndex, acctHAC.Text)
								ElseIf acctChanges = dlgAcctChangeConfirmation.ChangeAcctConfirmationInfo.ChangeMatching Then
									If String.Compare(Trim(currIssueItemRec.UnformattedAcctClass), LastUsedDefaultAccountClass) = 0 Then
										.UnformattedAcctClass = currDefaultAcct
										grdSearchResults.SetCellValue(17, currRowIndex, acctHAC.Text)
									End If
								End If

							End If
						End With
						Dim currIssueDate As Date
						' Columns 2 to 6 are refreshed from all header fields whichever control
						' raised the event; the date column is only written when the on-screen
						' date is not a zero date.
						.SetCellValue(2, currRowIndex, txtIssueNo.Text)
						currIssueDate = Me.qdtIssueDt.DateOnScreen
						If Not isZeroDate(currIssueDate) Then .SetCellValue(3, currRowIndex, GetDateInStandardTELTANORFomat(currIssueDate))
						.SetCellValue(4, currRowIndex, Trim(txtHeaderDesc.Text))
						.SetCellValue(5, currRowIndex, GetSelectedSiteNumber())
						.SetCellValue(6, currRowIndex, Trim(GetSelectedSiteName()))

						row.Tag = currIssueItemRec
						' Marks that the grid lines have been changed since they were loaded.
						ShouldUpdateIssueItemsInGrid = True
					End If
				Next
				.EndEdit()
			End With

			' The default is updated only after the loop, so ChangeMatching compares every line
			' against the previous default rather than the new one.
			If shouldUpdateGridsDefaultAcct Then LastUsedDefaultAccountClass = currDefaultAcct

		Catch ex As Exception
			'do nothing
		End Try

	End Sub

#End Region

#End Region

#End Region

#Region "Other Events"

	Protected Overrides Sub ClearIssueOrOrderItemInfo(ByVal sender As Object, ByVal e As System.EventArgs)

		Try
			Me.txtStockNo.Clear()
			' Validation runs with an empty stock number, which clears the dependent item fields.
			HandleStockValidation(Me, EventArgs.Empty)

		Catch ex As Exception
			'do nothing
		End Try

	End Sub

	''' <summary>
	''' Copies the header account into the item account only while the item account lookup button is
	''' enabled or input is being validated. It returns False without copying when the header
	''' account is blank, and also on any exception.
	''' </summary>
	Protected Overrides Function CopyDefaultAccount(ByVal sender As Object, ByVal e As System.EventArgs) As Boolean

		Try
			Dim result As Boolean = False
			If Me.btnIACLU.Enabled OrElse Me.validatingInput Then
				If String.IsNullOrEmpty(Trim(Me.acctHAC.ClipText)) Then
					Return False
				End If
				Me.acctIAC.ClipText = Me.acctHAC.ClipText
				result = True
			End If
			Return result

		Catch ex As Exception
			Return False
		End Try

	End Function

	''' <summary>
	''' Removes the grid's current line. Lines already on file are refused with a message. The
	''' line's TotalCost is taken off the running total before the row goes, so the total stays in
	''' step with the remaining lines.
	''' </summary>
	Protected Overrides Sub RemoveIssueOrOrderItemLine(ByVal sender As Object, ByVal e As System.EventArgs)

		Try
			With grdSearchResults
				If .RowCount < 1 Then Exit Sub
				Dim currRow As DataGridViewRow = .CurrentRow

				If currRow Is Nothing Then Exit Sub
				Dim currIssueItemRec As MasterfileBroker.ISSUE_ITEMRecord
				currIssueItemRec = TryCast(currRow.Tag, MasterfileBroker.ISSUE_ITEMRecord)
				If currIssueItemRec Is Nothing Then Exit Sub

				If currIssueItemRec.ItemOnFile Then
					'not allowing deletion of items on file
					MsgBox("Can't delete an item on file", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Can't delete")
					Exit Sub
				End If
				CurrRunningTotal -= currIssueItemRec.TotalCost
				.RemoveRow(currRow)

			End With

			ReassignLineNumbers(sender, e)

		Catch ex As Exception
			'do nothing
		End Try

	End Sub

	''' <summary>
	''' Moves the current unsaved line back into the entry fields for editing. The row is removed
	''' and its cost deducted exactly as in a plain removal, so re-entering the line adds it back
	''' once. Does nothing when the stock number field is not editable.
	''' </summary>
	Protected Sub CopyIssueOrOrderItemLineForModification(ByVal sender As Object, ByVal e As EventArgs)

		Try
			If Not txtStockNo.Editable Then Exit Sub

			With grdSearchResults
				If .RowCount < 1 Then Exit Sub
				Dim currRow As DataGridViewRow = .CurrentRow

				If currRow Is Nothing Then Exit Sub
				' Quantities are shown with two decimals when __IsQDBI is set, otherwise as whole
				' numbers, in a nine-character field.
				Dim DecimalPrecision As Integer = IIf(__IsQDBI, 2, 0)
				Dim currIssueItemRec As MasterfileBroker.ISSUE_ITEMRecord
				currIssueItemRec = TryCast(currRow.Tag, MasterfileBroker.ISSUE_ITEMRecord)
				If currIssueItemRec Is Nothing Then Exit Sub

				If currIssueItemRec.ItemOnFile Then
					'not allowing modification of items on file
					MsgBox("Can't modify an item on file", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical, "Can't modify")
					Exit Sub
				End If
				CurrRunningTotal -= currIssueItemRec.TotalCost
				.RemoveRow(currRow)

				Me.txtStockNo.Focus()
				Me.txtStockNo.Text = currIssueItemRec.SkNo

				Me.txtQtyIssued.Focus()
				Me.txtQtyIssued.Text = GetFormattedNumericValue(currIssueItemRec.NetQtyIssued, DecimalPrecision, 9, True)
				' The quantity handler is called directly after the text is set, rather than
				' waiting for the control's own validation event.
				HandleQtyIssuedValidated(sender, e)

				Me.txtStockNo.Focus()

				If Me.acctIAC.Editable Then
					acctIAC.ClipText = currIssueItemRec.UnformattedAcctClass
				End If

				Me.txtQtyBI.Text = GetFormattedNumericValue(currIssueItemRec.QtyBackIssued, DecimalPrecision, 9, True)
				' The back-issue flag is restored only when a back-issued quantity exists; a zero
				' quantity always leaves the box unchecked.
				Me.chkBI.Checked = If(currIssueItemRec.QtyBackIssued > 0, currIssueItemRec.BIFlag, False)
				Me.txtBIDesc.Text = currIssueItemRec.BIDescription
			End With

			ReassignLineNumbers(sender, e)

		Catch ex As Exception
			'do nothing
		End Try

	End Sub

	''' <summary>
	''' Deletes every unsaved line and keeps lines on file. It collects the rows first and removes
	''' them afterwards, so the Rows collection is not changed while it is being walked.
	''' </summary>
	Protected Overrides Sub ClearUnsavedIssueOrOrderItems(ByVal sender As Object, ByVal e As System.EventArgs)

		Try
			With grdSearchResults
				If .RowCount < 1 Then Exit Sub

				Dim currIssueItemRec As MasterfileBroker.ISSUE_ITEMRecord = Nothing
				Dim itemsToDelete As DataGridViewRow() = Nothing
				Dim itemsToDeleteCount As Integer = 0

				'step 1 - get the items to delete  -- those not on file
				For Each row As DataGridViewRow In .Rows
					currIssueItemRec = TryCast(row.Tag, MasterfileBroker.ISSUE_ITEMRecord)
					If currIssueItemRec IsNot Nothing AndAlso Not currIssueItemRec.ItemOnFile Then
						ReDim Preserve itemsToDelete(itemsToDeleteCount)
						itemsToDelete(itemsToDeleteCount) = row
						itemsToDeleteCount += 1
					End If
				Next

				'step 2 - delete those items
				If itemsToDelete Is Nothing Then Exit Sub
				' Leaving early when nothing qualifies also skips the total reset, renumbering and
				' re-enabling of header entry below.
				If itemsToDelete.Length < 1 Then Exit Sub
				For Each row As DataGridViewRow In itemsToDelete
					.RemoveRow(row)
				Next

			End With

			' Once the unsaved lines are gone the running total is set to zero and header entry is
			' re-enabled.
			CurrRunningTotal = 0
			ReassignLineNumbers(sender, e)
			EnableDisableHeaderEntry(True, True)

		Catch ex As Exception
			'do nothing
		End Try

	End Sub

	''' <summary>
	''' Columns 0 to 7 are made visible only for the duration of OutputGrid so they appear in the
	''' output. Afterwards they are hidden again, whatever their visibility was before.
	''' </summary>
	Protected Overrides Sub IssueOrOrderItemGridOutput(ByVal sender As Object, ByVal e As EventArgs)

		'add any column not output column for output
		grdSearchResults.Columns(0).Visible = True
		grdSearchResults.Columns(1).Visible = True
		grdSearchResults.Columns(2).Visible = True
		grdSearchResults.Columns(3).Visible = True
		grdSearchResults.Columns(4).Visible = True
		grdSearchResults.Columns(5).Visible = True
		grdSearchResults.Columns(6).Visible = True
		grdSearchResults.Columns(7).Visible = True

		grdSearchResults.OutputGrid()

		'hide the columns set above as visible
		grdSearchResults.Columns(0).Visible = False
		grdSearchResults.Columns(1).Visible = False
		grdSearchResults.Columns(2).Visible = False
		grdSearchResults.Columns(3).Visible = False
		grdSearchResults.Columns(4).Visible = False
		grdSearchResults.Columns(5).Visible = False
		grdSearchResults.Columns(6).Visible = False
		grdSearchResults.Columns(7).Visible = False

	End Sub

	''' <summary>
	''' Shows an instaprint built from lines the caller has already prepared; Nothing only puts a
	''' status message up.
	''' </summary>
	Private Sub InstaprintOnSave(ByVal sender As Object, ByVal e As System.EventArgs, ByVal ipLines As String())

		Try

            If ipLines Is Nothing Then
                DisplayStatus("No data for instaprint")
                Exit Sub
            End If

            DisplayStatus("Generating Instaprint. Please wait...")
            ' DoEvents lets the status text repaint before the viewer call takes over the UI
            ' thread.
            Application.DoEvents()

            InstaprintViewer.DisplayInstaprint(ipLines)

            DisplayStatus(String.Empty)
            Application.DoEvents()

        Catch ex As Exception
            'do nothing
        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the form data first, so the clone check and the printed lines reflect what is
    ''' currently on screen.
    ''' </summary>
    Protected Overrides Sub InstaPrint(ByVal sender As Object, ByVal e As EventArgs)

        Try
            GetData()

            If CurrClonedMasterfileRecord Is Nothing Then 'no data
                DisplayStatus("No data for instaprint")
                Exit Sub
            End If

            DisplayStatus("Generating Instaprint. Please wait...")
            Application.DoEvents()

            InstaprintViewer.DisplayInstaprint(GetInstaprintStringArray())

            DisplayStatus(String.Empty)
            Application.DoEvents()

        Catch ex As Exception
            'do nothing
        End Try

    End Sub

#End Region

#End Region

End Class

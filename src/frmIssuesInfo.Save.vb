' Saves an issue header together with its unsaved item lines through the masterfile broker, adds
' item lines to the grid, and opens or tracks the stock items behind them. SaveData locks the save
' buttons, validates, then calls GetData, which copies the screen fields and each grid row's
' ISSUE_ITEMRecord tag into the cloned record. It commits that clone as an Add or a Change,
' reports the result, optionally builds instaprint lines, and unlocks the buttons in Finally.
' AddIssueOrOrderItem is what puts an ISSUE_ITEMRecord on each grid row's Tag, and GetData reads
' those tags back when saving. Rows whose record is already on file are not sent again.
Imports System.ComponentModel
Imports TalveVo.MasterfileBroker
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORNetBaseResources
Imports TELTANORSystem.TalveVo
Imports TELTANORSystem.TalveVo.GlobalServerCalls

Partial Public Class frmIssuesInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "Constants"

#End Region

#Region "Data members"

#End Region

    Public Overrides Function SaveData() As Boolean
        Try
            ' Both the toolbar and the menu save commands are disabled so a second save cannot
            ' start while this one runs. The Finally block turns them back on for every exit path,
            ' including a failed validation and an exception.
            tsbSaveAndReturn.Enabled = False
            tsbSaveAndNext.Enabled = False
            tsbSaveAndStay.Enabled = False
            tsmSaveAndReturn.Enabled = False
            tsmSaveAndNext.Enabled = False
            tsmSaveAndStay.Enabled = False

            If Not ValidateData() Then
                Return False
            End If

            ' GetData must run after validation and before the commit, because the broker call
            ' sends CurrClonedMasterfileRecord, which GetData fills.
            GetData()

            ' Only Add mode produces an Add commit. Every other mode, View included, commits as a
            ' Change.
            Dim commitOp As MasterfileBroker.MasterfileCommitOperation = CType(IIf(Mode = TELTANOREnumerations.DATA_FORM_MODE.Add, MasterfileBroker.MasterfileCommitOperation.Add, MasterfileBroker.MasterfileCommitOperation.Change), MasterfileBroker.MasterfileCommitOperation)
            Dim result As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeIssueRecord(EntryPoint._MySocketProxy, DirectCast(CurrClonedMasterfileRecord, MasterfileBroker.ISSUERecord), New MasterfileBroker.ISSUERecord(), commitOp)

            Dim issueNo As String = Nothing
            Dim approvalInfo As String = Nothing
            Dim savedRecord As MasterfileBroker.ISSUERecord = Nothing
            Dim instaprintLines As String() = Nothing
            Dim success As Boolean

            If result.IsSuccessful Then
                If result.UpdatedOrAddedOrDeletedRecord IsNot Nothing Then
                    ' The issue number and approval flags are taken from the record the server
                    ' returned, not from the screen. In Add mode the screen may still show the
                    ' auto-number placeholder, so only the returned record holds the real number.
                    savedRecord = DirectCast(DirectCast(result.UpdatedOrAddedOrDeletedRecord, MasterfileBroker.ISSUERecord).Clone(), MasterfileBroker.ISSUERecord)
                    issueNo = savedRecord.IssueNo

                    Dim doInstaprint As Boolean
                    ' Builds three lines, one for each approval level, such as "Level 2 approval:
                    ' P". They are appended to the success message after an add.
                    For i As Integer = 0 To 2
                        approvalInfo = approvalInfo & "Level " & (i + 1).ToString() & " approval: " & savedRecord.ApprovalStatus(i) & vbCrLf
                    Next

                    ' AlwaysInstaprint prints without asking, and AskBeforeInstaprint asks with a
                    ' Yes/No box. Any other setting skips instaprint. AndAlso makes sure the
                    ' question is shown only for the Ask setting.
                    doInstaprint = modGlobal.__SettingsISUPDTInstaprintSettings = InstaprintSettings.AlwaysInstaprint
                    If Not doInstaprint AndAlso modGlobal.__SettingsISUPDTInstaprintSettings = InstaprintSettings.AskBeforeInstaprint AndAlso MsgBox("Do you want an instaprint of this issue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Instaprint?") = MsgBoxResult.Yes Then
                        doInstaprint = True
                    End If

                    If doInstaprint Then
                        ' The print lines are prepared here, but they are printed only at the end
                        ' of the method, after the success or failure messages.
                        instaprintLines = GetInstaprintStringArray(savedRecord.IssueNo, savedRecord.DateStamp, savedRecord.ApprovalStatus)
                    End If

                    ' The balance dictionary is emptied only when the server returned a saved
                    ' record.
                    AccountBalanceDictionary.Clear()
                End If

                ' After a successful add, the current record becomes a blank ISSUERecord and the
                ' header is re-enabled, which readies the form for the next issue.
                ' TakePostAddChangeDeleteAction below receives this blank record inside the
                ' result.
                If commitOp = MasterfileBroker.MasterfileCommitOperation.Add Then
                    result.UpdatedOrAddedOrDeletedRecord = New MasterfileBroker.ISSUERecord()
                    CurrMasterfileRecord = result.UpdatedOrAddedOrDeletedRecord
                    EnableDisableHeaderEntry(True, True)
                End If
            End If

            success = False
            ' For an add, success is decided by TakePostAddChangeDeleteAction, not directly by
            ' result.IsSuccessful. The confirmation box appears only when a saved issue number
            ' came back.
            If commitOp = MasterfileBroker.MasterfileCommitOperation.Add Then
                modGlobal.__MakeACopy = False
                success = frmMasterfileMaintenanceFormBase.TakePostAddChangeDeleteAction(Me, commitOp, result)
                If success AndAlso Not String.IsNullOrEmpty(issueNo) Then
                    Dim msg As String = "Issue No " & issueNo & " was added successfully"
                    ShouldUpdateIssueItemsInGrid = False
                    LastUsedDefaultAccountClass = String.Empty
                    DisplayStatus(msg)
                    msg = msg & vbCrLf & approvalInfo
                    MsgBox(msg, MsgBoxStyle.Information, "Issue added")
                ElseIf Not success Then
                    Dim errPrefix As String = "Error information from server: " & vbCrLf
                    Dim errMsg As String = "Unexpected failure"
                    ' VB's Trim turns a Nothing message into an empty string, so a blank or
                    ' missing server message falls back to "Unexpected failure".
                    If Not String.IsNullOrEmpty(Trim(result.ServerMessage)) Then
                        errMsg = Trim(result.ServerMessage)
                    End If
                    MsgBox(errPrefix & errMsg, MsgBoxStyle.OkOnly, "Issues maintenance")
                End If
            Else
                ' For a change, the server's own success flag is the result. The returned record
                ' becomes both the current masterfile record and the current issue record before
                ' DisplayData redraws the form.
                success = result.IsSuccessful
                If success Then
                    modGlobal.__MakeACopy = False
                    CurrMasterfileRecord = result.UpdatedOrAddedOrDeletedRecord
                    CurrIssueRecord = DirectCast(CurrMasterfileRecord, MasterfileBroker.ISSUERecord)
                    Dim msg As String = "Issue No " & issueNo & " was changed successfully"
                    DisplayStatus(msg)
                    MsgBox(msg, MsgBoxStyle.Information, "Issue changed")
                    DisplayData()
                    ' An open issues search control is re-run so that its list reflects the
                    ' changed issue.
                    If EntryPoint._mainForm.CtrlIssuesSearch IsNot Nothing Then
                        EntryPoint._mainForm.CtrlIssuesSearch.PerformSearch()
                    End If
                    txtStockNo.Focus()
                Else
                    DisplayStatus("Failed to change Issue record")
                    txtStockNo.Focus()
                End If
            End If

            ' instaprintLines is set only on the successful path that returned a record and chose
            ' to print, so a failed save never prints.
            If instaprintLines IsNot Nothing Then
                InstaprintOnSave(Me, EventArgs.Empty, instaprintLines)
            End If

            Me.BringToFront()
            Return success
        Catch ex As Exception
            MsgBox("An error occurred while saving the issue: " & ex.Message, MsgBoxStyle.Critical, "Issues maintenance")
        Finally
            ' These lines run after the Return statements above as well as after the Catch. The
            ' Catch branch returns no value, so SaveData yields False there.
            tsbSaveAndReturn.Enabled = True
            tsbSaveAndNext.Enabled = True
            tsbSaveAndStay.Enabled = True
            tsmSaveAndReturn.Enabled = True
            tsmSaveAndNext.Enabled = True
            tsmSaveAndStay.Enabled = True
        End Try
    End Function

    Public Overrides Function DeleteData() As Boolean
        ' Deleting an issue from this form is never done, and this method always reports False.
        Return False
    End Function

    Public Overrides Sub GetData()
        ' With no cloned record this method does nothing, and the record that SaveData commits
        ' stays as it was.
        If CurrClonedMasterfileRecord IsNot Nothing Then
            Dim issue As New TELTANORSystem.Databases.STRSYS.ISSUE(CStr(Nothing))
            ' The district number loses its first character, so "012" becomes "12". Every district
            ' field on the header and the items uses that shortened value.
            issue.DiNo = modGlobal.__GlobalDistrict.DistNo.Substring(1)
            issue.RefDiNo = issue.DiNo
            issue.SiDist = issue.DiNo
            issue.WhNo = Trim(txtWH.Text)
            issue.RefWhNo = issue.WhNo
            issue.YrNo = Trim(txtFY.Text)
            issue.RefYrNo = issue.YrNo
            issue.No = txtIssueNo.Text
            ' The auto-number placeholder is replaced by Nothing. SaveData later reads the actual
            ' number from the record the server returns.
            If issue.No = STR_AUTO Then
                issue.No = Nothing
            End If
            ' The header carries line number "0000". Item lines are numbered from "0001" by grid
            ' position.
            issue.LineNo = "0000"
            issue.SiteNo = TryCast(modGlobal.GetSelectedListItemTag(cmbSite), String)
            issue.Desc = Trim(txtHeaderDesc.Text)
            issue.DateStamp = qdtIssueDt.DateOnScreen
            issue.GlMode = CurrGLMode
            issue.AcctControl = CurrAcctControl

            ' New issues get fresh approval flags, while changes keep the flags currently held. A
            ' level that is not required gets "N". A required level gets "A" if the user's setting
            ' approves it immediately and "P" otherwise. The exception is a required level that
            ' matches the warehouse's restricted level while restricted checking is on: it gets
            ' "N".
            If Mode = TELTANOREnumerations.DATA_FORM_MODE.Add Then
                Dim level1Required As Boolean = CurrLevel1Flag = "Y"
                Dim level2Required As Boolean = CurrLevel2Flag = "Y"
                Dim level3Required As Boolean = CurrLevel3Flag = "Y"
                Dim approval As UserSecurityManager.USERSEC_ISUPDT.Approval = UserSecurityManager.USERSEC_ISUPDT.ApprovalFlags
                ' ApproveLevels123 approves all three levels, and a level-specific value approves
                ' only its own level. For example, with ApproveLevel1 and all three levels
                ' required and unrestricted, the flags are "A", "P", "P".
                Dim approveLevel1 As Boolean = approval <> UserSecurityManager.USERSEC_ISUPDT.Approval.DoNotSetApprovalFlagsImmediatelyOnUpdate AndAlso (approval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevels123ImmediatelyOnUpdate OrElse approval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevel1ImmediatelyOnUpdate)
                Dim approveLevel2 As Boolean = approval <> UserSecurityManager.USERSEC_ISUPDT.Approval.DoNotSetApprovalFlagsImmediatelyOnUpdate AndAlso (approval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevels123ImmediatelyOnUpdate OrElse approval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevel2ImmediatelyOnUpdate)
                Dim approveLevel3 As Boolean = approval <> UserSecurityManager.USERSEC_ISUPDT.Approval.DoNotSetApprovalFlagsImmediatelyOnUpdate AndAlso (approval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevels123ImmediatelyOnUpdate OrElse approval = UserSecurityManager.USERSEC_ISUPDT.Approval.ApproveLevel3ImmediatelyOnUpdate)
                ' RestrictedLevel holds one level number, so at most one of these three is True.
                Dim restrictedLevel1 As Boolean = CurrWHParmRecord.RestrictedLevel = "1"
                Dim restrictedLevel2 As Boolean = CurrWHParmRecord.RestrictedLevel = "2"
                Dim restrictedLevel3 As Boolean = CurrWHParmRecord.RestrictedLevel = "3"
                Dim checkRestricted As Boolean = UserSecurityManager.USERSEC_ISUPDT.CheckApprovalForRestrictedAccounts

                If level1Required Then
                    If restrictedLevel1 AndAlso checkRestricted Then
                        issue.ApprFlag(0) = "N"
                    Else
                        issue.ApprFlag(0) = CStr(IIf(approveLevel1, "A", "P"))
                    End If
                Else
                    issue.ApprFlag(0) = "N"
                End If

                If level2Required Then
                    If restrictedLevel2 AndAlso checkRestricted Then
                        issue.ApprFlag(1) = "N"
                    Else
                        issue.ApprFlag(1) = CStr(IIf(approveLevel2, "A", "P"))
                    End If
                Else
                    issue.ApprFlag(1) = "N"
                End If

                If level3Required Then
                    If restrictedLevel3 AndAlso checkRestricted Then
                        issue.ApprFlag(2) = "N"
                    Else
                        issue.ApprFlag(2) = CStr(IIf(approveLevel3, "A", "P"))
                    End If
                Else
                    issue.ApprFlag(2) = "N"
                End If
            Else
                issue.ApprFlag(0) = CurrLevel1Flag
                issue.ApprFlag(1) = CurrLevel2Flag
                issue.ApprFlag(2) = CurrLevel3Flag
            End If

            ' The header is stored before the items are gathered. The item keys below copy its
            ' district, warehouse, year and issue number, which may be Nothing in auto mode.
            CurrClonedMasterfileRecord.Value = issue

            ' itemRecords stays Nothing when the grid is empty or every row is already on file,
            ' and ItemRecords is then set to Nothing.
            Dim itemRecords As MasterfileBroker.ISSUE_ITEMRecord() = Nothing
            Dim itemCount As Integer = 0
            For Each row As DataGridViewRow In grdSearchResults.Rows
                Dim itemRec As MasterfileBroker.ISSUE_ITEMRecord = TryCast(row.Tag, MasterfileBroker.ISSUE_ITEMRecord)
                ' Lines already on file are skipped, so only lines added in this session are sent
                ' with the save.
                If Not itemRec.ItemOnFile Then
                    Dim item As New TELTANORSystem.Databases.STRSYS.ISSUE_ITEM(CStr(Nothing))
                    item.DiNo = issue.DiNo
                    item.RefDiNo = item.DiNo
                    item.RefDiNo1 = item.DiNo
                    item.SiDist = item.DiNo
                    item.SkDiNo = item.DiNo
                    item.WhNo = issue.WhNo
                    item.RefWhNo = item.WhNo
                    item.RefWhNo1 = item.WhNo
                    item.SkWhNo = item.WhNo
                    item.YrNo = issue.YrNo
                    item.RefYrNo = item.YrNo
                    item.RefYrNo1 = item.YrNo
                    item.SkYrNo = item.YrNo
                    item.IsNo = issue.No
                    item.IsNo1 = item.IsNo
                    ' The line number comes from the row's grid position, not from a count of
                    ' unsaved lines. With an on-file row 0 and a new row 1, the new item is
                    ' numbered "0002".
                    item.LineNo = modGlobal.GetFormattedNumericValue(row.Index + 1, 0, 4, False)
                    item.SkNo = itemRec.TheStockRecord.SkNo
                    item.UnitPrice = itemRec.TheStockRecord.CUP
                    item.SiteNo = issue.SiteNo
                    item.Acctclass = itemRec.UnformattedAcctClass
                    item.OrderAmt = itemRec.NetQtyIssued
                    ' The built ISSUE_ITEM becomes the value of the record stored on the row tag,
                    ' so the grid row and the saved item share one record.
                    itemRec.Value = item

                    ' The array grows by one element for each unsaved row, in grid order.
                    ReDim Preserve itemRecords(itemCount)
                    itemRecords(itemCount) = itemRec
                    itemCount += 1
                End If
            Next

            DirectCast(CurrClonedMasterfileRecord, MasterfileBroker.ISSUERecord).ItemRecords = itemRecords
        End If
    End Sub

    ''' <summary>
    ''' An already-open maintenance screen for this stock item is reused: it is restored if
    ''' minimized, made look-up only, and redrawn. Only when none is open does a new view-mode stock
    ''' form appear. Any exception is swallowed.
    ''' </summary>
    Protected Overrides Sub InspectStockItem(sender As Object, e As EventArgs)
        Try
            If CurrStockItem IsNot Nothing Then
                Dim openForm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrStockItem, TELTANOREnumerations.DATA_FORM_MODE.View)
                If openForm IsNot Nothing Then
                    If openForm.WindowState = FormWindowState.Minimized Then
                        openForm.WindowState = FormWindowState.Normal
                    End If
                    openForm.LookUpOnly = True
                    openForm.CurrMasterfileRecord = CurrStockItem
                    openForm.DisplayData()
                    openForm.Focus()
                    Return
                End If

                Dim stockForm As New frmStockItemInfo(Me, CurrStockItem, TELTANOREnumerations.DATA_FORM_MODE.View, True)
                stockForm.ShowForm(Me.FindForm())
            Else
                MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Protected Overrides Sub TrackStockItem(sender As Object, e As EventArgs)
        Try
            If CurrStockItem IsNot Nothing Then
                ' Tracking needs a loaded stock item; a stock number that did not resolve only
                ' shows the not-on-file message.
                GlobalServerCalls.LaunchStockTracking(CurrStockItem)
            Else
                MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub TrackIssueItemStockItem(sender As Object, e As EventArgs)
        Dim row As DataGridViewRow = Nothing
        Try
            ' Reading CurrentRow is guarded, and a failure leaves row as Nothing, so nothing
            ' happens.
            row = grdSearchResults.CurrentRow
        Catch ex As Exception
        End Try

        If row IsNot Nothing Then
            Dim itemRec As MasterfileBroker.ISSUE_ITEMRecord = Nothing
            Try
                itemRec = TryCast(row.Tag, MasterfileBroker.ISSUE_ITEMRecord)
            Catch ex As Exception
            End Try

            If itemRec IsNot Nothing Then
                ' The stock record is fetched from the server only on first use and is cached on
                ' the item record, so later calls on the same row reuse it.
                If itemRec.TheStockRecord Is Nothing Then
                    itemRec.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(modGlobal.__GlobalDistrict.DistNo, itemRec.WhNo, itemRec.YrNo, itemRec.SkNo))
                End If
                GlobalServerCalls.LaunchStockTracking(itemRec.TheStockRecord)
            End If
        End If
    End Sub

    Public Sub InspectIssueItemStockItem(sender As Object, e As EventArgs)
        Dim row As DataGridViewRow = Nothing
        Try
            row = grdSearchResults.CurrentRow
        Catch ex As Exception
        End Try

        If row IsNot Nothing Then
            Dim itemRec As MasterfileBroker.ISSUE_ITEMRecord = Nothing
            Try
                itemRec = TryCast(row.Tag, MasterfileBroker.ISSUE_ITEMRecord)
            Catch ex As Exception
            End Try

            If itemRec IsNot Nothing Then
                ' The same lazy fetch and cache as the tracking handler, so inspecting and
                ' tracking a row share one stock lookup.
                If itemRec.TheStockRecord Is Nothing Then
                    itemRec.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(modGlobal.__GlobalDistrict.DistNo, itemRec.WhNo, itemRec.YrNo, itemRec.SkNo))
                End If

                Dim stockRec As MasterfileBroker.STOCKRecord = itemRec.TheStockRecord
                If stockRec IsNot Nothing Then
                    Dim openForm As frmMasterfileMaintenanceFormBase = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(stockRec, TELTANOREnumerations.DATA_FORM_MODE.View)
                    ' The same reuse rule as InspectStockItem applies. Here the new form's owner
                    ' is the containing form, not this control.
                    If openForm IsNot Nothing Then
                        If openForm.WindowState = FormWindowState.Minimized Then
                            openForm.WindowState = FormWindowState.Normal
                        End If
                        openForm.LookUpOnly = True
                        openForm.CurrMasterfileRecord = stockRec
                        openForm.DisplayData()
                        openForm.Focus()
                        Return
                    End If

                    Dim stockForm As New frmStockItemInfo(Me.FindForm(), stockRec, TELTANOREnumerations.DATA_FORM_MODE.View, True)
                    stockForm.ShowForm(Me.FindForm())
                Else
                    MsgBox("This stock item is not on file!", MsgBoxStyle.Critical, "Stock not on file")
                End If
            End If
        End If
    End Sub

    Protected Overrides Sub AddIssueOrOrderItem(sender As Object, e As EventArgs)
        ' The static flag blocks re-entry while an add is running, for example when validation
        ' raises events that call back in. Every exit path resets it to False.
        Static isAdding As Boolean = False

        Try
            If isAdding Then
                Return
            End If
            isAdding = True

            Dim qtyIssued, qtyBackIssued As Double
            Dim decimals As Integer
            Dim netCost As Double

            ' The limit is checked before any validation, so a full grid rejects the add straight
            ' away.
            If grdSearchResults.RowCount >= MAX_ISSUE_ITEMS Then
                MsgBox("A maximum of " & MAX_ISSUE_ITEMS.ToString() & " issue item lines can be added", MsgBoxStyle.Exclamation, "Issue item limit reached")
                isAdding = False
                Return
            End If

            Try
                If CurrStockItem IsNot Nothing Then
                    Dim currentStockNo As String = CurrStockItem.SkNo
                    Dim enteredStockNo As String = txtStockNo.Text
                    ' If the typed stock number differs from the loaded stock item, both stock
                    ' validation handlers run so that CurrStockItem matches the text before the
                    ' line is built. Any failure there is ignored.
                    If Not String.IsNullOrEmpty(Trim(enteredStockNo)) AndAlso currentStockNo <> enteredStockNo Then
                        HandleStockValidating(txtStockNo, New CancelEventArgs())
                        HandleStockValidation(txtStockNo, EventArgs.Empty)
                    End If
                End If
            Catch ex As Exception
            End Try

            ' Both account fields' clip texts are stored before item validation runs.
            buHacct = acctHAC.ClipText
            buIacct = acctIAC.ClipText

            ' The flag is raised only for the duration of ValidateIssueItemInfo, so code that
            ' checks it can tell an item-add validation from other validation.
            _issueItemValidating = True
            Dim isValid As Boolean = ValidateIssueItemInfo(sender, e)
            _issueItemValidating = False
            If Not isValid Then
                isAdding = False
                Return
            End If

            qtyIssued = 0
            qtyBackIssued = 0
            decimals = CInt(IIf(modGlobal.__IsQDBI, 2, 0))
            netCost = 0

            ' TryParse leaves the value at 0 when the text is not numeric. The back-issued
            ' quantity is read only when that field is editable and otherwise stays 0.
            Double.TryParse(txtQtyIssued.Text, qtyIssued)
            Double.TryParse(lblNetCost.Text, netCost)
            If txtQtyBI.Editable Then
                Double.TryParse(txtQtyBI.Text, qtyBackIssued)
            End If

            With grdSearchResults
                .AddRow()
                Dim rowIndex As Integer = .RowCount - 1
                ' The line number is read after AddRow, so it counts the new row. With three
                ' existing rows it is "0004", which matches the row.Index + 1 that GetData uses
                ' later.
                Dim lineNo As String = modGlobal.GetFormattedNumericValue(.RowCount, 0, 4, False)
                Dim newItem As New MasterfileBroker.ISSUE_ITEMRecord()
                Dim issueDate As DateTime
                Dim headerEditable As Boolean

                With newItem
                    .SkNo = txtStockNo.Text
                    .TheStockRecord = CurrStockItem
                    .UnitPrice = .TheStockRecord.CUP
                    .TotalCost = netCost
                    .StockLongDescription = .TheStockRecord.Description
                    .StockAUP = .TheStockRecord.AUP
                    .QtyBackIssued = qtyBackIssued
                    ' The back-issue flag is kept only when a positive back-issued quantity
                    ' exists. Otherwise it is False whatever the checkbox shows.
                    If qtyBackIssued > 0 Then
                        .BIFlag = chkBI.Checked
                    Else
                        .BIFlag = False
                    End If
                    .BIDescription = txtBIDesc.Text
                    ' The account class is stored padded to 40 characters with spaces, and GetData
                    ' sends that padded form as the item's Acctclass.
                    .UnformattedAcctClass = GetFixedLengthString(acctIAC.ClipText, 40, " "c, True)
                    .NetQtyIssued = qtyIssued
                End With

                .SetCellValue(0, rowIndex, txtWH.Text)
                .SetCellValue(1, rowIndex, txtFY.Text)
                .SetCellValue(2, rowIndex, txtIssueNo.Text)
                issueDate = qdtIssueDt.DateOnScreen
                ' A zero date leaves the date cell empty instead of showing a formatted zero date.
                If Not modGlobal.isZeroDate(issueDate) Then
                    .SetCellValue(3, rowIndex, modGlobal.GetDateInStandardTELTANORFomat(issueDate))
                End If
                .SetCellValue(4, rowIndex, Trim(txtHeaderDesc.Text))
                .SetCellValue(5, rowIndex, GetSelectedSiteNumber())
                .SetCellValue(6, rowIndex, Trim(GetSelectedSiteName()))
                .SetCellValue(7, rowIndex, lineNo)
                ' A newly built record shows "On file" or "Unsaved" according to its default
                ' ItemOnFile value, and GetData skips any row whose record is on file.
                .SetCellValue(8, rowIndex, IIf(newItem.ItemOnFile, "On file", "Unsaved"))
                .SetCellValue(9, rowIndex, newItem.TheStockRecord.SkNo)
                .SetCellValue(10, rowIndex, newItem.TheStockRecord.Description)
                .SetCellValue(11, rowIndex, modGlobal.FormatNumericString(newItem.TheStockRecord.CUP, "#0.0000"))
                .SetCellValue(12, rowIndex, modGlobal.GetFormattedNumericValue(qtyIssued, decimals, 9, True))
                .SetCellValue(13, rowIndex, modGlobal.FormatNumericString(newItem.TotalCost, "#,##0.00"))
                .SetCellValue(14, rowIndex, newItem.TheStockRecord.UnitOfIssue)
                .SetCellValue(17, rowIndex, acctIAC.Text)
                ' The back-issue quantity and description cells are filled only when something was
                ' back-issued, so those columns stay empty otherwise.
                If qtyBackIssued > 0 Then
                    .SetCellValue(18, rowIndex, modGlobal.GetFormattedNumericValue(qtyBackIssued, decimals, 9, True))
                    .SetCellValue(19, rowIndex, txtBIDesc.Text)
                End If

                ' The row tag carries the full item record, which the save, inspect and track
                ' handlers all read back from the grid.
                .Rows(rowIndex).Tag = newItem

                Try
                    .FirstDisplayedScrollingRowIndex = rowIndex
                Catch ex As Exception
                End Try

                ClearIssueOrOrderItemInfo(sender, e)
                _validationFailingControl = txtStockNo

                ' In Add mode this passes False once an item line exists. After a successful add,
                ' SaveData calls the same method with True to open the header again.
                headerEditable = Not (Mode = TELTANOREnumerations.DATA_FORM_MODE.Add)
                EnableDisableHeaderEntry(headerEditable, True)

                ' The form is marked dirty only outside View mode and only while data-change
                ' tracking is on.
                IsDirty = Mode <> TELTANOREnumerations.DATA_FORM_MODE.View AndAlso TrackDataChange
                isAdding = False
            End With
        Catch ex As Exception
            isAdding = False
        End Try
    End Sub

End Class

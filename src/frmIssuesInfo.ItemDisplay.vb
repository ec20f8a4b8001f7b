' Fills the issue item grid in two ways: by copying the chosen lines of a source issue, re-priced
' from current stock records, or by showing the stored lines of an existing issue and fetching any
' missing item or stock records from MasterfileBroker. In both cases each grid row keeps its
' ISSUE_ITEMRecord in the row's Tag. Startup sets up toolbars, account class controls, the site
' list and the instaprint menus. ClearForm resets the header defaults, the grid and the running
' total. The instaprint check marks come from a shared setting through LoadInstaprintSetting,
' which runs at startup and again after each instaprint menu click.
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal


Partial Public Class frmIssuesInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "Win Form Designer Fields"

#End Region

#Region "Class Constants"

#End Region

#Region "Class level fields"

#End Region

#Region "Info Form Routines"


    ''' <summary>
    ''' Appends one grid row for each source item whose entry in __CopyItemsSelected is True. ix
    ''' counts every source item, selected or not, so the flag array must match
    ''' __CopyIssueRecord.ItemRecords position by position. New rows follow any rows already in the
    ''' grid.
    ''' </summary>
    Private Sub DisplayCopyIssueItems()

        ' The Static flag keeps its value between calls and blocks re-entry: a nested call returns
        ' at once. It is reset after the loop and in the outer Catch, so a failure does not leave
        ' it set.
        Static copyInProgress As Boolean = False

        Try
            Dim R As Integer = grdSearchResults.RowCount

            If copyInProgress Then Return

            copyInProgress = True
            ' These flags and the disabled GroupBox2 stay in place for the whole copy, and are
            ' restored after the loop or in the Catch.
            validatingInput = True
            _issueItemValidating = True

            GroupBox2.Enabled = False

            _validationFailingControl = Nothing

            Dim iQty As Double = 0
            Dim biQty As Double = 0

            ' pn is the decimal-place argument for the issued and back-issued quantity columns: 2
            ' when __IsQDBI is set, otherwise 0.
            Dim pn As Integer = IIf(__IsQDBI, 2, 0)
            Dim e As Double = 0
            Dim ix As Integer = -1

            For Each ii As MasterfileBroker.ISSUE_ITEMRecord In __CopyIssueRecord.ItemRecords
                ix = ix + 1
                If __CopyItemsSelected(ix) Then

                    iQty = ii.NetQtyIssued
                    biQty = ii.QtyBackIssued

                    With grdSearchResults
                        .AddRow()
                        Dim r1 As Integer = .RowCount - 1
                        ' ns is built from the row count just after AddRow, so it is the 1-based
                        ' position of the new row; with two rows already in the grid it is 3.
                        Dim ns As String = GetFormattedNumericValue(.RowCount, 0, 4, False)
                        Dim item As New MasterfileBroker.ISSUE_ITEMRecord
                        item.SkNo = ii.SkNo
                        ' The stock record is fetched again for every copied line, and it replaces
                        ' the source record's TheStockRecord. Unit price, description and AUP
                        ' therefore come from current stock, and TotalCost is the copied quantity
                        ' at that unit price.
                        ii.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, ii.WhNo, ii.YrNo, ii.SkNo))
                        item.TheStockRecord = ii.TheStockRecord
                        item.UnitPrice = ii.TheStockRecord.CUP
                        ' The total is the quantity times the current stock CUP, rounded to cents
                        ' with Math.Round's default to-even rule; for example, 3 at 1.2345 gives
                        ' 3.7035, which rounds to 3.70.
                        item.TotalCost = Math.Round(iQty * ii.TheStockRecord.CUP, 2)
                        item.StockLongDescription = ii.TheStockRecord.Description
                        item.StockAUP = ii.TheStockRecord.AUP
                        item.QtyBackIssued = biQty
                        item.BIFlag = ii.BIFlag
                        item.BIDescription = ii.BIDescription
                        ' The account class is padded with spaces to a fixed 40-character string
                        ' before it is stored on the new record.
                        item.UnformattedAcctClass = GetFixedLengthString(ii.AcctClass, 40, " "c, True)
                        item.NetQtyIssued = iQty
                        ' Columns 0 to 3 come from the form's current header fields, not from the
                        ' source item, so the copied lines take the warehouse, year, number and
                        ' date of the issue being entered.
                        .SetCellValue(0, r1, txtWH.Text)
                        .SetCellValue(1, r1, txtFY.Text)
                        .SetCellValue(2, r1, txtIssueNo.Text)
                        Dim dt As Date = qdtIssueDt.DateOnScreen
                        ' When the screen date is a zero date, column 3 is left empty.
                        If Not isZeroDate(dt) Then
                            .SetCellValue(3, r1, GetDateInStandardTELTANORFomat(dt))
                        End If

                        .SetCellValue(4, r1, Trim(__CopyIssueRecord.Desc))

                        .SetCellValue(5, r1, GetSelectedSiteNumber)
                        .SetCellValue(6, r1, Trim(GetSelectedSiteName()))

                        .SetCellValue(7, r1, ns)

                        .SetCellValue(8, r1, IIf(item.ItemOnFile, "On file", "Unsaved"))
                        .SetCellValue(9, r1, item.TheStockRecord.SkNo)
                        .SetCellValue(10, r1, item.TheStockRecord.Description)
                        .SetCellValue(11, r1, FormatNumericString(item.TheStockRecord.CUP, "#0.0000"))


                        .SetCellValue(12, r1, GetFormattedNumericValue(iQty, pn, 9, True))
                        .SetCellValue(13, r1, FormatNumericString(item.TotalCost, "#,##0.00"))

                        .SetCellValue(14, r1, item.TheStockRecord.UnitOfIssue)
                        acctIAC.ClipText = ii.AcctClass
                        .SetCellValue(17, r1, Me.acctIAC.Text)
                        Me.acctIAC.ClipText = ""

                        ' Back-issue columns are filled only for a positive back-issued quantity.
                        ' Column 19 shows the form's txtBIDesc, while the record keeps the source
                        ' BIDescription.
                        If biQty > 0 Then
                            .SetCellValue(18, r1, GetFormattedNumericValue(biQty, pn, 9, True))
                            .SetCellValue(19, r1, txtBIDesc.Text)
                        End If

                        .Rows(r1).Tag = item

                        ' Failure to scroll the new row into view is ignored, so the copy goes on.
                        Try
                            .FirstDisplayedScrollingRowIndex = r1
                        Catch ex As Exception

                        End Try

                        ' Once the loop ends, focus goes to this control, so stock number entry
                        ' follows a copy. It stays Nothing when no item was selected.
                        _validationFailingControl = txtStockNo

                        ' headerEditable is False in add mode and True in every other mode.
                        Dim headerEditable As Boolean = Not (Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD_DATA_FORM_MODE)

                        ' IsDirty is raised only outside view mode and only when TrackDataChange
                        ' is set.
                        EnableDisableHeaderEntry(headerEditable, True)
                        IsDirty = Mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.VIEW_DATA_FORM_MODE AndAlso TrackDataChange

                        copyInProgress = False
                    End With
                End If
            Next
            copyInProgress = False
            GroupBox2.Enabled = True
            _issueItemValidating = False
            validatingInput = False

            R = grdSearchResults.RowCount

            ' Focus moves only if at least one row was copied, because _validationFailingControl
            ' is reset to Nothing before the loop.
            If _validationFailingControl IsNot Nothing Then
                Try
                    _validationFailingControl.Focus()
                Catch ex As Exception

                End Try
            End If

            ' Editable account controls are returned to their buHacct and buIacct values, which
            ' undoes the temporary use of acctIAC as a formatter.
            Try
                If acctHAC.Editable Then
                    If acctHAC.ClipText <> buHacct Then
                        acctHAC.ClipText = buHacct
                    End If
                End If

                If acctIAC.Editable Then
                    If acctIAC.ClipText <> buIacct Then
                        acctIAC.ClipText = buIacct
                    End If
                End If
            Catch ex As Exception

            End Try

        Catch ex As Exception
            ' After a failure, the flags and GroupBox2 are restored, but rows already added stay
            ' in the grid.
            copyInProgress = False
            GroupBox2.Enabled = True
            _issueItemValidating = False
            validatingInput = False
        End Try
    End Sub

    ''' <summary>
    ''' Clears the grid first, so a Nothing record or an issue with no lines leaves the grid empty.
    ''' When ItemRecords is Nothing, the lines are loaded from the broker and the issue becomes
    ''' CurrIssueRecord; an issue that already has records does not change CurrIssueRecord.
    ''' </summary>
    Private Sub DisplayIssueItems(sender As Object, e As EventArgs, item As MasterfileBroker.ISSUERecord)

        Try
            With grdSearchResults
                .ClearGrid()

                If item Is Nothing Then Exit Sub

                If item.ItemRecords Is Nothing Then
                    Dim gp As New MasterfileBroker.MasterfileGetParms.IssueHeaderAndDetailGetParms(__GlobalDistrict.DistNo, item.WhNo, item.YrNo, item.IssueNo)
                    item.ItemRecords = MasterfileBroker.GetIssueItemRecords(EntryPoint._MySocketProxy, gp)
                    CurrIssueRecord = item
                End If
                If item.ItemRecords Is Nothing Then Exit Sub

                If item.ItemRecords.Length < 1 Then Exit Sub

                Dim i As Integer = 0

                For Each iirec As MasterfileBroker.ISSUE_ITEMRecord In item.ItemRecords

                    ' Columns 0 to 7 come from the underlying ISSUE_ITEM value; the later columns
                    ' come from the record's own properties.
                    Dim ii As ISSUE_ITEM = iirec.Value

                    .AddRow()

                    .SetCellValue(0, i, ii.WhNo)
                    .SetCellValue(1, i, ii.YrNo)
                    .SetCellValue(2, i, ii.IsNo)
                    Dim dt As Date = ii.DateAdded
                    If Not isZeroDate(dt) Then
                        .SetCellValue(3, i, GetDateInStandardTELTANORFomat(dt))
                    End If

                    .SetCellValue(4, i, Trim(item.Desc))
                    .SetCellValue(5, i, ii.SiteNo)
                    ' The site name shown is that of the currently selected site, not one looked
                    ' up from ii.SiteNo.
                    .SetCellValue(6, i, GetSelectedSiteName())
                    .SetCellValue(7, i, ii.LineNo)
                    .SetCellValue(8, i, IIf(iirec.ItemOnFile, "On file", "Unsaved"))
                    ' The stock record is fetched only when missing and is cached on the record.
                    ' The description and unit price shown still come from the record's stored
                    ' properties, not from this stock record.
                    If iirec.TheStockRecord Is Nothing Then
                        iirec.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, iirec.WhNo, iirec.YrNo, iirec.SkNo))
                    End If
                    .SetCellValue(9, i, iirec.SkNo)
                    .SetCellValue(10, i, iirec.StockLongDescription)
                    .SetCellValue(11, i, FormatNumericString(iirec.UnitPrice, "#0.0000"))
                    ' Quantity columns here use __DecPrec for decimals rather than the pn rule
                    ' used when copying.
                    .SetCellValue(12, i, GetFormattedNumericValue(iirec.OrderAmt, __DecPrec, 9, True))
                    .SetCellValue(13, i, FormatNumericString(iirec.TotalCost, "#,##0.00"))
                    .SetCellValue(14, i, iirec.UnitOfIssue)
                    .SetCellValue(15, i, GetStatusDescription(Trim(iirec.Status)))
                    .SetCellValue(16, i, iirec.PLNo)
                    Dim acctText As String = Me.acctHAC.FormatAcct(iirec.AcctClass)
                    .SetCellValue(17, i, acctText)
                    .SetCellValue(18, i, GetFormattedNumericValue(iirec.QtyBackIssued, __DecPrec, 9, True))
                    .SetCellValue(19, i, iirec.BIDescription)
                    .SetCellValue(20, i, GetFormattedNumericValue(iirec.QtyBIRecvd, __DecPrec, 9, True))
                    .SetCellValue(21, i, GetFormattedNumericValue(iirec.CancelAmt, __DecPrec, 9, True))
                    .SetCellValue(22, i, GetFormattedNumericValue(iirec.CreditAmt, __DecPrec, 9, True))
                    .SetCellValue(23, i, GetFormattedNumericValue(iirec.NetQtyIssued, __DecPrec, 9, True))
                    .SetCellValue(24, i, Trim(iirec.AddedBy))
                    dt = iirec.DateAdded
                    If Not isZeroDate(dt) Then
                        .SetCellValue(25, i, GetDateInStandardTELTANORFomat(dt))
                    End If
                    .SetCellValue(26, i, Trim(iirec.ChangedBy))
                    dt = iirec.DateChanged

                    If Not isZeroDate(dt) Then
                        .SetCellValue(27, i, GetDateInStandardTELTANORFomat(dt))
                    End If
                    .SetCellValue(28, i, MakeTime(iirec.TimeStamp))
                    ' i is the row index; it matches the row just added because the grid was
                    ' cleared before the loop.
                    .Rows(i).Tag = iirec

                    i = i + 1
                Next
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Always returns a launch info object; Dist, FY and Code are set only when CurrMFRecord
    ''' exists. On Error Resume Next makes any failing assignment be skipped, and the rest still
    ''' run.
    ''' </summary>
    Protected Overrides Function GetAttachmentLaunchInfo() As AttachmentsManager.AttachmentLaunchInfo
        GetAttachmentLaunchInfo = New AttachmentsManager.AttachmentLaunchInfo
        On Error Resume Next
        If CurrMFRecord IsNot Nothing Then
            GetAttachmentLaunchInfo.Dist = TELTANORClass.UserDiNo
            GetAttachmentLaunchInfo.FY = CurrMFRecord.YrNo
            GetAttachmentLaunchInfo.Code = CurrMFRecord.IssueNo
        End If
    End Function

    ''' <summary>
    ''' Base startup runs first; everything after it is wrapped so that an exception stops the
    ''' remaining setup without raising an error.
    ''' </summary>
    Protected Overrides Sub PeformStartupChores()

        MyBase.PeformStartupChores()

        Try

            tss1.Visible = True
            csmInspectStock.Visible = True
            csmTrackStock.Visible = True

            tss2.Visible = True
            tsbInspectStock.Visible = True
            tsbTrackStock.Visible = True
            ' The inspect and track buttons are shown but start disabled.
            tsbInspectStock.Enabled = False
            tsbTrackStock.Enabled = False

            tsmIssueItems.Visible = True
            tsmAutoCopyDefaultAccount.Visible = True
            ' The auto-copy menu item is shown but disabled, and its check mark starts from the
            ' saved setting.
            tsmAutoCopyDefaultAccount.Enabled = False
            tsmAutoCopyDefaultAccount.Checked = __SettingsAutoCopyDefaultAccount

            _maskedTB = qdtIssueDt.MaskedTB

            RemoveLabelBorders()

            tsbAddItem.Image = GetTELTANORIcon("icoCREATE24").ToBitmap()
            tsbClearItem.Image = GetTELTANORIcon("icoERASE24").ToBitmap()
            tsbCopyDefaultAcct.Image = GetTELTANORIcon("icoCREATERAW24").ToBitmap
            tsbRemoveIssueItemLine.Image = GetTELTANORIcon("icoDELETE24").ToBitmap
            tsbClearUnsavedIssueItems.Image = GetTELTANORIcon("icoERASE24").ToBitmap()
            tsbIssueItemGridOutput.Image = GetTELTANORIcon("icoTABLE24").ToBitmap

            ChangeDatePickerStyle(Me, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORDatePickerStyle.DatePickerYearMonthDayStyle)
            ClearDatesOnForm(Me)

            lblAcctClassHeader_1.Text = Trim(__GlobalDistrict.Value.AcctTitle)
            lblAcctClassHeader_2.Text = lblAcctClassHeader_1.Text

            ' Column 17 takes the district's account title as its header, and wrapping is turned
            ' off for both the header and the cells.
            grdSearchResults.Columns(17).HeaderText = lblAcctClassHeader_1.Text
            grdSearchResults.Columns(17).HeaderCell.Style.WrapMode = System.Windows.Forms.DataGridViewTriState.False
            grdSearchResults.Columns(17).DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.False

            SetUpAccountClass(Me.acctHAC, __GlobalDistrict.Value)
            SetUpAccountClass(Me.acctIAC, __GlobalDistrict.Value)

            InitDescriptionDictionaries()

            MasterfileBroker.PopulateSitesInCombo(Me.cmbSite, TELTANORClass.UserDiNo, False, False)

            ' The site combo is a tab stop only when more than one site is listed.
            cmbSite.TabStop = (cmbSite.Items.Count > 1)

            LoadInstaprintSetting()
            ' A failure to load the help icon for the error provider is ignored.
            Try
                ErrorProvider1.Icon = GetTELTANORIcon("icoHELP16")
            Catch ex As Exception

            End Try

            ' The status panel shows whether account summarization is ON or OFF for this user's
            ' issue update security.
            Dim sts As String = "Account Summarization: "

            If UserSecurityManager.USERSEC_ACSBB.IsAccountSummarizationOnForISUPDT Then
                sts &= "ON"
            Else
                sts &= "OFF"
            End If

            SSManager.UsersecPanel.Text = sts

        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub AutoCopyDefaultAccount(sender As Object, e As EventArgs)
        ' Stores the menu check state as the shared setting used on the next startup.
        __SettingsAutoCopyDefaultAccount = tsmAutoCopyDefaultAccount.Checked
    End Sub

    Protected Overrides Sub HandleInstaprintOptionsClick(sender As Object, e As EventArgs)
        Try
            ' The menu item's Tag holds the InstaprintSettings value. A sender or Tag of another
            ' type throws, the error is ignored, and the setting stays as it was.
            __SettingsISUPDTInstaprintSettings = CType(CType(sender, System.Windows.Forms.ToolStripMenuItem).Tag, InstaprintSettings)
            LoadInstaprintSetting()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Keeps two sets of three menu items, tsm and tsmi, in step, so that one item of each set is
    ''' checked. A value outside the three cases leaves all check marks unchanged.
    ''' </summary>
    Private Sub LoadInstaprintSetting()
        Try
            Select Case __SettingsISUPDTInstaprintSettings
                Case InstaprintSettings.NeverInstaprint
                    tsmInstaprintNeverGenerate.Checked = True
                    tsmInstaprintPromptGenerate.Checked = False
                    tsmInstaprintAlwaysGenerate.Checked = False
                    tsmiInstaprintNeverGenerate.Checked = True
                    tsmiInstaprintPromptGenerate.Checked = False
                    tsmiInstaprintAlwaysGenerate.Checked = False
                Case InstaprintSettings.AskBeforeInstaprint
                    tsmInstaprintNeverGenerate.Checked = False
                    tsmInstaprintPromptGenerate.Checked = True
                    tsmInstaprintAlwaysGenerate.Checked = False
                    tsmiInstaprintNeverGenerate.Checked = False
                    tsmiInstaprintPromptGenerate.Checked = True
                    tsmiInstaprintAlwaysGenerate.Checked = False
                Case InstaprintSettings.AlwaysInstaprint
                    tsmInstaprintNeverGenerate.Checked = False
                    tsmInstaprintPromptGenerate.Checked = False
                    tsmInstaprintAlwaysGenerate.Checked = True
                    tsmiInstaprintNeverGenerate.Checked = False
                    tsmiInstaprintPromptGenerate.Checked = False
                    tsmiInstaprintAlwaysGenerate.Checked = True
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Public Overrides Sub ClearForm()

        MyBase.ClearForm()

        Try

            acctHAC.ClipText = Nothing
            acctIAC.ClipText = Nothing

            acctHAC.AllowLookUp = False
            acctIAC.AllowLookUp = False

            ' Warehouse, year and site are filled only when empty, so values already on screen
            ' survive a clear.
            If String.IsNullOrEmpty(Me.txtWH.Text) Then
                Me.txtWH.Text = __GlobalWarehouse.Key
            End If

            If String.IsNullOrEmpty(Me.txtFY.Text) Then
                ' Takes the third and fourth characters, so a four-digit FY gives its last two
                ' digits. A shorter string throws, and the outer Catch then skips the rest of the
                ' reset.
                Me.txtFY.Text = __GlobalFY.FY.Substring(2, 2)
            End If
            If String.IsNullOrEmpty(Me.cmbSite.Text) Then
                SelectItemByTag(cmbSite, __GlobalSite.Key)
            End If

            If Me.Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD_DATA_FORM_MODE Then

                ' With auto-numbering on, the issue number shows the STR_AUTO marker instead of
                ' being left blank.
                If AutoNumberingOn Then
                    Me.txtIssueNo.Text = STR_AUTO
                Else
                    Me.txtIssueNo.Clear()
                End If

            End If

            ' The date is cleared and set to tomorrow, but the last assignment wins: the software
            ' date for the user's year.
            Me.qdtIssueDt.ClearDate()
            Me.qdtIssueDt.Value = GetTomorrow()
            Me.qdtIssueDt.Value = GlobalServerCalls.GetSoftwareDate(TELTANORClass.UserYear).SoftwareDate

            ' The header description is kept unless the user's security has description carryover
            ' turned off.
            If Not UserSecurityManager.USERSEC_ISUPDT.DescriptionCarryover Then
                Me.txtHeaderDesc.Clear()
            End If

            Me.txtStockNo.Clear()

            Me.txtQtyIssued.Clear()
            Me.txtQtyBI.Clear()
            Me.txtBIDesc.Clear()
            Me.chkBI.Checked = False
            grdSearchResults.ClearGrid()
            ' The running total is reset with the grid so that it matches the now-empty list of
            ' lines.
            Me.CurrRunningTotal = 0

            ' The site and warehouse validation handlers run again so that dependent state matches
            ' the defaulted site and warehouse.
            HandleSiteValidation(Me, EventArgs.Empty)
            HandleWarehouseValidation(Me, EventArgs.Empty)

            ' Focus goes to the issue number when it can be edited, otherwise to the date's text
            ' box.
            If Not txtIssueNo.Editable Then
                Me.qdtIssueDt.MaskedTB.Focus()
            Else
                Me.txtIssueNo.Focus()
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class

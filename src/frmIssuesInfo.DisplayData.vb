' Loads an issue record into the maintenance form, sets which controls can be edited in each form
' mode, and checks the issue before it is saved. DisplayData reads CurrMasterfileRecord, which
' SetFormMode replaces with an empty ISSUERecord on entering add mode. When a copy is being made,
' DisplayData takes the site, description and item lines from __CopyIssueRecord and falls back to
' the global warehouse, fiscal year and site for empty fields. ValidateData builds one
' consolidated budget-check buffer from the grid rows and sends it to the server in a single call.
' It returns True only when no error is reported and the user accepts any warnings.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase.Models.Interfaces
Imports TELTANORSystem.wrappers

Partial Public Class frmIssuesInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "    Constants and Variables   "


#End Region


#Region "DisplayData"

    ''' <summary>
    ''' Runs the base display first and then returns quietly if there is no current record. The form
    ''' is disabled while controls are filled and re-enabled in the Finally block even if a step
    ''' throws. TrackDataChange is switched on only after all the assignments below are done.
    ''' </summary>
    Public Overrides Sub DisplayData()

        MyBase.DisplayData()

        If CurrMasterfileRecord Is Nothing Then Return

        Dim theIssue As ISSUE
        Dim auditDate As Date
        Dim sTime As String
        Dim addedOn, changedOn, addedBy, changedBy As String
        addedOn = Nothing
        changedOn = Nothing
        addedBy = Nothing
        changedBy = Nothing

        Try
            ' CType throws when Value is not an ISSUE, and the Catch then returns with the form
            ' left as the base display set it.
            theIssue = CType(CurrMasterfileRecord.Value, ISSUE)
        Catch ex As Exception
            Return
        End Try

        DisplayStatus("Initializing...please wait")
        Me.Enabled = False
        Try


        txtWH.Text = theIssue.WhNo
        txtFY.Text = theIssue.YrNo

        Dim r_siteno As String = GetFixedLengthString(theIssue.SiteNo, 4, "0"c, False)
        If __MakeACopy Then
            r_siteno = GetFixedLengthString(__CopyIssueRecord.SiteNo, 4, "0"c, False)
        End If

        ' Outside add mode, or when copying, the record's site may be missing from the combo's
        ' list. A placeholder entry tagged with the padded site number is added so SelectItemByTag
        ' below can still select it. Any exception from ContainsTag or AddItem is ignored.
        If Mode <> DATA_FORM_MODE.ADD_MODE OrElse __MakeACopy Then
            With cmbSite
                Try
                    If Not .ContainsTag(r_siteno) Then
                        .AddItem(r_siteno & " - <INACCESSIBLE>", r_siteno)
                    End If
                Catch ex As Exception
                End Try
            End With
        End If
        SelectItemByTag(cmbSite, r_siteno)

        ' These defaults only take effect when the record left the fields blank. For the year,
        ' Substring(2, 2) keeps the last two digits of a four-character year, so "2024" becomes
        ' "24".
        If String.IsNullOrEmpty(txtWH.Text) Then
            txtWH.Text = __GlobalWarehouse.Key
        End If

        If String.IsNullOrEmpty(txtFY.Text) Then
            txtFY.Text = __GlobalFY.FY.Substring(2, 2)
        End If

        If String.IsNullOrEmpty(cmbSite.Text) Then
            SelectItemByTag(cmbSite, __GlobalSite.Key)
        End If

        acctHAC.AllowLookUp = False
        acctIAC.AllowLookUp = False

        If Mode = DATA_FORM_MODE.ADD_MODE Then
            ' In add mode the issue number shows the STR_AUTO placeholder when auto numbering is
            ' on, and is cleared otherwise so the user can type one.
            If AutoNumberingOn = True Then txtIssueNo.Text = STR_AUTO Else txtIssueNo.Clear()
        Else
            txtIssueNo.Text = theIssue.No
        End If

        If Mode <> DATA_FORM_MODE.ADD_MODE Then
            With qdtIssueDt
                ' Setting tomorrow first means the next assignment of today is always a change of
                ' value. A zero DateStamp leaves the date at today.
                .Value = GetTomorrow()
                .Value = Date.Today

                If isZeroDate(theIssue.DateStamp) = False Then
                    .Value = theIssue.DateStamp
                End If
            End With
        Else
            qdtIssueDt.Value = GetTomorrow()
            ' In add mode the date comes from the server's software date for the user's year, not
            ' from the local clock.
            qdtIssueDt.Value = GlobalServerCalls.GetSoftwareDate(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear).SoftwareDate
        End If

        txtHeaderDesc.Text = Trim(theIssue.Desc)

        If __MakeACopy Then
            txtHeaderDesc.Text = Trim(__CopyIssueRecord.Desc)
        End If

        ' Existing issues load their item lines from the current record, while a copy loads the
        ' lines of the issue being copied.
        If Mode <> DATA_FORM_MODE.ADD_MODE Then DisplayIssueItems(Me, EventArgs.Empty, CType(CurrMasterfileRecord, MasterfileBroker.ISSUERecord))
        If __MakeACopy Then DisplayCopyIssueItems()

        ' With one account per issue, the account in column 17 of the last grid row is treated as
        ' the issue's account. It is written into an empty HAC field, and the field and its lookup
        ' button are then locked so every line uses the same account.
        If Mode = DATA_FORM_MODE.EDIT_MODE AndAlso (Not CurrWHParmRecord Is Nothing) AndAlso CurrWHParmRecord.OneAccountPerIssue Then
            Dim prevAcct As String = String.Empty
            With grdSearchResults
                If .Rows.Count > 0 Then prevAcct = Convert.ToString(.Item(17, .Rows.Count - 1).Value)
            End With

            'if the ONE ACCOUNT PER ISSUE option is checked then fill the 
            '     ..."critical information" HAC and do not allow the user to change it...

            If Not String.IsNullOrEmpty(prevAcct) AndAlso String.IsNullOrEmpty(acctHAC.ClipText) Then
                acctHAC.Text = prevAcct
                acctHAC.Editable = False
                acctHAC.AllowLookUp = False
                btnHACLU.Enabled = False
            End If


        End If

        ' The same one-account rule is applied to a copy, using the lines that
        ' DisplayCopyIssueItems just placed in the grid.
        If __MakeACopy AndAlso (Not CurrWHParmRecord Is Nothing) AndAlso CurrWHParmRecord.OneAccountPerIssue Then
            Dim prevAcct As String = String.Empty
            With grdSearchResults
                If .Rows.Count > 0 Then prevAcct = Convert.ToString(.Item(17, .Rows.Count - 1).Value)
            End With

            'if the ONE ACCOUNT PER ISSUE option is checked then fill the 
            '     ..."critical information" HAC and do not allow the user to change it...

            If Not String.IsNullOrEmpty(prevAcct) AndAlso String.IsNullOrEmpty(acctHAC.ClipText) Then
                acctHAC.Text = prevAcct
                acctHAC.Editable = False
                acctHAC.AllowLookUp = False
                btnHACLU.Enabled = False
            End If


        End If

        ' Existing records show STR_NULL_ID for a blank operator. New records default a blank
        ' operator to the logged-in user and show "??/??/????" for dates that do not exist yet.
        If Mode <> DATA_FORM_MODE.ADD_MODE Then
            addedBy = Trim(theIssue.OprIdAdd)
            changedBy = Trim(theIssue.OprIdChg)
            If addedBy = "" Then addedBy = STR_NULL_ID
            If changedBy = "" Then changedBy = STR_NULL_ID


            'get the date and convert to standard mm/dd/yyyy format
            auditDate = theIssue.DateAdded
            ' IIf evaluates both branches, so GetDateInStandardTELTANORFomat is called even when
            ' the date is zero, and only the chosen result is kept.
            addedOn = IIf(isZeroDate(auditDate), STR_NULL_DATE, GetDateInStandardTELTANORFomat(auditDate))
            auditDate = theIssue.DateChged
            changedOn = IIf(isZeroDate(auditDate), STR_NULL_DATE, GetDateInStandardTELTANORFomat(auditDate))

            'get the time
            If theIssue.TimeStamp = 0 Then sTime = STR_NULL_TIME Else sTime = HPTimetoStrMulti(theIssue.TimeStamp, "HH:mm:ss")

        Else
            addedBy = Trim(theIssue.OprIdAdd)
            changedBy = Trim(theIssue.OprIdChg)
            If addedBy = "" Then addedBy = Trim(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName)
            If changedBy = "" Then changedBy = Trim(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName)


            'get the date and convert to standard mm/dd/yyyy format
            auditDate = theIssue.DateAdded
            addedOn = IIf(isZeroDate(auditDate), "??/??/????", GetDateInStandardTELTANORFomat(auditDate))
            changedOn = "??/??/????"


            'get the time
            If theIssue.TimeStamp = 0 Then sTime = STR_NULL_TIME Else sTime = HPTimetoStrMulti(theIssue.TimeStamp, "HH:mm:ss")
        End If

        ' The time is put on the "Added" line in add mode, and in other modes when the record has
        ' no change date. In edit mode, cancel mode, or when a change date exists, it goes on the
        ' "Changed" line.
        If Mode = DATA_FORM_MODE.ADD_MODE Then
            lblAddedBy.Text = "Added by: " & addedBy & " on: " & addedOn & " at: " & sTime
            lblLastChangedBy.Text = "Changed by: " & changedBy & " on: " & changedOn

        ElseIf Mode = DATA_FORM_MODE.EDIT_MODE Then
            lblAddedBy.Text = "Added by: " & addedBy & " on: " & addedOn
            lblLastChangedBy.Text = "Changed by: " & changedBy & " on: " & changedOn & " at: " & sTime

        ElseIf Mode = DATA_FORM_MODE.CANCEL_MODE Then
            lblAddedBy.Text = "Added by: " & addedBy & " on: " & addedOn
            lblLastChangedBy.Text = "Changed by: " & changedBy & " on: " & changedOn & " at: " & sTime
        Else
            If isZeroDate(theIssue.DateChged) Then
                lblAddedBy.Text = "Added by: " & addedBy & " on: " & addedOn & " at: " & sTime
                lblLastChangedBy.Text = "Changed by: " & changedBy & " on: " & changedOn
            Else
                lblAddedBy.Text = "Added by: " & addedBy & " on: " & addedOn
                lblLastChangedBy.Text = "Changed by: " & changedBy & " on: " & changedOn & " at: " & sTime
            End If
        End If

        ' Runs the warehouse and site validation handlers against the displayed values. The Cancel
        ' flag each one might set is not read here.
        HandleWarehouseValidation(Me, New System.ComponentModel.CancelEventArgs())
        HandleSiteValidation(Me, New System.ComponentModel.CancelEventArgs())

        Finally
            Me.Enabled = True
        End Try

        TrackDataChange = True
        DisplayStatus(Nothing)

        ' In add mode focus goes to the issue number if editable, then the date, then the site.
        ' Focus skips to the description when the site combo has at most one entry. Other modes
        ' start at the stock number entry.
        If Mode = DATA_FORM_MODE.ADD_MODE Then
            If txtIssueNo.Editable Then
                txtIssueNo.Focus()
            ElseIf qdtIssueDt.Editable Then
                qdtIssueDt.Focus()
            Else
                Try
                    If cmbSite.Items.Count <= 1 Then
                        txtHeaderDesc.Focus()
                    Else
                        cmbSite.Focus()
                    End If
                Catch ex As Exception
                    cmbSite.Focus()
                End Try
            End If
        Else
            txtStockNo.Focus()
        End If

    End Sub

#End Region


#Region "SetFormMode"

    ''' <summary>
    ''' Key header fields can only be changed in add mode, and the issue number only when auto
    ''' numbering is off. The HAC account is editable in every mode except default. Everything in
    ''' the Try block is guarded, so the attachment setup after it always runs.
    ''' </summary>
    Public Overrides Sub SetFormMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

        MyBase.SetFormMode(theMode)

        Try

            If theMode = DATA_FORM_MODE.EDIT_MODE Then
                SSManager.DataAccessModePanel.Text = "(X)tendMode"
            End If

            tsbInspect.Enabled = False


            txtFY.Editable = (theMode = DATA_FORM_MODE.ADD_MODE)
            txtWH.Editable = (theMode = DATA_FORM_MODE.ADD_MODE)
            txtIssueNo.Editable = (theMode = DATA_FORM_MODE.ADD_MODE AndAlso Not AutoNumberingOn)

            txtIssueNo.TabStop = ((Mode = DATA_FORM_MODE.DEFAULT_MODE) OrElse txtIssueNo.Editable)

            ' IsIssueDateChangeable decides whether the date is editable. The masked box only gets
            ' a tab stop when the date can be edited.
            qdtIssueDt.Editable = Me.IsIssueDateChangeable
            qdtIssueDt.MaskedTB.TabStop = qdtIssueDt.Editable

            cmbSite.Editable = (theMode = DATA_FORM_MODE.ADD_MODE)

            txtHeaderDesc.Editable = (theMode = DATA_FORM_MODE.ADD_MODE)

            btnHACLU.Enabled = theMode <> DATA_FORM_MODE.DEFAULT_MODE
            acctHAC.Editable = theMode <> DATA_FORM_MODE.DEFAULT_MODE

            ' Status, packing, cancel, credit, net quantity and audit columns are hidden while
            ' adding, since new lines have none of these values yet.
            colStatus.Visible = (theMode <> DATA_FORM_MODE.ADD_MODE)
            colPLNo.Visible = (theMode <> DATA_FORM_MODE.ADD_MODE)
            colBIRecd.Visible = (theMode <> DATA_FORM_MODE.ADD_MODE)
            colCancelled.Visible = (theMode <> DATA_FORM_MODE.ADD_MODE)
            colCredited.Visible = (theMode <> DATA_FORM_MODE.ADD_MODE)
            colNetQtyIssued.Visible = (theMode <> DATA_FORM_MODE.ADD_MODE)
            colAddedBy.Visible = (theMode <> DATA_FORM_MODE.ADD_MODE)
            colDateAdded.Visible = (theMode <> DATA_FORM_MODE.ADD_MODE)
            colChangedBy.Visible = (theMode <> DATA_FORM_MODE.ADD_MODE)
            colDateChanged.Visible = (theMode <> DATA_FORM_MODE.ADD_MODE)
            colTimeStamp.Visible = (theMode <> DATA_FORM_MODE.ADD_MODE)


            chkBI.Editable = UserSecurityManager.USERSEC_ISUPDT.BackIssuesAllowed

            tsbAdd.Enabled = False
            tsbDelete.Enabled = False


            If theMode = DATA_FORM_MODE.ADD_MODE Then

                ' A fresh empty record is installed here so that DisplayData shows blank fields
                ' plus the global defaults.
                CurrMasterfileRecord = New MasterfileBroker.ISSUERecord()

                If txtIssueNo.Editable Then
                    txtIssueNo.Focus()
                ElseIf qdtIssueDt.Editable Then
                    qdtIssueDt.Focus()
                Else
                    Try
                        If cmbSite.Items.Count <= 1 Then
                            txtHeaderDesc.Focus()
                        Else
                            cmbSite.Focus()
                        End If
                    Catch ex As Exception
                        cmbSite.Focus()
                    End Try
                End If
            End If

            EnableDisableNavigationButtons(False)
        Catch ex As Exception

        End Try


        ' Attachment access is looked up for the calling context. The buttons are always visible
        ' but are enabled only with access and never in add mode, when no issue exists yet to
        ' attach to.
        _CurrAttachmentAccess = AttachmentsManager.GetAttachmentAccessForModule(CallingContext)

        tsbAttachments.Visible = True
        tsmAttachments.Visible = True

        tsbAttachments.Enabled = (_CurrAttachmentAccess.HasAccess _
                                  AndAlso Not (theMode = DATA_FORM_MODE.ADD_MODE))

        tsmAttachments.Enabled = (_CurrAttachmentAccess.HasAccess _
                                  AndAlso Not (theMode = DATA_FORM_MODE.ADD_MODE))


    End Sub

    ''' <summary>
    ''' In add mode fills the warehouse and year defaults, as DisplayData does, and focuses the
    ''' issue number or the date. Other modes focus the date when the control exists, and any
    ''' exception is ignored.
    ''' </summary>
    Protected Overrides Sub BringFocusToControlAccordingToMode()

        Try

            If Mode = DATA_FORM_MODE.ADD_MODE Then

                If String.IsNullOrEmpty(txtWH.Text) Then
                    txtWH.Text = __GlobalWarehouse.Key
                End If

                If String.IsNullOrEmpty(txtFY.Text) Then
                    txtFY.Text = __GlobalFY.FY.Substring(2, 2)
                End If


                If txtIssueNo.Editable = False Then
                    qdtIssueDt.Focus()
                Else
                    txtIssueNo.Focus()
                End If

            ElseIf Not qdtIssueDt Is Nothing Then
                qdtIssueDt.Focus()

            End If


        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Validations"

    ''' <summary>
    ''' Fails at once in default mode or when the grid has no lines. Each failure reports through
    ''' DisplayStatus and usually moves focus to the field to fix.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        Dim ALLOC As MasterfileBroker.ISSUE_ITEMRecord

        If Mode = DATA_FORM_MODE.DEFAULT_MODE Then Return False

        If (grdSearchResults.Rows.Count < 1) Then
            DisplayStatus("At least one issue item line must be added")
            txtStockNo.Focus()
            Return False
        End If

        Try

            ' The test passes when CurrGLMode is any substring of "XE12", such as "E" or "12". An
            ' exception here is swallowed, and validation continues.
            If Not "XE12".Contains(CurrGLMode) Then
                DisplayStatus(CurrGLMode & " is not a valid GL Mode. GL Mode can be either E or X.")
                Return False
            End If

        Catch ex As Exception

        End Try

        Dim accounts As String() = Nothing
        Dim accountCount As Integer = 0

        ' Sets hardSoftErrFlag to "H" or "S" from the user's fund-checking setting. Any other
        ' setting leaves the flag's previous value in place.
        If UserSecurityManager.USERSEC_ISUPDT.AccountFundChecking = UserSecurityManager.ErrorProcessing.HardError Then
            hardSoftErrFlag = "H"
        ElseIf UserSecurityManager.USERSEC_ISUPDT.AccountFundChecking = UserSecurityManager.ErrorProcessing.SoftError Then
            hardSoftErrFlag = "S"
        End If

        Dim errCheckBuff = New GlobalServerCalls.BudgetCheckConsolidatedRequestBuffer(hardSoftErrFlag)

        ' In edit mode only lines not yet on file are validated and budget-checked, keyed by their
        ' 1-based row number. The distinct account classes of all lines, old and new, are counted
        ' against the 99-account limit.
        If Mode = DATA_FORM_MODE.EDIT_MODE Then
            Dim anyActualNewItems As Boolean = False

            For Each grdRow As System.Windows.Forms.DataGridViewRow In grdSearchResults.Rows
                ALLOC = TryCast(grdRow.Tag, MasterfileBroker.ISSUE_ITEMRecord)
                ' Every row must carry an ISSUE_ITEMRecord in its Tag, and a row without one fails
                ' validation without any message.
                If ALLOC Is Nothing Then Return False

                Dim uacctHAC As String = ALLOC.UnformattedAcctClass

                'if item exists in stock then do not include this in the fund checking
                If ALLOC.ItemOnFile = False Then
                    If ValidateIssueItemInfoInGrid(Me, EventArgs.Empty, ALLOC, CStr(grdRow.Index + 1)) = False Then
                        grdSearchResults.GoToRow(grdRow.Index)
                        Return False
                    End If

                    Dim request = New GlobalServerCalls.BudgetCheckRequestBuffer(CurrFY.FY.Substring(2), TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, uacctHAC, ALLOC.TotalCost, "W", PROGRAM_NAME, hardSoftErrFlag)
                    errCheckBuff.Add((grdRow.Index + 1).ToString, request)
                    anyActualNewItems = True
                End If

                ' Grows the array one slot at a time and adds an account only when not already
                ' present. For lines with accounts A, B, A the array ends as {A, B} with
                ' accountCount 2.
                If accounts Is Nothing Then
                    ReDim accounts(accountCount)
                    accounts(accountCount) = uacctHAC
                    accountCount += 1
                Else
                    If Array.IndexOf(accounts, uacctHAC) < 0 Then
                        ReDim Preserve accounts(accountCount)
                        accounts(accountCount) = uacctHAC
                        accountCount += 1
                    End If
                End If

            Next grdRow

            ' An edit save needs at least one new line, because existing lines are not re-sent.
            If anyActualNewItems = False Then
                DisplayStatus("At least one new issue item line must be added")
                txtStockNo.Focus()
                Return False
            End If

            If accountCount > 99 Then
                DisplayStatus("ERROR! Too many surcharges for this issue. Cannot update. Please increase surcharge table.")
                txtStockNo.Focus()
                Return False
            End If


        ElseIf Mode = DATA_FORM_MODE.ADD_MODE Then
            ' Adding requires a selected site. Every line is then validated and added to the
            ' budget-check buffer, since none are on file yet.
            If cmbSite.SelectedIndex < 0 OrElse String.IsNullOrEmpty(cmbSite.Text) Then
                DisplayStatus("Please select the Site")
                cmbSite.Focus()
                Return False
            End If


            'contains IssueItms
            For Each grdRow As System.Windows.Forms.DataGridViewRow In grdSearchResults.Rows
                ALLOC = TryCast(grdRow.Tag, MasterfileBroker.ISSUE_ITEMRecord)
                If ALLOC Is Nothing Then Return False
                If ValidateIssueItemInfoInGrid(Me, EventArgs.Empty, ALLOC, CStr(grdRow.Index + 1)) = False Then
                    grdSearchResults.GoToRow(grdRow.Index)
                    Return False
                End If

                Dim request = New GlobalServerCalls.BudgetCheckRequestBuffer(CurrFY.FY.Substring(2), TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, ALLOC.UnformattedAcctClass, ALLOC.TotalCost, "W", PROGRAM_NAME, hardSoftErrFlag)
                errCheckBuff.Add((grdRow.Index + 1).ToString(), request)
            Next

        End If


        ' The server is called only when there is at least one request. A check error reported by
        ' the server stops the save at once. AreAllValid sets someErrorOccurred when any line has
        ' a real error.
        If errCheckBuff.Count > 0 Then
            Dim cr = GlobalServerCalls.PerformBudgetCheckConsolidated(EntryPoint._MySocketProxy, errCheckBuff, 0)
            Dim validationTitles As String = String.Empty
            Dim someErrorOccurred As Boolean = False

            Dim validationmsg As String = String.Empty

            If cr.CheckErrorOccurred Then
                validationmsg = cr.CheckErrorMessage
                DisplayStatus(validationmsg)
                MsgBox(validationmsg, MsgBoxStyle.Critical, "Account Validation")
                Return False
            End If

            If Not cr.AreAllValid(validationTitles, someErrorOccurred) Then
                validationmsg &= cr.ToString(errCheckBuff)
                ' Errors block the save after a message listing each line's result.
                If someErrorOccurred Then
                    validationmsg = "The following Account-class/Budget check error(s)/warning(s) occurred: " & vbNewLine & validationmsg
                    DisplayStatus("Account-class/Budget check errors ocurred")
                    System.Windows.Forms.MessageBox.Show(validationmsg, "Account Validation", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error, System.Windows.Forms.MessageBoxDefaultButton.Button1, System.Windows.Forms.MessageBoxOptions.ServiceNotification, False)
                    Return False
                End If

                ' Warnings only let the user choose, and the default button is No, so pressing
                ' Enter cancels the save.
                validationmsg = "The following Account-class/Budget check warning(s) occurred: " & vbNewLine & validationmsg
                validationmsg &= vbNewLine & "Do you want to Save this Issue?"

                If System.Windows.Forms.MessageBox.Show(validationmsg, "Account Validation", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Warning, System.Windows.Forms.MessageBoxDefaultButton.Button2, System.Windows.Forms.MessageBoxOptions.ServiceNotification, False) <> System.Windows.Forms.DialogResult.Yes Then
                    Return False
                End If
            End If

        End If

        ' Brings the form back to the front after the service-notification message boxes. Any
        ' failure here is ignored, and validation still succeeds.
        Try
            Me.BringToFront()
        Catch ex As Exception
        End Try
        Return True
    End Function


#End Region

End Class

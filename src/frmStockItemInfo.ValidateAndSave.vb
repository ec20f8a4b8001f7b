Imports MasterfileBroker
Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetShared
Imports TELTANORSystem.Databases.SharedData
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Imports System.Diagnostics.CodeAnalysis

Partial Public Class frmStockItemInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "Form Control Routines"

    ''' <summary>
    ''' Enables/Disables controls specific to the form
    ''' </summary>
    ''' <remarks>Standard routine called to enable/disable controls on the form. 
    ''' Controls are enable/disabled according to what is entered in the database or according to the processing mode
    ''' </remarks>
    <SuppressMessage("Microsoft.Usage", "CA1816")> _
    Private Sub DoCustomEnablingDisablingOfControls()
        ' Any exception ends the routine, leaving the remaining controls in whatever state they
        ' already had.
        Try
            ' Nothing is editable in view mode or while the item is deactivated.
            Dim blnEnableFlag As Boolean = (Mode <> DATA_FORM_MODE.enuViewMode) AndAlso Not (CurrIsDeactivated) 'to reflect that the area as being edited
            'indicate to the user that the current form is deactivated
            If CurrIsDeactivated Then 'must inform user that item was deactivated
                tslDeactivate.Visible = True
            Else
                tslDeactivate.Visible = False
            End If

            ' The generic enabling must run before the assignments below, which override it for
            ' individual controls; moving it later would undo them.
            Call EnableDisableControls(blnEnableFlag) 'enable/disable non overridden controls

            Dim blnIsControlPanelVisible As Boolean
            'define local flags to reduce expression evaluations
            blnIsControlPanelVisible = (tabMain.SelectedIndex = 0)

            'enable/disable controls specific to the form
            'make FY editable if We are adding a stock record because FY could have already been set in Global settings
            'We need to do this because the moment the edit mode changes from add to view mode, FY becomes disabled again.
            txtFY.Editable = (Mode = DATA_FORM_MODE.enuAddMode) And blnIsControlPanelVisible
            'make Warehouse editable if We are adding a stock record because Warehouse could have already been set in Global settings
            'We need to do this because the moment the edit mode changes from add to view mode, Warehouse becomes disabled again.
            txtWH.Editable = (Mode = DATA_FORM_MODE.enuAddMode) And blnIsControlPanelVisible

            'Stock Class should become editable once entered because of the ability to change stock class
            txtSCNo.Editable = ((Mode <> DATA_FORM_MODE.enuViewMode) And blnIsControlPanelVisible And (Not CurrIsDeactivated))
            'stock number should not become editable at any time in edit mode because ti is part of the master file key
            txtStockNo.Editable = ((Mode = DATA_FORM_MODE.enuAddMode) And blnIsControlPanelVisible)
            'make tab stops accessible when the control is editable or in the view mode
            txtStockNo.TabStop = ((txtStockNo.Editable = True) Or (Mode = DATA_FORM_MODE.enuViewMode))
            ' FY, warehouse and stock class follow the stock number's tab stop: reachable in add
            ' and view mode, skipped in change mode.
            txtFY.TabStop = txtStockNo.TabStop
            txtWH.TabStop = txtStockNo.TabStop
            txtSCNo.TabStop = txtStockNo.TabStop

            'Description should become editable once entered 
            txtDescription.Editable = ((Mode <> DATA_FORM_MODE.enuViewMode) And blnIsControlPanelVisible And (Not CurrIsDeactivated))
            txtShortDesc.Editable = ((Mode <> DATA_FORM_MODE.enuViewMode) And blnIsControlPanelVisible And (Not CurrIsDeactivated))
            Dim blnFinYrInvolved As Boolean = (Mode = DATA_FORM_MODE.enuAddMode) 'define local flag to reflect if financial data is involved or not

            ' Beginning inventory, AUP and value can only be entered when adding; in view mode
            ' they still take tab stops so they can be read.
            txtBegInventory.Editable = blnFinYrInvolved
            txtBegInventory.TabStop = (Mode <> DATA_FORM_MODE.enuChangeMode)
            txtBegAUP.Editable = blnFinYrInvolved
            txtBegAUP.TabStop = (Mode <> DATA_FORM_MODE.enuChangeMode)
            txtBegValue.Editable = blnFinYrInvolved
            txtBegValue.TabStop = (Mode <> DATA_FORM_MODE.enuChangeMode)

            'include in catalog should become editable if it can be changed normally
            chkInclude.Editable = ((Mode <> DATA_FORM_MODE.enuViewMode) And blnIsControlPanelVisible And
                                   (Not CurrIsDeactivated))
            'AUP and CUP are calculated, so we do not display their tab
            'These fields are updated only from stock transactions
            txtAUP.Editable = False
            txtCurrVal.Editable = False
            txtAUP.TabStop = False
            txtCurrVal.TabStop = False

            'surcharge account and CUP should become editable once specific conditions are met
            'if any stock surcharge account is used
            cmbSCAcct.Editable = ((Mode <> DATA_FORM_MODE.enuViewMode) And (cmbCalcCUP.SelectedIndex > 0) And (Not CurrIsDeactivated))
            'make tab stops accessible if control can be edited or edit mode is on view mode
            cmbSCAcct.TabStop = ((cmbSCAcct.Editable = True) Or (Mode = DATA_FORM_MODE.enuViewMode)) And (Not CurrIsDeactivated)
            ' CUP and the surcharge account open only when a CUP calculation is chosen.
            txtCUP.Editable = ((Mode <> DATA_FORM_MODE.enuViewMode) And (cmbCalcCUP.SelectedIndex > 0) And (Not CurrIsDeactivated))
            'make tab stops accessible if control can be edited or edit mode is on view mode
            txtCUP.TabStop = ((txtCUP.Editable) Or (Mode = DATA_FORM_MODE.enuViewMode)) And (Not CurrIsDeactivated)
            'control should also become editable once not equal to zero
            If Not CBool(lblWHSetting.Tag) Then chkAddWHSC.Checked = False
            If Not CBool(lblSCSetting.Tag) Then chkAddSCSC.Checked = False
            chkAddWHSC.Editable = (Mode <> DATA_FORM_MODE.enuViewMode) And CBool(lblWHSetting.Tag) And (Not CurrIsDeactivated)
            'make tab stops accessible if control can be edited or edit mode is on view mode
            chkAddWHSC.TabStop = ((chkAddWHSC.Editable) Or (Mode = DATA_FORM_MODE.enuViewMode))
            chkAddSCSC.Editable = (Mode <> DATA_FORM_MODE.enuViewMode) And CBool(lblSCSetting.Tag) And (Not CurrIsDeactivated)

            'make tab stops accessible if control can be edited or edit mode is on view mode
            chkAddSCSC.TabStop = ((chkAddSCSC.Editable) Or (Mode = DATA_FORM_MODE.enuViewMode))
            'stock surcharge percentage should become editable once chkAddSISC is checked
            txtStockSurchargePct.Editable = ((Mode <> DATA_FORM_MODE.enuViewMode) And chkAddSISC.Checked) And (Not CurrIsDeactivated)
            'make tab stops accessible if control can be edited or edit mode is on view mode
            txtStockSurchargePct.TabStop = ((txtStockSurchargePct.Editable) Or (Mode = DATA_FORM_MODE.enuViewMode))
            ' The tooltip is shown only when the surcharge boxes can be edited.
            ttAddWHSC.Active = (Mode <> DATA_FORM_MODE.enuViewMode) And Not CurrIsDeactivated

            'enable/disable  controls used to update last Purchase and Inventory values depending 
            'on the security flag
            'we need to check if we have access to the new controls (prior to 6.3.4) as we remove these controls in later versions
            If Not(UserSecurityManager.USERSEC_SKUPDT.AllowChangeToLastPriceFields) Then
                Dim EnableDisableCurrYrInvRecordUsingLastPrice As Boolean = False

                ' Only controls whose exact type is TELTANORTextBox or TELTANORDateTimePicker are
                ' matched, because the types are compared with Is rather than TypeOf. Every text
                ' box not named like "txtPrior" and every date picker in Panel5 is made read-only.
                For Each ctlTemp As Object In Panel5.Controls
                    If ctlTemp.GetType() Is GetType(TELTANORTextBox) Then
                        If Not CType(ctlTemp, TELTANORTextBox).Name.Contains("txtPrior") Then
                            Dim txt As TELTANORTextBox = CType(ctlTemp, TELTANORTextBox)
                            txt.Editable = EnableDisableCurrYrInvRecordUsingLastPrice
                        End If
                    ElseIf ctlTemp.GetType() Is GetType(TELTANORDateTimePicker) Then
                        Dim dtp As TELTANORDateTimePicker = CType(ctlTemp, TELTANORDateTimePicker)
                        dtp.Editable = EnableDisableCurrYrInvRecordUsingLastPrice
                    End If
                Next
            End If

            If Not(UserSecurityManager.USERSEC_SKUPDT.AllowChangeToPriorFY) Then
                Dim EnableDisableCurrYrInvRecordUsingLastPrice As Boolean = False

                ' Only the text boxes whose names contain "txtPrior" are locked here; date pickers
                ' are left as the previous block set them.
                For Each ctlTemp As Object In Panel5.Controls
                    If ctlTemp.GetType() Is GetType(TELTANORTextBox) Then
                        If CType(ctlTemp, TELTANORTextBox).Name.Contains("txtPrior") Then
                            Dim txt As TELTANORTextBox = CType(ctlTemp, TELTANORTextBox)
                            txt.Editable = EnableDisableCurrYrInvRecordUsingLastPrice
                        End If
                    End If
                Next
            End If

            ' Add is unavailable while already adding, and Change only from view mode; both need
            ' the matching right and are off in look-up-only use.
            tsbAdd.Enabled = (Mode <> DATA_FORM_MODE.enuAddMode) AndAlso
                UserSecurityManager.USERSEC_SKUPDT.AllowAdd AndAlso
                Not(LookUpOnly)
            tsbChange.Enabled = (Mode = DATA_FORM_MODE.enuViewMode) AndAlso
                UserSecurityManager.USERSEC_SKUPDT.AllowChangeOrDelete AndAlso
                Not(LookUpOnly)
        Catch exp As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Routine to place focus on a control according to the mode of operation
    ''' Default is to just bring focus on the first data entry control
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub BringFocusToControlAccordingToMode()
        Try
            If Mode = DATA_FORM_MODE.enuAddMode Then
                If String.IsNullOrEmpty(Trim(txtFY.Text)) Then
                    ' Takes the third and fourth characters of the global FY; an FY shorter than
                    ' four characters throws, and the Catch then also skips the focus step.
                    txtFY.Text = modGlobal.__GlobalFY.FY.Substring(2, 2)
                End If
                If String.IsNullOrEmpty(Trim(txtWH.Text)) Then
                    txtWH.Text = modGlobal.__GlobalWarehouse.Key
                End If
                If String.IsNullOrEmpty(Trim(txtSCNo.Text)) Then
                    ' An empty stock class gets focus first; otherwise the class came from
                    ' defaults and entry starts at the stock number.
                    txtSCNo.Focus()
                Else
                    txtStockNo.Focus()
                End If
            ElseIf Mode = DATA_FORM_MODE.enuChangeMode Then
                txtSCNo.Focus()
            End If
        Catch exp As Exception

        End Try
    End Sub

#End Region

#Region "Data Entry Validation/Routines"

    ''' <summary>
    ''' Validates data in the data entry fields before the data is saved.
    ''' </summary>
    ''' <returns>A boolean value indicating whether all data on the form is entered in a valid format or not</returns>
    Public Overrides Function ValidateData() As Boolean

        'validate specific fields and return true if all fields are valid.
        'do generic validation first

        'store display tags for control fields since they do not really carry default values
        Call VirtualReportForm.ValidateNumericValues(txtWH, New EventArgs())
        ' Each key field is passed through the numeric validation handler before its text is read
        ' below.
        Call VirtualReportForm.ValidateNumericValues(txtFY, New EventArgs())
        Call VirtualReportForm.ValidateNumericValues(txtSCNo, New EventArgs())
        Call VirtualReportForm.ValidateNumericValues(txtStockNo, New EventArgs())

            'validate warehouse
            Dim strWH, strFY As String
            Dim strSCNo As String
            Dim strStockNo As String

        strWH = Trim(txtWH.Text)
            If String.IsNullOrEmpty(strWH) Then
                DisplayStatus("Please enter the warehouse number")
                txtWH.Focus()
                Return False
            End If
            'check if warehouse is valid
            If lblWHName.Tag Is Nothing Then
                DisplayStatus("This warehouse is not defined.")
                txtWH.Focus()
                Return False
            End If

            'check if user has access to WH
            If Not (GlobalServerCalls.IsWarehouseAccessible(strWH)) Then
                DisplayStatus("You do not have access to WH: " & strWH)
                txtWH.Focus()
                Return False
            End If

            'validate FY
            strFY = Trim(txtFY.Text)
            If String.IsNullOrEmpty(strFY) Then
                DisplayStatus("Please enter the FY")
                txtFY.Focus()
                Return False
            End If

            'check if user has access to fy
            If Not (GlobalServerCalls.IsFYAccessible(strFY)) Then
                DisplayStatus("You do not have access to FY: " & strFY)
                txtFY.Focus()
                Return False
            End If

            'validate FY
            Dim objWHFYRec As FiscalYear = New FiscalYear(txtWH.Text, strFY)
        If objWHFYRec IsNot Nothing Then
            'check if FY days is open
            If Not (objWHFYRec.Open) Then
                DisplayStatus("FY is not open")
                txtFY.Focus()
                Return False
            End If
            'finally check if the current date is outside the range of allowable dates to add items for the fy
            If (Mode = DATA_FORM_MODE.enuAddMode) AndAlso
            (UserSecurityManager.USERSEC_SKUPDT.OverrideFY = False) Then 'if security ebtry does not allow overriding of fy new stock date entry
                ' The date window is checked only when adding and only for users without the FY
                ' override right.
                If objWHFYRec.ValidateNewItemDateRange(Date.Today, FiscalYear.NewStockFiscalDateRangeType.enuStores) = False Then
                    DisplayStatus("Your security settings do not allow adding a stock record on this date")
                    txtFY.Focus()
                    Return False
                End If
            End If
        Else
            DisplayStatus("The FY control record could not be obtained. Can't validate stock item")
            txtFY.Focus()
            Return False
        End If


            'validate  Stock number  
            strStockNo = Trim(txtStockNo.Text)
            If String.IsNullOrEmpty(strStockNo) Then
                DisplayStatus("Please enter the Stock number")
                txtStockNo.Focus()
                Return False
            End If

            'validate description
            If String.IsNullOrEmpty(Trim(txtDescription.Text)) Then
                DisplayStatus("Please enter the Stock item description")
                txtDescription.Focus()
                Return False
            End If
            'Populate Short Description from Description if Short Description is blank
            If String.IsNullOrEmpty(txtShortDesc.Text) Then
            ' The description is cut to the short description's MaxLength: with MaxLength 10,
            ' "Steel bolts M8" gives "Steel bolt". A short description of only spaces is kept,
            ' because it is tested untrimmed.
            txtShortDesc.Text = Trim(CoreRoutines.GetFixedLengthString(txtDescription.Text, txtShortDesc.MaxLength, " "c, True))
        End If

        'validate primary warehouse locator
            If String.IsNullOrEmpty(Trim(txtPrimaryWHLoc_1.Text)) Then
                DisplayStatus("Please enter the primary warehouse locator")
                txtPrimaryWHLoc_1.Focus()
                Return False
            End If

            'validate stock class
            With CType(CurrWHParmRecord.Value, TELTANORSystem.Databases.STRSYS.STORES_SYSTEM)
            'check if the warehouse locator was set to be edited and if this is an invalid locator
            If (HPYesNoToBoolean(.EditWl) = True AndAlso lblPrimaryWHLoc_1.Tag Is Nothing) Then
                DisplayStatus("The specified warehouse locator is not defined")
                txtPrimaryWHLoc_1.Focus()
                Return False
            End If
            'check if the stock class was set to be edited and if this stock class is invalid
            If (HPYesNoToBoolean(.EditSc) = True AndAlso lblStockClassName.Tag Is Nothing) Then
                DisplayStatus("The specified stock class is not defined")
                txtSCNo.Focus()
                Return False
            End If

            'Alpha added so need to check the integrity of the stock class
            strSCNo = Trim(txtSCNo.Text)
            ' The numeric rule applies only when adding, so existing alphanumeric stock classes
            ' still pass in change mode.
            If Mode = DATA_FORM_MODE.enuAddMode AndAlso
            Not String.IsNullOrEmpty(strSCNo) AndAlso Not IsNumeric(strSCNo) Then
                DisplayStatus("Stock classes must be numeric.")
                txtSCNo.Focus()
                Return False
            End If
            'validate warehouse locators - check if any repeats. Repeats are not allowed
            Dim dictWHLocs As Dictionary(Of String, Object)
            Dim ctl As Control = Nothing
            Dim lbl As Label
            Dim ctlName As String
            Dim strWLCtlValue As String
            Dim objWLVal As Object
            dictWHLocs = New Dictionary(Of String, Object)
            ' Additional locators are txtAWL_1 to txtAWL_40, each paired with the label named by
            ' replacing the "txt" prefix with "lbl".
            For i As Integer = 0 To 39
            ctl = tlpAWL.Controls("txtAWL_" & (i + 1).ToString)
                ctlName = "lbl" & ctl.Name.Substring(3)
                lbl = CType(tlpAWL.Controls(ctlName), Label)
                strWLCtlValue = ctl.Text
                If Not (String.IsNullOrEmpty(Trim(strWLCtlValue))) Then
                    objWLVal = lbl.Tag
                    ' A locator whose label tag is Nothing (undefined) is skipped and never
                    ' counted. Duplicates compare the untrimmed text with case, so "A1" and "A1 "
                    ' are not treated as repeats.
                    If objWLVal IsNot Nothing Then 'if the warehouse locator is defined then check if it was added
                        If dictWHLocs.ContainsKey(strWLCtlValue) Then 'trying to add duplicate so throw error
                            DisplayStatus("Duplicate warehouse locator found")
                            ctl.Focus()
                            Return False
                        Else
                            dictWHLocs.Add(strWLCtlValue, objWLVal)
                        End If
                    End If
                End If
            Next

            'validate unit of order
            If String.IsNullOrEmpty(Trim(txtUnitOrderDesc.Text)) Then
                DisplayStatus("Please enter the unit of order")
                txtUnitOrderDesc.Focus()
                Return False
            End If
            ' Unit of issue defaults to the unit of order, and a blank beginning inventory is
            ' saved as 0.
            If String.IsNullOrEmpty(Trim(txtUnitIssueDesc.Text)) Then
                'Populate Unit of Issue from Unit of Order if Unit of Issue is blank
                txtUnitIssueDesc.Text = Trim(txtUnitOrderDesc.Text)
            End If
            'CUP Disp/entry is enabled only if Calc Surcharge is active in SSDEF and Surcharge account is active.
            'So if Calc Surcharge is active, then surcharge account (if displayed) must be entered.
            If (cmbCalcCUP.SelectedIndex > 0) AndAlso
                (cmbSCAcct.SelectedIndex <= 0) Then
                DisplayStatus("Please specify the surcharge account to use")
                cmbSCAcct.Focus()
                Return False
            End If
            'validate beginning inventory
            If String.IsNullOrEmpty(Trim(txtBegInventory.Text)) Then
                txtBegInventory.Text = "0"
            End If
            'validate ratio unit of order
            Dim nRUOO As Double = 0
            ' TryParse leaves 0 on unparseable text, so a non-numeric ratio is rejected as if it
            ' were zero.
            Double.TryParse(txtRatioUOO.Text, nRUOO)
            If (nRUOO = 0) Then
                DisplayStatus("Please specify the value for ratio UOO")
                txtRatioUOO.Focus()
                Return False
            End If
            'validate ratio unit of issue
            Dim nRUOI As Double = 0
            Double.TryParse(txtToUOI.Text, nRUOI)
            If (nRUOI = 0) Then
                DisplayStatus("Please specify the value for ratio UOI")
                txtToUOI.Focus()
                Return False
            End If
            ' One side of the conversion must be 1: UOO 12 with UOI 1 passes, UOO 12 with UOI 2
            ' fails.
            If (nRUOO <> 1) AndAlso (nRUOI <> 1) Then
                DisplayStatus("Either ratio UOO or UOI should be 1")
                txtRatioUOO.Focus()
                Return False
            End If

            Dim nAmt As Double = 0
            If (chkAddSISC.Checked = True) Then
                ' With the item surcharge on, the percentage must be above 0 and at most 100;
                ' exactly 100 is accepted.
                Double.TryParse(txtStockSurchargePct.Text, nAmt)
                If (Val(nAmt) <= 0) Then
                    DisplayStatus("Please specify the surcharge percentage")
                    txtStockSurchargePct.Focus()
                    Return False
                End If
                If (Val(nAmt) > 100) Then
                    DisplayStatus("A percentage value can't exceed 100")
                    txtStockSurchargePct.Focus()
                    Return False
                End If
            End If

            nAmt = 0
            Double.TryParse(txtRestockingFee.Text, nAmt)
            ' A zero, negative or unparseable fee skips both checks. Only index 2 of cmbDollarPct
            ' gets the 100 cap, matching the percentage message.
            If (Val(nAmt) > 0) Then
                If (cmbDollarPct.SelectedIndex <= 0) Then
                    DisplayStatus("Please specify the Dollar/Percentage")
                    cmbDollarPct.Focus()
                    Return False
                End If
                If (Val(nAmt) > 100) AndAlso (cmbDollarPct.SelectedIndex = 2) Then
                    DisplayStatus("A percentage value can't exceed 100")
                    cmbDollarPct.Focus()
                    Return False
                End If
            End If

            'return true to indicate all data validatey
            Return True
        End With
    End Function

    ''' <summary>
    ''' Saves Data based on the mode the form is in. If the form is in ADD mode, a new record is added. 
    ''' If the form is in change mode, the existing Stock information record gets updated.
    ''' </summary>
    ''' <returns>The result of the post add/change action</returns>
    <SuppressMessage("Microsoft.Usage", "CA1816")>
    Public Overrides Function SaveData() As Boolean
        'validate data first
        If Not (ValidateData()) Then Return False

        ' ValidateData fills in default short description, unit of issue and beginning inventory
        ' before GetData runs.
        GetData()
        'reflect the addition of stock cards to the corresponding sheet
        With CType(CurrClonedMasterfileRecord.Value, TELTANORSystem.Databases.STRSYS.STOCK)
        ' The GL flag starts from the user's AffectGL right and can only be narrowed by the
        ' prompt, never widened.
        Dim blnAffectGL As Boolean = UserSecurityManager.USERSEC_SKUPDT.AffectGL 'flag to decide whether to ask user for GL affect or not
            ' The prompt appears only when adding or when AskAboutGL is set; in every other case
            ' the GL is not affected. AskAboutGL is cleared once asked, so the question is put
            ' once.
            If Mode = DATA_FORM_MODE.enuAddMode OrElse AskAboutGL = True Then 'ask user if we need to affect the GL according to history
                If blnAffectGL Then
                    AskAboutGL = False
                    'ask user if we want to affect GL with new stock item addition
                    blnAffectGL = (MsgBox("Affect GL with this transaction?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Affect GL?") = MsgBoxResult.Yes)
                End If
            Else 'set flag to false to let the user know to be careful about GL affect
                blnAffectGL = False
            End If
            '******************************************************
            'communicate with the server to add or change a record 
            'depending on the mode on the data entry control
            '******************************************************
            Dim CommitOperation As MasterfileCommitOperation
            Dim objRes As MasterfileAddChangeDeleteResult
            CommitOperation = CType(IIf(Mode = DATA_FORM_MODE.enuAddMode, MasterfileBroker.MasterfileCommitOperation.Add, MasterfileBroker.MasterfileCommitOperation.Change), MasterfileBroker.MasterfileCommitOperation)
            objRes = MasterfileBroker.AddChangeStockRecord(EntryPoint._MySocketProxy, New MasterfileAddChangeDeleteRequestParms(CurrClonedMasterfileRecord), blnAffectGL, New STOCKRecord, CommitOperation)
            Dim blnDoesMainFormNeedRefresh As Boolean = False
            Dim blnResult As Boolean
            If (objRes.IsSuccessful) Then 'add/change the stock description records if successful
                Dim deleteSTOCK_EXTRecord As Boolean
                Dim objExtRes As MasterfileAddChangeDeleteResult = Nothing
                'determine if we need to delete a stock extension record that may exist
                deleteSTOCK_EXTRecord = Not IsCurrStockExtRecordNeeded(CurrClonedStockExtRecord)
                Dim objStkRecParms As MasterfileBroker.MasterfileAddChangeDeleteRequestParms = New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(CType(CurrClonedStockExtRecord, MasterfileRecordBase))
                If Not deleteSTOCK_EXTRecord Then 'add/change stock extension record
                    objExtRes = AddChangeStockExtRecord(EntryPoint._MySocketProxy, objStkRecParms, New STOCK_EXTRecord, CommitOperation)
                Else 'delete stock_ext record if one exists
                    objExtRes = AddChangeStockExtRecord(EntryPoint._MySocketProxy, objStkRecParms, New STOCK_EXTRecord(), MasterfileCommitOperation.Delete)
                End If

                If (Not (objExtRes.IsSuccessful)) Then
                    'throw an error to indicate that the add was not completed because the stock_ext record was not added
                    MsgBox("There was an error in saving the stock extension record(s)." & vbNewLine &
                       "Msg from Server: " & Trim(objExtRes.ServerMessage), MsgBoxStyle.Critical, "Error")
                End If

                ' Description records are keyed by the global district, the trimmed warehouse and
                ' the trimmed stock number.
                Dim descParms As MasterfileBroker.StockDescAddChangeDeleteRequestParms = New MasterfileBroker.StockDescAddChangeDeleteRequestParms(modGlobal.__GlobalDistrict.DistNo, Trim(txtWH.Text), Trim(txtStockNo.Text), CurrClonedStockDescRecords)
                objExtRes = AddChangeStockDescRecord(EntryPoint._MySocketProxy, descParms, New STOCK_DESCRecord, CommitOperation)

                    If (Not (objExtRes.IsSuccessful)) Then
                        'throw an error to indicate that the add was not completed because the stock_desc record was not added
                        MsgBox("There was an error in saving the stock description record(s)." & vbNewLine &
                       "Msg from Server: " & Trim(objExtRes.ServerMessage), MsgBoxStyle.Critical, "Error")
                    Else
                        'update displayed code if so
                        Try
                            With CType(CurrClonedMasterfileRecord.Value, TELTANORSystem.Databases.STRSYS.STOCK)
                                Dim blnCalcFlagValue As Boolean = HPYesNoToBoolean(.CatFlag)
                                ' The main form is told about a catalog flag change only in change
                                ' mode and only when the saved flag differs from
                                ' LastIncludeInCatalogFlag.
                                If (Mode = DATA_FORM_MODE.enuChangeMode) AndAlso (blnCalcFlagValue <> LastIncludeInCatalogFlag) Then
                                    EntryPoint._mainForm.OnStockIncludeInCatalogChanged(Me, EventArgs.Empty, CType(CurrClonedMasterfileRecord, MasterfileBroker.STOCKRecord))
                                End If
                            End With
                            ' The main form refresh after an add happens only when the description
                            ' save succeeded.
                            blnDoesMainFormNeedRefresh = True
                        Catch ex As Exception
                        End Try
                    End If
                End If

                ' This runs whether or not the stock save succeeded, and its return is the only
                ' result of SaveData; failures of the extension or description saves are shown in
                ' message boxes but never change it.
                blnResult = TakePostAddChangeDeleteAction(Me, CommitOperation, objRes)

        Try

                If (Mode = DATA_FORM_MODE.enuAddMode) Then
                'for add, refresh the display of the main form
                If blnDoesMainFormNeedRefresh Then
                Try
                ' After an add, the form is reset to a new empty record so the next item can be
                ' entered.
                CurrMasterfileRecord = New STOCKRecord
                RefreshDisplay()
                TrackDataChange = True
                Catch ignoreRefresh As Exception

                End Try
            End If

                End If
        Catch ignore As Exception

        End Try
            'return result
            Return (blnResult)
            End With
    End Function

    ''' <summary>
    ''' Returns False for a Nothing record or on any exception, which sends SaveData down the delete
    ''' path for the extension record.
    ''' </summary>
    Private Function IsCurrStockExtRecordNeeded(ByVal rec As MasterfileBroker.STOCK_EXTRecord) As Boolean
        Dim bReturn As Boolean = False
        Try
            If rec Is Nothing Then
                Return bReturn
            End If

            With CType(rec.Value, TELTANORSystem.Databases.STRSYS.STOCK_EXT)
                For i As Integer = 0 To .AddWlNo.Length - 1
                    If Not String.IsNullOrEmpty(Trim(.AddWlNo(i))) Then
                        bReturn = True
                        Exit For
                    End If
                Next
            End With
        Catch ex As Exception
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' deletes the custom record or certain fields in the record depending on the master file.
    ''' custom delete of a record should be implemented on the master file to allow a record to be deleted
    ''' if applicable
    ''' </summary>
    ''' <returns>Returns False.</returns>
    Public Overrides Function DeleteData() As Boolean
        'stock items are kept in the master file forever
        'instead, the deactivate ystem is used
        'if we are trying to deactivate an active item then deactivate it
        'if we are trying to activate a deactivated item then activate it
        'the client front end wil initiate this process
        'make sure that we can only deactivate stock items with no stock
        If (CurrStockQuantityInfo Is Nothing) Then
            ' Without the quantity figures the zero-stock rule can't be checked, so the status
            ' change is refused.
            DisplayStatus("The stock quantity information for this stock item could not be retrieved. Please try again.")
            Return False
        End If
        '******************************************************************
        'if either stock on hand or stock on shelf is nonzero, can't delete
        '******************************************************************
        If (CurrStockQuantityInfo.StockOnHand <> 0) OrElse (CurrStockQuantityInfo.StockOnShelf <> 0) Then
            DisplayStatus("You can't deactivate this stock because either 'Stock On hand' or 'Stock On Shelf' is not 0.")
            Return False
        End If
        'deactivate/activate this item
        Dim objStockRec As TELTANORSystem.Databases.STRSYS.STOCK = CType(CurrClonedMasterfileRecord.Value, TELTANORSystem.Databases.STRSYS.STOCK)
        ' The direction is taken from which image the delete button currently shows, compared by
        ' reference to the deactivate image.
        If (tsbDelete.Image Is _deactivateImg) Then 'if we are going to deactivate 
            ' Status is two characters: "D " marks a deactivated item and two spaces an active
            ' one. The check below trims it before comparing.
            objStockRec.Status = "D "
        Else 'we are activating this item
            objStockRec.Status = Space(2)
        End If
        'save the record and display an appropriate status message
        CurrClonedMasterfileRecord.Value = objStockRec 'update cloned record with the newly modified record
        ' Clearing AskAboutGL here means a status change made outside add mode saves without the
        ' GL prompt and with the GL unaffected.
        AskAboutGL = False 'do not ask about affecting GL with deactivation or activation
        ' SaveData runs the full ValidateData again, so an item with invalid data on the form
        ' can't be deactivated or reactivated until it is corrected.
        If (SaveData()) Then

            If Trim(objStockRec.Status) = "D" Then
                DisplayStatus("This Stock item has been successfully deactivated")
            Else
                DisplayStatus("This Stock item has been successfully activated")
            End If
            'and inform parent form to update its status
            EntryPoint._mainForm.OnStockDeactivated(Me, EventArgs.Empty, CurrMFRecord)
        End If
    End Function

#End Region

End Class

' Field-level event handlers for the stores system information maintenance form: warehouse and
' fiscal-year checks, dirty tracking on edits, percent limits, combo box reactions, and
' account-class lookup and validation. The handlers share the form's Mode, TrackDataChange and
' IsDirty state. lblWHName.Tag holds the warehouse record found by HandleWarehouseValidation, and
' HandleFYValidation runs its checks only while that Tag is set, so the warehouse must be
' validated before the fiscal year is. Account lookups run through background workers that poll
' for a result and write it back into the matching account-class control, which the Validated
' handler then checks against the server.
Imports System.Threading
Imports System.ComponentModel
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.STRSYS
Imports TalveVo.MasterfileBroker
Imports TalveVo.MasterfileBroker.MasterfileGetParms

Partial Public Class frmStoresSystemInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "Field Validation"
    ''' <summary>
    ''' Looks up the typed warehouse for the current global district and shows its name in lblWHName
    ''' in blue. A blank or unknown code shows a maroon placeholder and clears Tag. The event is
    ''' never cancelled, so focus can leave the box with an undefined warehouse; the outcome shows
    ''' only through the label.
    ''' </summary>
    Private Sub HandleWarehouseValidation(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtWH.Validating
        Dim wh As String = txtWH.Text
        Dim newForeColor As Color = Color.Blue
        Dim newBadForeColor As Color = Color.Maroon

        If Not String.IsNullOrEmpty(wh) Then
            ' The base record returned by the broker is cast to WAREHOUSERecord; Nothing means no
            ' warehouse matched.
            Dim rcd As WAREHOUSERecord = CType(GetMasterfileRecord(EntryPoint._MySocketProxy, New WAREHOUSEGetParms(__GlobalDistrict.DistNo, wh)), WAREHOUSERecord)
            If rcd IsNot Nothing Then
                'got one back
                With lblWHName
                    .ForeColor = newForeColor
                    .Text = Trim(CType(rcd.Value, WAREHOUSE).Name)
                    ' Keeping the record in Tag lets HandleFYValidation see that a warehouse was
                    ' found.
                    .Tag = rcd
                End With
            Else
                'error message --- warehouse doesn't exist
                With lblWHName
                    .ForeColor = newBadForeColor
                    .Text = "<WAREHOUSE NOT DEFINED>"
                    .Tag = Nothing
                End With
            End If
        Else
            'error message --- warehouse invalid
            With lblWHName
                .ForeColor = newBadForeColor
                .Text = "<WAREHOUSE NOT DEFINED>"
                .Tag = Nothing
            End With
        End If
    End Sub

    ''' <summary>
    ''' Runs only in add mode with a found warehouse. The checks run in order: duplicate record,
    ''' blank warehouse, blank FY, missing FY control record. Only the first failure is shown, and
    ''' passing every check clears the status line. For example, warehouse 01 with FY 24 already on
    ''' file shows the duplicate message even if no control record exists.
    ''' </summary>
    Private Sub HandleFYValidation(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtFY.Validating
        If Me.Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_ADD AndAlso lblWHName.Tag IsNot Nothing Then
            Dim wh As String = txtWH.Text
            Dim fy As String = txtFY.Text
            ' DoesRecordExist runs before the blank checks, so it receives the raw, untrimmed
            ' text.
            If DoesRecordExist(wh, fy) Then
                'error message: record exists
                DisplayStatus("A record already exists for this Warehouse/FY")
            ElseIf String.IsNullOrEmpty(Trim(wh)) Then
                'error message: warehouse invalid
                DisplayStatus("WH not specified")
            ElseIf String.IsNullOrEmpty(Trim(fy)) Then
                'error message: fy invalid
                DisplayStatus("FY not specified")
            ElseIf Not ValidateFYControl(wh, fy) Then
                'error message: must have FY control record
                DisplayStatus("The FY control record for " & fy & " must be on file to proceed with saving this information.")
            Else
                ' Passing Nothing clears any earlier message from these checks.
                DisplayStatus(Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when both values are non-blank after trimming and a FiscalYear built from
    ''' them reports IsValid. Any exception from construction or the check is swallowed and gives
    ''' False.
    ''' </summary>
    Private Function ValidateFYControl(ByVal wh As String, ByVal fy As String) As Boolean
        Dim fControl As Boolean = False

        Try
            If String.IsNullOrEmpty(Trim(wh)) Then Return fControl
            If String.IsNullOrEmpty(Trim(fy)) Then Return fControl

            'try building a fiscal year record, then checking the validity
            Dim fyCntRcd As New FiscalYear(wh, fy)

            'finally, return our value
            Return fyCntRcd.IsValid
        Catch ex As Exception

        End Try

        Return fControl
    End Function
#End Region

#Region " textchanged handlers "

    Private Sub txtNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtWH.TextChanged, txtFY.TextChanged, txtDaysAllowed.TextChanged, txtDefaultPurchaseTax.TextChanged,
        txtSurchargePct.TextChanged

        ' The result is written unconditionally, so a text change made while TrackDataChange is
        ' off, or in DATA_NOT_USED mode, sets IsDirty back to False rather than leaving it as it
        ' was.
        IsDirty = (Mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_NOT_USED) AndAlso (TrackDataChange)
    End Sub

    Private Sub txtMonth_1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles txtMonth_1.TextChanged, txtMonth_2.TextChanged, txtMonth_3.TextChanged, txtMonth_4.TextChanged,
         txtMonth_5.TextChanged, txtMonth_6.TextChanged,
         txtMonth_7.TextChanged, txtMonth_8.TextChanged, txtMonth_9.TextChanged, txtMonth_10.TextChanged, _
         txtMonth_11.TextChanged, txtMonth_12.TextChanged

        IsDirty = (Mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_NOT_USED) AndAlso (TrackDataChange)
    End Sub

    Private Sub txtFunds_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNsiGLOffset.TextChanged, txtRctGLOffset.TextChanged, txtAdjGLOffset.TextChanged

        IsDirty = (Mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_NOT_USED) AndAlso (TrackDataChange)

    End Sub

    ''' <summary>
    ''' Unlike the text handlers, this one only ever raises IsDirty and never lowers it.
    ''' </summary>
    Private Sub chkLevel_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles chkLevel_1.CheckedChanged, chkLevel_2.CheckedChanged, chkLevel_3.CheckedChanged, _
        chkEditStockClassification.CheckedChanged, chkEditWarehouseLocations.CheckedChanged, chkStoresIntegratedWithGL.CheckedChanged
        If Me.Mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_NOT_USED AndAlso TrackDataChange Then
            IsDirty = True
        End If
    End Sub
#End Region

#Region "textbox handlers"

    ''' <summary>
    ''' After one of these boxes loses focus, a value over 100 is rejected: the status line
    ''' explains, the box is cleared and focus returns to it. Text that does not parse leaves the
    ''' value at 0, so it passes. For example, 150 is cleared and exactly 100 is kept.
    ''' </summary>
    Private Sub txtDefaultPurchaseTax_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles txtSurchargePct.Validated, txtDefaultPurchaseTax.Validated, txtRestockingFee.Validated

        If Mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_NOT_USED Then
            Dim val As TELTANORTextBox = CType(sender, TELTANORTextBox)
            ' The restocking fee counts as a percent only when cmbDollarPct index 2 is selected;
            ' other selections skip the limit.
            If val IsNot txtRestockingFee Then
                'Percent values.
                Dim percentValue As Double = 0
                Double.TryParse(val.Text, percentValue)

                If percentValue > 100 Then
                    DisplayStatus("Percent value can't be greater than 100")
                    ' Clearing before Focus means the user comes back to an empty box rather than
                    ' the rejected value.
                    val.Clear()
                    val.Focus()
                End If
            Else
                'Restocking fee
                'When it is fixed amount, no validation should be performed.
                If cmbDollarPct.SelectedIndex = 2 Then
                    Dim restockingFeePercentValue As Double = 0
                    Double.TryParse(val.Text, restockingFeePercentValue)

                    If restockingFeePercentValue > 100 Then
                        DisplayStatus("Percent value can't be greater than 100")
                        val.Clear()
                        val.Focus()
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region "Combobox handlers"
    Private Sub cmbDollarPct_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles cmbBudgetAcctCtrl.SelectedIndexChanged, cmbGLMode.SelectedIndexChanged, _
            cmbRestricted.SelectedIndexChanged, cmbSurcharge.SelectedIndexChanged, _
            cmbDollarPct.SelectedIndexChanged, cmbDateControl.SelectedIndexChanged

        If Mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_NOT_USED Then
            ' Inside the outer If, the mode test is always true, so this line sets IsDirty to
            ' TrackDataChange.
            IsDirty = Mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_NOT_USED AndAlso TrackDataChange
            If sender Is cmbSurcharge Then
                If TrackDataChange Then IsDirty = True
                ' Index 1 of cmbSurcharge disables the percent box and empties it. Within the
                ' outer If the mode is never DATA_NOT_USED, so TabStop follows Editable.
                Dim enableStatus As Boolean = Not (cmbSurcharge.SelectedIndex = 1)
                txtSurchargePct.Editable = enableStatus
                txtSurchargePct.TabStop = txtSurchargePct.Editable Or Mode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_NOT_USED
                If Not enableStatus Then txtSurchargePct.Clear()
            ElseIf sender Is cmbDollarPct Then
                ' Index 2, the percent case, gives the fee four decimals and any other index gives
                ' two. The box is then rerun through the shared numeric check so its current text
                ' meets the new precision. Exceptions from that call, such as with an empty box,
                ' are ignored.
                If cmbDollarPct.SelectedIndex = 2 Then
                    txtRestockingFee.MoneyPrecision = 4
                Else
                    txtRestockingFee.MoneyPrecision = 2
                End If
                Try
                    VirtualReportForm.ValidateNumericValues(txtRestockingFee, New EventArgs())
                Catch ex As Exception
                    'Try to avoid an error when textbox is empty.
                End Try
            ElseIf sender Is cmbDateControl Then
                If Mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_NOT_USED AndAlso _
                    cmbDateControl.SelectedIndex = 1 Then
                    PrefillLastDaysOfMonth()
                End If
            End If
        End If
    End Sub
#End Region

#Region "account class handlers"
    Private Sub acctWHOverrideSC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles acctWHSC.TextChanged, acctWHRF.TextChanged, acctSCSC.TextChanged, _
        acctSCRF.TextChanged, acctSIRF.TextChanged, acctWHRV.TextChanged, acctSISC.TextChanged, acctWHAS.TextChanged

        IsDirty = Mode <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DATA_NOT_USED AndAlso TrackDataChange
    End Sub

    ''' <summary>
    ''' Shared DoWork for all eight account-class lookup workers, running on a background thread. It
    ''' polls GLLookupWrapper.AccountReturned every 100 ms until the text is non-blank, then passes
    ''' it to the account-class control paired with the worker that raised the event. The loop has
    ''' no other exit, so the worker stays busy until the lookup returns something.
    ''' </summary>
    Private Sub bwAcctSC_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _
        bwAcctWHSC.DoWork, bwAcctWHRF.DoWork, _
        bwAcctSCSC.DoWork, bwAcctSCRF.DoWork, _
        bwAcctSIRF.DoWork, _
        bwAcctWHRV.DoWork, bwAcctSISC.DoWork, bwAcctWHAS.DoWork

        Dim clipText As String = ""
        'loop until you get something back
        Do While clipText.Trim.Length <= 0
            clipText = GLLookupWrapper.AccountReturned
            System.Threading.Thread.Sleep(100)
        Loop

        ' Reference comparison against each worker field picks the target control; a worker
        ' outside these eight is ignored.
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        If worker Is bwAcctWHAS Then
            UpdateAccountClass(acctWHAS, clipText)
        ElseIf worker Is bwAcctWHSC Then
            UpdateAccountClass(acctWHSC, clipText)
        ElseIf worker Is bwAcctWHRF Then
            UpdateAccountClass(acctWHRF, clipText)
        ElseIf worker Is bwAcctWHRV Then
            UpdateAccountClass(acctWHRV, clipText)
        ElseIf worker Is bwAcctSCSC Then
            UpdateAccountClass(acctSCSC, clipText)
        ElseIf worker Is bwAcctSCRF Then
            UpdateAccountClass(acctSCRF, clipText)
        ElseIf worker Is bwAcctSISC Then
            UpdateAccountClass(acctSISC, clipText)
        ElseIf worker Is bwAcctSIRF Then
            UpdateAccountClass(acctSIRF, clipText)

        End If
    End Sub

    Private Sub btnWHOverrideSCLU_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnWHSCLU.Click, btnSIRFLU.Click, btnSCSCLU.Click, btnSCRFLU.Click, _
            btnWHRFLU.Click, btnWHRVLU.Click, btnWHASLU.Click

        ' Every lookup button goes through LaunchAccountLookup, which receives the sender to tell
        ' which button was pressed.
        LaunchAccountLookup(sender, e)
    End Sub

    ''' <summary>
    ''' Has the same parameters as UpdateAccountClass, matching a control and text pair passed
    ''' between threads.
    ''' </summary>
    Private Delegate Sub UpdateAcctClassClipText(ByVal acctClass As TELTANORSystem.GUI.Controls.TELTANORAccountClass, ByVal clipText As String)


    ''' <summary>
    ''' Runs before the form is shown. It detaches HandleNumericFieldsValidating from the three GL
    ''' offset boxes, and any error during removal is ignored.
    ''' </summary>
    Protected Overrides Sub PerformSpecialChoresForThisFormBeforeDisplaying()
        'remove all validate handlers that prevents info from displaying here.
        Try
            RemoveHandler txtAdjGLOffset.Validating, AddressOf HandleNumericFieldsValidating
            RemoveHandler txtRctGLOffset.Validating, AddressOf HandleNumericFieldsValidating
            RemoveHandler txtNsiGLOffset.Validating, AddressOf HandleNumericFieldsValidating
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Skips read-only controls. Otherwise it expands a typed account into its full form, unless
    ''' the control is in pseudo mode, then checks the class with the server for the user's district
    ''' and the entered FY. An invalid result shows the server's text. A valid pseudo code is
    ''' swapped for the class it resolves to. Any valid class is offered to all eight account-class
    ''' combos.
    ''' </summary>
    Private Sub acctWHAS_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles acctWHAS.Validated, acctSCRF.Validated, acctSCSC.Validated, acctSIRF.Validated, acctSISC.Validated, acctWHRF.Validated, acctWHRV.Validated, acctWHSC.Validated
        Try
            Dim acctClass As TELTANORSystem.GUI.Controls.TELTANORAccountClass = CType(sender, TELTANORSystem.GUI.Controls.TELTANORAccountClass)
            If acctClass.Editable = False Then
                ' do nothing if not open for editing
                Exit Sub
            End If

            If (Not acctClass.PseudoMode) AndAlso (Not String.IsNullOrEmpty(acctClass.ClipText)) Then
                ' turn this entry into an account number.
                acctClass.FillRemainingFields()
            End If

            Dim fy As String = Trim(txtFY.Text)
            Dim acctClassNumber As String = Nothing
            ' The status is cleared first so an old message does not survive. A blank FY only
            ' produces a warning, and validation still goes ahead with the blank FY.
            DisplayStatus(String.Empty)
            If String.IsNullOrEmpty(fy) Then
                DisplayStatus("FY invalid or missing. Can't validate account class")
            End If

            Dim acctClassValidationRcd As GlobalServerCalls.AcctClassValidationInfo = Nothing
            Try
                acctClassNumber = Trim(acctClass.ClipText)
                If Not String.IsNullOrEmpty(Trim(acctClassNumber)) Then
                    ' The length check applies only to real account numbers; pseudo codes go
                    ' straight to the server.
                    If Not GlobalServerCalls.IsAccountClassOfRightLength(acctClassNumber) AndAlso Not acctClass.PseudoMode Then
                        DisplayStatus("Please enter a valid account class")
                        Exit Sub
                    End If

                    ' Pseudo mode decides which server call is used, and only the pseudo-code path
                    ' returns a resolved class.
                    If acctClass.PseudoMode Then
                        acctClassValidationRcd = GlobalServerCalls.ValidateAccountClassPseudoCode(TELTANORClass.UserDiNo, fy, acctClassNumber)
                    Else
                        acctClassValidationRcd = GlobalServerCalls.ValidateAccountClassNumber(TELTANORClass.UserDiNo, fy, acctClassNumber)
                    End If

                    If Not acctClassValidationRcd.IsValidAccount Then
                        DisplayStatus(Trim(acctClassValidationRcd.ToString))
                    Else
                        If acctClass.PseudoMode Then
                            With acctClass
                                ' The mode is toggled first, then the resolved class replaces the
                                ' pseudo code, so the control ends up holding a real account
                                ' class.
                                .ToggleAccountMode()
                                .ClipText = acctClassValidationRcd.ResolvedAccountClassFromPseudoCode
                            End With
                        End If

                        If Not String.IsNullOrEmpty(acctClass.ClipText) Then
                            ' The same text is added to every account-class combo, the source
                            ' control included, for the global district.
                            AddAccountToAccountClassCombo(acctSCRF, CType(acctClass, System.Windows.Forms.ComboBox).Text, __GlobalDistrict.Value)
                            AddAccountToAccountClassCombo(acctSCSC, CType(acctClass, System.Windows.Forms.ComboBox).Text, __GlobalDistrict.Value)
                            AddAccountToAccountClassCombo(acctSIRF, CType(acctClass, System.Windows.Forms.ComboBox).Text, __GlobalDistrict.Value)
                            AddAccountToAccountClassCombo(acctSISC, CType(acctClass, System.Windows.Forms.ComboBox).Text, __GlobalDistrict.Value)
                            AddAccountToAccountClassCombo(acctWHAS, CType(acctClass, System.Windows.Forms.ComboBox).Text, __GlobalDistrict.Value)
                            AddAccountToAccountClassCombo(acctWHRF, CType(acctClass, System.Windows.Forms.ComboBox).Text, __GlobalDistrict.Value)
                            AddAccountToAccountClassCombo(acctWHRV, CType(acctClass, System.Windows.Forms.ComboBox).Text, __GlobalDistrict.Value)
                            AddAccountToAccountClassCombo(acctWHSC, CType(acctClass, System.Windows.Forms.ComboBox).Text, __GlobalDistrict.Value)
                        End If
                    End If
                Else
                    DisplayStatus("Please enter the account class")
                    Exit Sub
                End If
            Catch ex As Exception
                ' Failures in the server calls or in the ComboBox cast show a generic message. The
                ' outer Catch silently swallows anything else, such as a sender that is not an
                ' account-class control.
                DisplayStatus("Invalid account class")
            End Try
        Catch ex As Exception
            'use nothing, since this is conceivably a normal occurrence.
        End Try
    End Sub

    ''' <summary>
    ''' The base handling runs first, then the account-class MRU lists are reloaded. A failed reload
    ''' is ignored so it cannot disturb what the base class has already done.
    ''' </summary>
    Public Overrides Sub NotifyAccountsMRUChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        MyBase.NotifyAccountsMRUChanged(sender, e)

        Try
            LoadAccountClassMRU()
        Catch ex As Exception
            'best not to bother with this if it crashes.
        End Try
    End Sub
#End Region

End Class

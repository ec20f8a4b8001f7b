Imports System.ComponentModel
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Partial Public Class frmStockItemInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "Control Selection Handlers"

    ''' <summary>
    ''' Which fields can be edited depends on the tab shown (DoCustomEnablingDisablingOfControls).
    ''' </summary>
    Private Sub tabMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        DoCustomEnablingDisablingOfControls()
    End Sub

    ''' <summary>
    ''' The CUP calculation and the surcharge overrides decide whether the CUP can be typed and what
    ''' the surcharge lookup applies, so the controls are re-enabled and the CUP fetched again.
    ''' </summary>
    Private Sub cmbCalcCUP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cmbCalcCUP.SelectedIndexChanged, chkAddWHSC.CheckedChanged, chkAddSCSC.CheckedChanged, chkAddSISC.CheckedChanged

        IsDirty = Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE AndAlso TrackDataChange
        DoCustomEnablingDisablingOfControls()
        UpdateBegValuesCUPAndCurrValue()
    End Sub

    Private Sub cmbDollarPct_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDollarPct.SelectedIndexChanged
        IsDirty = Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE AndAlso TrackDataChange
    End Sub

#End Region

#Region "Field Validation Handlers"

    Private Sub txtBegAUP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBegAUP.TextChanged, txtBegValue.TextChanged
        IsDirty = Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE AndAlso TrackDataChange
    End Sub

    ''' <summary>
    ''' The first locator row is designed, the others are built in PeformStartupChores with their
    ''' handler attached there; this joins row 1 to the same check.
    ''' </summary>
    Private Sub txtAWL_1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAWL_1.Validating
        HandleAddtlWHLocValidating(sender, e)
    End Sub

    ''' <summary>
    ''' Quantity fields show 2 decimals when __IsQDBI is set, otherwise none, as DisplayData shows
    ''' them. The issue edit range is checked once both ends are given.
    ''' </summary>
    Private Sub HandleQuantityValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtMaxOnHand.Validated, txtReorderPoint.Validated, txtMaxBackOrdered.Validated, txtIssueEditLow.Validated,
        txtIssueEditHigh.Validated, txtMaxBackIssued.Validated, txtMaxIssues.Validated, txtPriorFY_1.Validated,
        txtPriorFY_2.Validated, txtPriorFY_3.Validated, txtPriorFY_4.Validated, txtPriorFY_5.Validated

        Dim txt As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If txt Is Nothing OrElse Not txt.Editable Then Exit Sub
        If Not String.IsNullOrEmpty(Trim(txt.Text)) Then
            txt.Text = GetFormattedNumericValue(txt.Text, CInt(IIf(__IsQDBI, 2, 0)), 9, True)
        End If

        If sender Is txtIssueEditLow OrElse sender Is txtIssueEditHigh Then
            If Not String.IsNullOrEmpty(Trim(txtIssueEditLow.Text)) AndAlso Not String.IsNullOrEmpty(Trim(txtIssueEditHigh.Text)) Then
                Dim low As Double = 0, high As Double = 0
                Double.TryParse(txtIssueEditLow.Text, low)
                Double.TryParse(txtIssueEditHigh.Text, high)
                If low > high Then
                    DisplayStatus("The issue edit low can't exceed the issue edit high")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' One side of the unit conversion must be 1 (the same rule ValidateData applies on save).
    ''' </summary>
    Private Sub txtRatioUOO_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRatioUOO.Validated, txtToUOI.Validated
        Dim txt As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If txt Is Nothing OrElse Not txt.Editable Then Exit Sub
        If String.IsNullOrEmpty(Trim(txt.Text)) Then Exit Sub
        txt.Text = GetFormattedNumericValue(txt.Text, CInt(IIf(__IsQDBI, 2, 0)), txt.MaxLength, True)

        Dim nRUOO As Double = 0, nRUOI As Double = 0
        Double.TryParse(txtRatioUOO.Text, nRUOO)
        Double.TryParse(txtToUOI.Text, nRUOI)
        If nRUOO <> 0 AndAlso nRUOI <> 0 AndAlso nRUOO <> 1 AndAlso nRUOI <> 1 Then
            DisplayStatus("Either ratio UOO or UOI should be 1")
        End If
    End Sub

    Private Sub txtCUP_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCUP.Validated
        If Not txtCUP.Editable OrElse String.IsNullOrEmpty(Trim(txtCUP.Text)) Then Exit Sub
        txtCUP.Text = GetFormattedNumericValue(txtCUP.Text, 4, 12, False)
    End Sub

    ''' <summary>
    ''' A fee of zero leaves the field blank, as DisplayData shows it.
    ''' </summary>
    Private Sub txtRestockingFee_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRestockingFee.Validated
        If Not txtRestockingFee.Editable Then Exit Sub
        If Val(txtRestockingFee.Text) > 0 Then
            txtRestockingFee.Text = GetFormattedNumericValue(txtRestockingFee.Text, 4, 8, False)
        Else
            txtRestockingFee.Clear()
        End If
    End Sub

    Private Sub txtLastPO_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastPO.Validated
        If Not txtLastPO.Editable Then Exit Sub
        If Val(txtLastPO.Text) > 0 Then
            txtLastPO.Text = GetFormattedNumericValue(txtLastPO.Text, 0, 6, False)
        End If
    End Sub

    ''' <summary>
    ''' The item surcharge percentage must be above 0 and at most 100 while the item surcharge is
    ''' on (the same rule ValidateData applies on save).
    ''' </summary>
    Private Sub txtStockSurchargePct_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtStockSurchargePct.Validating
        If Not txtStockSurchargePct.Editable OrElse Not chkAddSISC.Checked Then Exit Sub
        If String.IsNullOrEmpty(Trim(txtStockSurchargePct.Text)) Then Exit Sub
        Dim nAmt As Double = 0
        Double.TryParse(txtStockSurchargePct.Text, nAmt)
        If nAmt <= 0 Then
            DisplayStatus("Please specify the surcharge percentage")
            e.Cancel = True
        ElseIf nAmt > 100 Then
            DisplayStatus("A percentage value can't exceed 100")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' A new item surcharge percentage changes the CUP, which is fetched again.
    ''' </summary>
    Private Sub txtStockSurchargePct_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStockSurchargePct.Validated
        If Not txtStockSurchargePct.Editable Then Exit Sub
        If Not String.IsNullOrEmpty(Trim(txtStockSurchargePct.Text)) Then
            Dim nAmt As Double = 0
            Double.TryParse(txtStockSurchargePct.Text, nAmt)
            txtStockSurchargePct.Text = FormatNumericString(nAmt, "##0.0000")
        End If
        UpdateBegValuesCUPAndCurrValue()
    End Sub

    ''' <summary>
    ''' Stock numbers are 6 digits, zero filled; the surcharge lookup is keyed on it.
    ''' </summary>
    Private Sub txtStockNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStockNo.Validated
        If Not txtStockNo.Editable OrElse String.IsNullOrEmpty(Trim(txtStockNo.Text)) Then Exit Sub
        txtStockNo.Text = GetFixedLengthString(Trim(txtStockNo.Text), 6, "0"c, False)
        UpdateBegValuesCUPAndCurrValue()
    End Sub

    ''' <summary>
    ''' Beginning inventory, AUP and value hang together: value = inventory x AUP. A new inventory
    ''' or AUP recomputes the value; a new value recomputes the AUP (when there is an inventory).
    ''' The flag tells UpdateBegValuesCUPAndCurrValue which figure was entered: "I", "A" or "V".
    ''' </summary>
    Private Sub HandleBegFieldsValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtBegInventory.Validated, txtBegAUP.Validated, txtBegValue.Validated

        Dim txt As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If txt Is Nothing OrElse Not txt.Editable Then Exit Sub

        Dim begInv As Double = 0, begAUP As Double = 0, begValue As Double = 0
        Double.TryParse(txtBegInventory.Text, begInv)
        Double.TryParse(txtBegAUP.Text, begAUP)
        Double.TryParse(txtBegValue.Text, begValue)

        Dim begFieldFlag As String
        If sender Is txtBegValue Then
            begFieldFlag = "V"
            txtBegValue.Text = FormatNumericString(begValue, "#0.00")
            If begInv <> 0 Then
                txtBegAUP.Text = FormatNumericString(Math.Round(begValue / begInv, 4), "#0.0000")
            End If
        Else
            If sender Is txtBegInventory Then
                begFieldFlag = "I"
                txtBegInventory.Text = GetFormattedNumericValue(begInv, CInt(IIf(__IsQDBI, 2, 0)), 9, True)
            Else
                begFieldFlag = "A"
                txtBegAUP.Text = FormatNumericString(begAUP, "#0.0000")
            End If
            txtBegValue.Text = FormatNumericString(Math.Round(begInv * begAUP, 2), "#0.00")
        End If

        UpdateBegValuesCUPAndCurrValue(begFieldFlag)
    End Sub

#End Region

End Class

' Sets up and customizes a batch receipts form built on the shared masterfile maintenance base
' form, with the order's items shown in grdOrderItems. The constructors chain into the base form,
' build the designer controls and then run startup chores. These show the receipt-specific toolbar
' and menu items, disable save-and-return and save-and-next, and lock grid columns the user may
' not change. Receive-all fills each row from its balance on order and registers a reset change on
' the shared change counters. Preview validates the data, passes a clone of the grid's tagged
' calculation package to a verification dialog, and submits the batch through the socket proxy
' once the dialog returns OK.
#Region "Option Statements"
Option Explicit On

#End Region

Imports TalveVo.MasterfileBroker

#Region "Imports"
#End Region

Partial Public Class frmAddReceiptsBatch
    Inherits frmMasterfileMaintenanceFormBase

#Region " Construction "

#Region " Constructors "

    ''' <summary>
    ''' The order of steps matters: the base constructor runs first, then InitializeComponent
    ''' creates the controls, and only then can PeformStartupChores set their visibility and column
    ''' locks.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase, ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

        MyBase.New(callingForm, mfr, mode)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PeformStartupChores()

    End Sub

    ''' <summary>
    ''' Uses the AS_IS data form mode.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase)

        Me.New(callingForm, mfr, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.AS_IS)

    End Sub

    ''' <summary>
    ''' Uses no calling form and the AS_IS mode.
    ''' </summary>
    Public Sub New(ByVal mfr As MasterfileRecordBase)

        Me.New(Nothing, mfr, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.AS_IS)

    End Sub

#End Region  'Constructors

    Private _currDist As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo       'this variable is necessary since the one that TELTANORClass reports is not the one showing in the form (it's attrib is not automatically updating) when the user opens the dist dropdown and selects another DI.
    ''' <summary>
    ''' Each row pairs the text shown to the user with a code value, "1" or "2".
    ''' </summary>
    Private _cupDropdownEntries(,) As String = New String(,) {{"Use ""before"" CUP value", "1"}, {"Auto-calculate ""after"" CUP value", "2"}}
    Private _applyDateChangeToEntries(,) As String = New String(,) {{"All lines", "1"}, {"Unchanged lines", "2"}}
    Private _applyCUPChangeToEntries(,) As String = New String(,) {{"All lines", "1"}, {"Unchanged lines", "2"}}
    ''' <summary>
    ''' Declared WithEvents so its events can reach handlers; ReceiveAllItemsInFull registers one
    ''' reset change per grid row on it.
    ''' </summary>
    Private WithEvents CurrChangeCounters As ChangeCountersInfo
    Private lastKey As String = String.Empty

#End Region  'Construction

#Region "Base Class Customizations"

#Region "Overrides"

    ''' <summary>
    ''' The base receive-all runs first; this override then adjusts the grid row by row.
    ''' </summary>
    Protected Overrides Sub ReceiveAllItemsInFull(ByVal sender As Object, ByVal e As System.EventArgs)

        MyBase.ReceiveAllItemsInFull(sender, e)
        Try

            If grdOrderItems.RowCount <= 0 Then Exit Sub
            Dim rowIDX As Integer = 0
            For Each row As DataGridViewRow In grdOrderItems.Rows
                ' Column 14 gets the row's balance on order as text. Column 15 becomes the current
                ' cell before the QtyToRcv reset is registered for that row.
                grdOrderItems.Item(14, row.Index).Value = getBalanceOnOrderForRow(row.Index).ToString
                grdOrderItems.CurrentCell = grdOrderItems.Item(15, row.Index)
                CurrChangeCounters.RegisterResetChange(row.Index, ChangeCounters.ChangeCounterIndex.QtyToRcv, True)
                rowIDX = row.Index
            Next
            ' EndEdit commits the last edit. Focus then moves from column 13 to 15 on the last
            ' row, so with 3 rows it lands on row 2, column 15. Any exception ends the loop
            ' quietly, and rows already handled keep their new values.
            grdOrderItems.EndEdit()
            grdOrderItems.CurrentCell = grdOrderItems.Item(13, rowIDX)
            grdOrderItems.CurrentCell = grdOrderItems.Item(15, rowIDX) 'to enable usual Enter key sequence

        Catch ex As Exception
            'ignore
        End Try

    End Sub

#Region " Preview Functions "

    ''' <summary>
    ''' True only while LaunchPreview runs; the Finally block clears it again.
    ''' </summary>
    Private PreviewMode As Boolean = False
    Protected Overrides Function LaunchPreview(ByVal sender As Object, ByVal e As System.EventArgs) As Boolean

        Try
            ' Save-and-stay stays disabled for the whole preview, and the Finally block turns it
            ' back on whichever path exits.
            tsbSaveAndStay.Enabled = False
            tsmSaveAndStay.Enabled = False
            PreviewMode = True

            If Not ValidateData() Then Return False

            ' Throws if grdOrderItems.Tag is not this composite type; the catch below reports it.
            ' The dialog gets the Clone result rather than the Tag object itself.
            Dim pckg As ReceiptsCalculationsInfoAndReceiptsSaveParmsInfoComposite = DirectCast((DirectCast(grdOrderItems.Tag, ReceiptsCalculationsInfoAndReceiptsSaveParmsInfoComposite)).Clone, ReceiptsCalculationsInfoAndReceiptsSaveParmsInfoComposite)
            ' Any result other than OK clears the status line and stops here, so nothing is saved.
            If dlgBatchReceiptsVerification.LaunchVerification(Me, (CurrOrderRecord), pckg, (Not PreviewMode)) <> DialogResult.OK Then DisplayStatus(String.Empty) : Return False

            ' The save parameters come from the same clone the dialog received, so any values the
            ' dialog set on it are the ones submitted.
            Dim reportingDtls As ReceiptBatchAddParmsInfo = pckg.SaveParmsInfo
            If reportingDtls Is Nothing Then Return False

            ' An empty ErrDesc means success: the form closes, and the receipts search refreshes
            ' only if it is visible.
            Dim rslt As ReceiptsAddBatchResults = AddReceiptsBatch(EntryPoint._MySocketProxy, reportingDtls)
            If String.IsNullOrEmpty(rslt.ErrDesc) Then
                DisplayStatus("The Receipt records were added successfully.")
                MsgBox("The Receipt records were added successfully.", MsgBoxStyle.Information, "Batch Receipts")
                Close()
                If EntryPoint._mainForm.CtrlReceiptsSearch.Visible Then EntryPoint._mainForm.CtrlReceiptsSearch.PerformSearch()
            Else
                ' On a server error the form stays open and only the status line shows the
                ' message.
                DisplayStatus(rslt.ErrDesc)
            End If

        Catch ex As Exception
            ' The exception message goes both to the status line and to the message box.
            DisplayStatus(ex.Message)
            MsgBox("The Receipt records were not added." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Batch Receipts")
        Finally
            tsbSaveAndStay.Enabled = True
            tsmSaveAndStay.Enabled = True
            PreviewMode = False
        End Try

    End Function


#End Region  'Preview Functions


    ''' <summary>
    ''' The base startup chores run first. The receipt-specific toolbar, menu and column-lock
    ''' settings are applied on top of them.
    ''' </summary>
    Protected Overrides Sub PeformStartupChores()

        MyBase.PeformStartupChores()

        Try

            tss1.Visible = True
            tsmInspectStock.Visible = True
            tsmTrackStock.Visible = True
            tss2.Visible = True
            tsbInspectStock.Visible = True
            tsbTrackStock.Visible = True
            tsbOutputGridSplitter.Visible = True
            tsbSaveAndReturn.Enabled = False
            tsmSaveAndReturn.Enabled = False
            tsbSaveAndNext.Enabled = False
            tsmSaveAndNext.Enabled = False
            tsbBatchPreview.Visible = True
            tsmBatchPreview.Visible = True
            ToolStripSeparator16.Visible = True
            tsmReceiveAll.Visible = True
            csmInspectStock.Image = _imageInspectStock
            csmTrackStock.Image = _imageTrackStock

            'a bit confusing but cmbApplyTo* values are meant to really apply to the next batch change user preforms.
            UpdateApplyChangeToDropdowns()

            EnforceUsersecs()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Each listed column is read-only unless the user's SRUPDT security grants that batch change.
    ''' Column 23 follows column 22's setting. Exceptions are swallowed, leaving any columns not yet
    ''' set as they were.
    ''' </summary>
    Private Sub EnforceUsersecs()

        Try
            With grdOrderItems
                .Columns(15).ReadOnly = Not UserSecurityManager.USERSEC_SRUPDT.AllowChangeToUnitPricesBatch
                .Columns(18).ReadOnly = Not UserSecurityManager.USERSEC_SRUPDT.AllowChangeToHandlingChargesBatch
                .Columns(19).ReadOnly = Not UserSecurityManager.USERSEC_SRUPDT.AllowChangeToSalesTaxBatch
                .Columns(21).ReadOnly = Not UserSecurityManager.USERSEC_SRUPDT.AllowChangeToDamagedQtyBatch
                .Columns(22).ReadOnly = Not UserSecurityManager.USERSEC_SRUPDT.AllowChangeToBackOrderQtyBatch
                .Columns(23).ReadOnly = .Columns(22).ReadOnly
                .Columns(25).ReadOnly = Not UserSecurityManager.USERSEC_SRUPDT.AllowChangeToUOOUOI
            End With

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' The base clear runs first. Header labels then get back the text kept in their Tag, and total
    ''' labels are emptied.
    ''' </summary>
    Public Overrides Sub ClearForm()

        MyBase.ClearForm()

        Try

            lblFY.Text = CStr(lblFY.Tag)
            lblWH.Text = CStr(lblWH.Tag)
            lblOrderNo.Text = CStr(lblOrderNo.Tag)
            lblOrderDescription.Text = CStr(lblOrderDescription.Tag)
            lblOrderDate.Text = CStr(lblOrderDate.Tag)
            lblPONo.Text = CStr(lblPONo.Tag)
            lblVendorNo.Text = CStr(lblVendorNo.Tag)
            lblVendorName.Text = CStr(lblVendorName.Tag)
            lblTotalOrdered.Text = Nothing
            lblTotalReceived.Text = Nothing
            lblHandlingCharges.Text = Nothing
            lblOrderCost.Text = Nothing
            lblOrderTax.Text = Nothing
            lblTotalAddtlCost.Text = Nothing
            lblOrderTotal.Text = Nothing

            dtpGlobalDate.Value = __GlobalSoftwareDate
            ' Affect GL starts checked only when the user's AffectGL setting is "Y" or "C"; any
            ' other value leaves it unchecked.
            Dim defaultAffectGL As Boolean = (UserSecurityManager.USERSEC_SRUPDT.AffectGL = "Y" OrElse UserSecurityManager.USERSEC_SRUPDT.AffectGL = "C")
            chkAffectGL.Checked = defaultAffectGL

            ' Both apply-to dropdowns return to their first entry before the grid is cleared.
            cmbApplyDateTo.SelectedIndex = 0
            cmbApplyCUPTo.SelectedIndex = 0
            grdOrderItems.ClearGrid()

        Catch ex As Exception
        End Try

    End Sub

#End Region  'Overrides

#End Region  'Base Class Customizations

End Class 'frmAddReceiptsBatch

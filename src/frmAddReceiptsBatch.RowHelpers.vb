' Supports a batch-receipts form: it saves a batch of receipts for one order, can post them to
' purchasing, and keeps the order-items grid in step with broker calculations and change tracking.
' SaveData clones the calculation composite held in grdOrderItems.Tag and shows it in the
' verification dialog. Only after that dialog returns OK does it send the save parameters to
' MasterfileBroker. Each grid row's Tag holds its STORES_ORDR_ITEMRecord, and the helpers address
' cells by fixed column index (12 through 25 are the editable receipt fields). CurrChangeCounters
' records which rows differ from their defaults and feeds the dirty state and the counter labels.
#Region " Option Statements "

Option Explicit On
Option Strict On

#End Region

#Region " Imports statements "

Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Forms
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Security.SRUPDT

#End Region

Partial Public Class frmAddReceiptsBatch
    Inherits frmMasterfileMaintenanceFormBase
#Region " Private Declarations "

#End Region

#Region " Form controls "

#End Region

#Region " IDataForm Implementations "

    ''' <summary>
    ''' Returns True only after the broker reports no error. It returns False on failed validation,
    ''' a non-OK verification result, missing save parameters, a broker error or a caught exception;
    ''' in the last two cases the function ends without a Return, so the Boolean default applies.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        Try
            ' Disable the save buttons till we are done saving
            tsbSaveAndStay.Enabled = False
            tsmSaveAndStay.Enabled = False

            If Not ValidateData() Then Return False

            ' The verification dialog and the save work on the object returned by Clone, not on
            ' the composite held in the grid Tag. A Tag that is Nothing or of another type raises
            ' an exception here, which the outer Catch turns into a message box.
            Dim currCalcsInfo As _
                    MasterfileBroker.ReceiptsCalculationsInfoAndReceiptsSaveParmsInfoComposite = _
                        CType(CType(grdOrderItems.Tag, MasterfileBroker.ReceiptsCalculationsInfoAndReceiptsSaveParmsInfoComposite).Clone, MasterfileBroker.ReceiptsCalculationsInfoAndReceiptsSaveParmsInfoComposite)

            ' Show the verification screen
            Dim res As System.Windows.Forms.DialogResult = _
                 dlgBatchReceiptsVerification.LaunchVerification( _
                                    Me, CurrOrderRecord, currCalcsInfo, True)

            ' Any result other than OK, such as Cancel or a closed window, counts as a cancel. The
            ' status line is cleared and nothing reaches the broker.
            If res <> Windows.Forms.DialogResult.OK Then
                DisplayStatus(String.Empty)
                Return False
            End If

            ' Taken from the composite after the dialog has run, so the parameters submitted are
            ' the ones the user just verified.
            Dim AddParms As MasterfileBroker.ReceiptBatchAddParmsInfo = currCalcsInfo.SaveParmsInfo

            If AddParms Is Nothing Then Return False

            Dim currResults As MasterfileBroker.ReceiptsAddBatchResults = _
                MasterfileBroker.AddReceiptsBatch(EntryPoint._MySocketProxy, AddParms)

            ' An empty or null ErrDesc is the only success test; any text in it is shown on the
            ' status line at the Else branch.
            If String.IsNullOrEmpty(currResults.ErrDesc) Then
                ' Check if we need to post the receipts to purchasing
                If UserSecurityManager.USERSEC_SRUPDT.PostReceiptsToPurchasing Then
                    ' Build args to post receipts to purchasing
                    Dim args As New MasterfileBroker.AddReceiptToPurchasingParms
                    With args

                        .DiNo = CurrOrderRecord.DiNo
                        .FY = CurrOrderRecord.YrNo
                        ' The count comes from the submitted parameters, not from the broker
                        ' results; the empty slots that skipped lines leave are not counted.
                        .NoOfReceipts = AddParms.Items.Count(Function(it) it IsNot Nothing)
                        .PONo = CType(CurrOrderRecord.Value, STRSYS.STORES_ORDER).PoNo

                        Dim rcptRcd As MasterfileBroker.ReceiptRecordForPurchasing

                        ' The loop walks the submitted parameter items, so each purchasing record
                        ' mirrors a line sent to AddReceiptsBatch, in the same order.
                        For Each currResultItem As MasterfileBroker.ReceiptBatchAddParms In AddParms.Items
                            If currResultItem Is Nothing Then Continue For
                            rcptRcd = New MasterfileBroker.ReceiptRecordForPurchasing

                            With rcptRcd
                                ' QtyReceived is sent as text, converted with ToString under the
                                ' current culture.
                                .DatePosted = currResultItem.ReceiptDate
                                .ItemNo = currResultItem.LineNo
                                .QtyReceived = currResultItem.QtyReceived.ToString
                                ' A line is partial while any quantity stays back-ordered, for
                                ' example 6 still back-ordered after 4 received.
                                .IsPartial = _
                                    (currResultItem.QtyBOrdered > 0)

                                ' Figure out the UOI based on the item line in the local cache of the order items
                                For Each currItemRcd As MasterfileBroker.STORES_ORDR_ITEMRecord In CurrMFRecord.TheOrderRecord.ItemRecords
                                    ' Linear match on LineNo against the cached order lines; the
                                    ' first match wins. If no line matches, UOI keeps whatever the
                                    ' new record started with.
                                    If currItemRcd.LineNo = currResultItem.LineNo Then
                                        .UOI = currItemRcd.UnitOfIssue
                                        Exit For
                                    End If
                                Next
                            End With

                            args.ReceiptsRecords.Add(rcptRcd)
                        Next
                    End With

                    ' Now call the add receipt to purchasing items method on the broker
                    Dim currAddResults As MasterfileBroker.AddReceiptRecordForPurchasingResults = _
                        MasterfileBroker.AddReceiptRecordForPurchasing(args)

                    If Not currAddResults.Succeeded Then
                        ' Do Nothing.  We ignore this error because it is not vital to the add of the receipt itself
                    End If
                End If

                DisplayStatus("The Receipt records were added successfully.")
                ' Displaying msg to user.
                MsgBox("The Receipt records were added successfully.", MsgBoxStyle.Information, "Batch Receipts")
                ' In this branch the form stays open. It refreshes the search control and returns
                ' True early when that control is visible; otherwise it falls through to the
                ' Return True below.
                If SaveAndReturnRequested Then
                    Dim ctrlSearch As ucReceiptsSearch = EntryPoint._mainForm.CtrlReceiptsSearch
                    ' Refresh the search results control if it is visible
                    If ctrlSearch.Visible Then
                        ctrlSearch.PerformSearch()
                        ' Application.DoEvents pumps the message loop so the search can finish and
                        ' clear Searching; without it this loop would spin with the UI frozen.
                        While ctrlSearch.Searching
                            Application.DoEvents()
                        End While
                        Return True
                    End If
                Else
                    ' Invoke close on the parent class so that check for dirty state is avoided
                    ' Clear the dirty state first
                    ClearDirtyFlag()
                    ' Set after ClearDirtyFlag so that the next read of IsDirty, made during
                    ' Close, returns False once and the close proceeds without an unsaved-changes
                    ' prompt.
                    SupressDirtyFlag = True
                    Me.Close()
                    ' Runs after Close, so the search list is refreshed and a fresh batch-add
                    ' screen is launched only once this form has closed.
                    Dim ctrlSearch As ucReceiptsSearch = EntryPoint._mainForm.CtrlReceiptsSearch
                    ' Refresh the search results control if it is visible
                    If ctrlSearch.Visible Then
                        ctrlSearch.PerformSearch()
                        While ctrlSearch.Searching
                            Application.DoEvents()
                        End While
                        ' Do we need to launch the literal batch add screen?
                        ctrlSearch.LaunchBatchAddScreen()
                    End If
                End If
                Return True
            Else
                DisplayStatus(currResults.ErrDesc)
            End If
        Catch ex As Exception
            ' The message is shown and the function returns the Boolean default of False; the
            ' Finally block below still re-enables the save buttons.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Batch Receipts")
        Finally
            ' Re-enable the save buttons now that we are done saving
            tsbSaveAndStay.Enabled = True
            ' This runs after success, cancel, validation failure and caught exceptions alike,
            ' so the save buttons always come back.
            tsmSaveAndStay.Enabled = True
        End Try
    End Function

    ''' <summary>
    ''' Has no body, so it returns the Boolean default of False for every call.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean

    End Function

    Public Overrides Sub GetData()

    End Sub

    ''' <summary>
    ''' Forwards to the view-stock menu handler with the same sender and args; any exception it
    ''' raises is swallowed.
    ''' </summary>
    Protected Overrides Sub InspectStockItem(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            tsmViewStock_Click(sender, e)
        Catch ex As Exception
            ' Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Forwards to the track menu handler; exceptions are swallowed just as in InspectStockItem.
    ''' </summary>
    Protected Overrides Sub TrackStockItem(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            tsmTrack_Click(sender, e)
        Catch ex As Exception
            ' Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Columns 0 to 7 are made visible only while OutputGrid runs, so they appear in the output,
    ''' and are hidden again afterwards so the on-screen layout is unchanged.
    ''' </summary>
    Protected Overrides Sub OutputOrderItemsGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        With Me.grdOrderItems
            Try

                .Columns(0).Visible = True
                .Columns(1).Visible = True
                .Columns(2).Visible = True
                .Columns(3).Visible = True
                .Columns(4).Visible = True
                .Columns(5).Visible = True
                .Columns(6).Visible = True
                .Columns(7).Visible = True

                .OutputGrid()


                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).Visible = False
                .Columns(3).Visible = False
                .Columns(4).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False

            Catch ex As Exception

            End Try
        End With
    End Sub

    ''' <summary>
    ''' Does nothing for any requested mode; the empty Try block means no mode change takes place
    ''' through this form.
    ''' </summary>
    Protected Overrides Sub ChangeFormModeOrMerge(ByVal requestedMode As DATA_FORM_MODE)
        Try

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Class Properties "


    ''' <summary>
    ''' The suppress flag works as a one-shot: the first read after it is set returns False and
    ''' clears it, and later reads ask CurrChangeCounters.HasChanged. If that call throws, the
    ''' result is False.
    ''' </summary>
    Public Overrides Property IsDirty() As Boolean
        Get
            Dim currVal As Boolean = False
            If SupressDirtyFlag Then
                SupressDirtyFlag = False
                Return currVal
            End If

            Try
                currVal = CurrChangeCounters.HasChanged
            Catch ex As Exception
                ' Ignore
            End Try

            Return currVal
        End Get
        Set(ByVal value As Boolean)
            ' The setter only passes the value to the base class; the getter above never reads it
            ' back.
            MyBase.IsDirty = value
        End Set
    End Property

    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(ByVal Value As String)
            _currDist = Value
        End Set
    End Property

    ''' <summary>
    ''' TryCast gives Nothing when the current master record is of another type. CurrOrderRecord,
    ''' CurrWH, CurrFY and CurrVendorRecord all build on this value and return Nothing in that case.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.STORES_ORDR_ITEMRecord
        Get
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.STORES_ORDR_ITEMRecord)
        End Get
    End Property

    Public ReadOnly Property CurrOrderItemRecord() As MasterfileBroker.STORES_ORDR_ITEMRecord
        Get
            Return CurrMFRecord
        End Get
    End Property

    Public ReadOnly Property CurrWH() As String
        Get
            Return If(CurrOrderRecord Is Nothing, Nothing, CurrOrderRecord.WhNo)
        End Get
    End Property

    Public ReadOnly Property CurrFY() As String
        Get
            Return If(CurrOrderRecord Is Nothing, Nothing, CurrOrderRecord.YrNo)
        End Get
    End Property

    ''' <summary>
    ''' Each assignment, including Nothing, rebuilds the CUP dropdown and the grid's column 13
    ''' choices through UpdateCUPDropdown.
    ''' </summary>
    Public Property CurrWHParmRecord() As MasterfileBroker.STORES_SYSTEMRecord
        Get
            Return _currWHParmRecord
        End Get
        Set(ByVal Value As MasterfileBroker.STORES_SYSTEMRecord)
            _currWHParmRecord = Value
            UpdateCUPDropdown(Value)
        End Set
    End Property

    Public ReadOnly Property CurrOrderRecord() As MasterfileBroker.STORES_ORDERRecord
        Get
            Return If(CurrMFRecord Is Nothing, Nothing, CurrMFRecord.TheOrderRecord)
        End Get
    End Property

    Public ReadOnly Property CurrVendorRecord() As MasterfileBroker.VENDORRecord
        Get
            Return If(CurrMFRecord Is Nothing, Nothing, CurrMFRecord.TheOrderRecord.TheVendorRecord)
        End Get
    End Property

#End Region

#Region " Class helper methods "


    ''' <summary>
    ''' Sets cells from column 12 to the last column read-only, skipping 16, 20 and 24, whose state
    ''' is left as it is. With 26 columns, 11 cells are locked (12 to 25 minus those three). Cells
    ''' already read-only are not touched again.
    ''' </summary>
    Private Sub LockEntryForRow(ByVal rowIdx As Integer)
        ' Lock the row in the grid if not already locked
        Try
            Dim currDataRow As DataGridViewRow = grdOrderItems.Rows(rowIdx)

            For i As Integer = 12 To grdOrderItems.Columns.Count - 1

                ' Skip the ones forever locked
                If (i = 16) Or (i = 20) Or (i = 24) Then Continue For

                Dim colCell As DataGridViewCell = grdOrderItems.Item(i, rowIdx)
                If Not colCell.ReadOnly Then colCell.ReadOnly = True
            Next
        Catch ex As Exception
            ' Ignore for now
        End Try
    End Sub

    ''' <summary>
    ''' Starts at column 3, lower than LockEntryForRow's 12, so columns 3 to 11 are made editable
    ''' too. Columns 16, 20 and 24 are skipped and keep their current state.
    ''' </summary>
    Private Sub UnlockEntryForRow(ByVal rowIdx As Integer)
        ' UnLock the row in the grid if already locked

        Try

            Dim currDataRow As DataGridViewRow = grdOrderItems.Rows(rowIdx)

            For i As Integer = 3 To grdOrderItems.Columns.Count - 1

                ' Skip the ones forever locked
                If (i = 16) Or (i = 20) Or (i = 24) Then Continue For

                Dim colCell As DataGridViewCell = grdOrderItems.Item(i, rowIdx)

                If colCell.ReadOnly Then colCell.ReadOnly = False
            Next

        Catch ex As Exception
            ' Ingore for now
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites the row's receipt cells from the order item record in the row Tag. Column map: 12
    ''' affect GL, 13 CUP code, 14 quantity to receive, 15 unit price, 16 extended price, 17 receive
    ''' date, 18 handling, 19 tax, 20 net value, 21 damaged, 22 back-ordered, 23 cleared, 25 ratio.
    ''' Column 24 is left alone. Any exception ends the restore part way through.
    ''' </summary>
    Private Sub RestoreDefaultValuesForRow(ByVal rowIdx As Integer)
        Try

            Dim currRcvRowMainView As DataGridViewRow = grdOrderItems.Rows(rowIdx)

            Dim currOrderItmRcd As MasterfileBroker.STORES_ORDR_ITEMRecord = CType(currRcvRowMainView.Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)


            ' The checkbox is ticked only for the security settings "Y" or "C"; any other value
            ' leaves it unticked.
            Dim affectGL As Boolean = (UserSecurityManager.USERSEC_SRUPDT.AffectGL = "Y") OrElse (UserSecurityManager.USERSEC_SRUPDT.AffectGL = "C")
            currRcvRowMainView.Cells(12).Value = CObj(affectGL)

            ' Based on the parm setting, select the UCP used value
            If cmbCalcCUP.ListCount > 1 Then
                ' Uses the tag of the second dropdown entry: "1" gives "B" and any other tag gives
                ' "A", matching the codes UpdateCUPDropdown puts in column 13. With fewer than two
                ' entries the cell keeps its old value.
                Dim CUPOption As String = CStr(cmbCalcCUP.ListItemTag(1))
                CUPOption = CStr(IIf(CUPOption = "1", "B", "A"))

                currRcvRowMainView.Cells(13).Value = CUPOption
            End If

            ' Set the qty to be received field with the 
            ' BOR amount 
            currRcvRowMainView.Cells(14).Value = GetFormattedNumericValue(currOrderItmRcd.BalanceOnOrder, __DecPrec, 9, True)

            currRcvRowMainView.Cells(15).Value = FormatNumericString(currOrderItmRcd.UnitPrice, "#,##0.0000")

            currRcvRowMainView.Cells(16).Value = GetFormattedNumericValue(currOrderItmRcd.DefaultExtPrice, 2, 9, True)

            ' Set the receive date to match the user software date
            currRcvRowMainView.Cells(17).Value = __GlobalSoftwareDate

            currRcvRowMainView.Cells(18).Value = FormatNumericString(currOrderItmRcd.DefaultHandling, "#0.00")
            currRcvRowMainView.Cells(19).Value = FormatNumericString(currOrderItmRcd.DefaultTax, "#0.00")

            currRcvRowMainView.Cells(20).Value = GetFormattedNumericValue(currOrderItmRcd.DefaultNetValue, 2, 9, True)

            currRcvRowMainView.Cells(21).Value = GetFormattedNumericValue(currOrderItmRcd.QtyDamaged, __DecPrec, 9, True)
            currRcvRowMainView.Cells(22).Value = GetFormattedNumericValue(currOrderItmRcd.QtyBackOrdered, __DecPrec, 9, True)

            currRcvRowMainView.Cells(23).Value = String.Empty
            ' For example, RatioUOO 12 and RatioUOI 1 become "12:1".
            ' UpdateExtPriceNetValueAndQtyRcvdToIssue splits that text on ":" to recover both
            ' numbers.
            Dim ruooString As String = Trim(currOrderItmRcd.RatioUOO.ToString()) & ":" & Trim(currOrderItmRcd.RatioUOI.ToString())

            currRcvRowMainView.Cells(25).Value = ruooString
            ' Commits any pending cell edit so the new defaults are not replaced by an edit still
            ' in progress.
            grdOrderItems.EndEdit()

            Return

        Catch ex As Exception
            ' Do nothing
        End Try
    End Sub

    Private Sub UpdateCountersDisplay()
        ' Reads the totals from the current counters; the overload below returns without change
        ' when they are Nothing.
        UpdateCountersDisplay(CurrChangeCounters.TotalCountsInfo)
    End Sub

    Private Sub UpdateCountersDisplay(ByVal changeInfo As ChangeCountersInfo.TotalCounts)
        Try


            If changeInfo Is Nothing Then Return

            ' The "000" format pads to three digits, so 7 shows as "007"; 1234 still shows all
            ' four digits.
            lblTotalLines.Text = Format(changeInfo.TotalLines, "000")
            lblModifiedLines.Text = Format(changeInfo.TotalModifiedLines, "000")
            lblUnmodifiedLines.Text = Format(changeInfo.TotalUnModifiedLines, "000")

            ' New lables
            lblSkipLines.Text = Format(changeInfo.TotalSkippedChanged, "000")
            lblAffectGL.Text = Format(changeInfo.TotalAffectGLChanged, "000")
            lblUseCUP.Text = Format(changeInfo.TotalUseCUPChanged, "000")
            lblQtyToRcv.Text = Format(changeInfo.TotalQtyToRcvChanged, "000")
            lblUnitPrice.Text = Format(changeInfo.TotalUnitPriceChanged, "000")
            lblDate.Text = Format(changeInfo.TotalRcvDateChanged, "000")
            lblOtherChanges.Text = Format(changeInfo.TotalOtherChanged, "000")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When the warehouse record's WHSurchargeFlag passes the "F".Contains test, only the first CUP
    ''' entry is offered and selected. Otherwise the entries come from the user's batch CUP options.
    ''' </summary>
    Private Sub UpdateCUPDropdown(ByVal value As MasterfileBroker.STORES_SYSTEMRecord)
        With cmbCalcCUP
            .Clear()
            If value IsNot Nothing AndAlso "F".Contains(value.WHSurchargeFlag) Then
                .AddItem(_cupDropdownEntries(0, 0), CObj(_cupDropdownEntries(0, 1)))
                .SelectedIndex = 0
            Else
                ' Options are 1-based text indexes: "1" maps to entry 0 and "2" to entry 1. A
                ' value that does not parse, or "0", maps to entry 0, and values of "3" or more
                ' are left out. Repeated options add repeated entries.
                For Each CUPIdx As String In UserSecurityManager.USERSEC_SRUPDT.CUPDropdownOptionsBatch
                    Dim uCUPIdx As Integer = 0
                    Integer.TryParse(CUPIdx, uCUPIdx)
                    If uCUPIdx > 0 Then uCUPIdx -= 1
                    If uCUPIdx <= 1 Then
                        .AddItem(_cupDropdownEntries(uCUPIdx, 0), CObj(_cupDropdownEntries(uCUPIdx, 1)))
                    End If
                Next
                ' Preselects the second entry when there are at least two, matching
                ' RestoreDefaultValuesForRow, which reads the tag of entry 1.
                .SelectedIndex = CInt(IIf(.ListCount > 1, 1, 0))
            End If
        End With
        'Update the calc cup combo
        With DirectCast(grdOrderItems.Columns(13), DataGridViewComboBoxColumn).Items
            ' The grid's column 13 choices are rebuilt from the dropdown tags. Tag "1" allows "B"
            ' and tag "2" allows "A", so a grid cell can only hold a code whose entry is offered.
            .Clear()
            If cmbCalcCUP.ContainsTag("1") Then .Add("B")
            If cmbCalcCUP.ContainsTag("2") Then .Add("A")
        End With
    End Sub

    ''' <summary>
    ''' Appends the first two entries of each apply-to table without clearing either combo first, so
    ''' each call adds two more items to each. It then selects the first item.
    ''' </summary>
    Private Sub UpdateApplyChangeToDropdowns()

        Try

            For i As Integer = 0 To 1

                cmbApplyDateTo.AddItem(_applyDateChangeToEntries(i, 0), CObj(_applyDateChangeToEntries(i, 1)))
                cmbApplyCUPTo.AddItem(_applyCUPChangeToEntries(i, 0), CObj(_applyCUPChangeToEntries(i, 1)))

            Next i

            cmbApplyDateTo.SelectedIndex = 0
            cmbApplyCUPTo.SelectedIndex = 0

        Catch ex As Exception
            ' Do nothing
        End Try

    End Sub

    ''' <summary>
    ''' Returns 0 when the row, its Tag or the index is missing. An index out of range throws inside
    ''' the Try and also yields 0.
    ''' </summary>
    Private Function getBalanceOnOrderForRow(ByVal rowIdx As Integer) As Double

        Dim currVal As Double = 0.0

        Try

            Dim currDataGridRow As DataGridViewRow = grdOrderItems.Rows(rowIdx)

            If currDataGridRow Is Nothing Then Return currVal

            Dim currOrderItmRcd As MasterfileBroker.STORES_ORDR_ITEMRecord = _
                        CType(currDataGridRow.Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)

            If currOrderItmRcd Is Nothing Then Return currVal

            currVal = currOrderItmRcd.BalanceOnOrder

        Catch ex As Exception

            ' Do nothing
        End Try
        Return currVal
    End Function

    ''' <summary>
    ''' Reads the row's inputs, sends them with the order keys to GetReceiptAmountsInfo, and writes
    ''' the results back. Columns 16 and 20 are always written; 22, 18 and 19 only when their flags
    ''' are set. Change counters are touched only when firstTime is False. It returns Nothing if
    ''' there is no order or no rows, or on any exception.
    ''' </summary>
    Private Function UpdateExtPriceNetValueAndQtyRcvdToIssue( _
                                            ByVal rowIdx As Integer, _
                                            ByVal updateTax As Boolean, _
                                            ByVal updateBOrder As Boolean, _
                                            ByVal updateSummary As Boolean, _
                                            ByVal updateHandling As Boolean, _
                                            ByVal useComputedTax As Boolean, _
                                            ByVal useComputedHandling As Boolean, _
                                            ByVal firstTime As Boolean) As MasterfileBroker.ReceiptAmountsInfo

        Dim currAmountsInfo As MasterfileBroker.ReceiptAmountsInfo = Nothing

        Try

            ' Get the local cahce information from the grid
            If CurrOrderRecord Is Nothing Then Return currAmountsInfo

            If grdOrderItems.Rows Is Nothing Then Return currAmountsInfo

            If grdOrderItems.Rows.Count <= 0 Then Return currAmountsInfo

            ' Commits the cell being edited so the values read below include the user's latest
            ' keystrokes.
            grdOrderItems.EndEdit()

            Dim currOrderItmRcd As MasterfileBroker.STORES_ORDR_ITEMRecord = _
                        CType(grdOrderItems.Rows(rowIdx).Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)

            Dim qtyUOI As String = CStr(grdOrderItems.Item(8, rowIdx).Value())


            Dim uoiString As String = CStr(grdOrderItems.Item(9, rowIdx).Value())

            Dim BalanceOnOrder As Double = currOrderItmRcd.BalanceOnOrder

            Dim qtyToRcvFromGrid As Double = 0.0
            Dim unitPriceFromGrid As Double = 0.0
            Dim handlingFromGrid As Double = 0.0
            Dim taxFromGrid As Double = 0.0

            Dim ratioUOOFromGrid As Double = 0.0
            Dim ratioUOIFromGrid As Double = 0.0


            ' A blank or non-numeric cell leaves the value at 0. Double.TryParse accepts thousands
            ' separators, so text such as "1,234.5000" from column 15 parses to 1234.5.
            Double.TryParse(CStr(grdOrderItems.Item(14, rowIdx).Value), qtyToRcvFromGrid)
            Double.TryParse(CStr(grdOrderItems.Item(15, rowIdx).Value), unitPriceFromGrid)
            Double.TryParse(CStr(grdOrderItems.Item(18, rowIdx).Value), handlingFromGrid)
            Double.TryParse(CStr(grdOrderItems.Item(19, rowIdx).Value), taxFromGrid)

            Try
                ' A ratio with no ":" throws on ratio(1) and is caught. The UOO part is still
                ' parsed, while the UOI ratio stays 0.
                Dim ratio As String() = Split(CStr(grdOrderItems.Item(25, rowIdx).Value), ":")

                Double.TryParse(ratio(0), ratioUOOFromGrid)
                Double.TryParse(ratio(1), ratioUOIFromGrid)
            Catch
                ' Ignore
            End Try

            Dim currCalcsGetParms As _
                New MasterfileBroker.ReceiptAmountsGetParms(__GlobalDistrict.DistNo, _
                                                CurrOrderRecord.WhNo, CurrOrderRecord.YrNo, _
                                                CurrOrderRecord.OrderNo, qtyUOI, uoiString, _
                                                BalanceOnOrder, qtyToRcvFromGrid, unitPriceFromGrid, _
                                                handlingFromGrid, taxFromGrid, _
                                                ratioUOOFromGrid, ratioUOIFromGrid, _
                                                updateTax, updateBOrder, updateSummary, _
                                                updateHandling, useComputedTax, useComputedHandling)

            currAmountsInfo = MasterfileBroker.GetReceiptAmountsInfo(EntryPoint._MySocketProxy, currCalcsGetParms)

            ' Back-ordered quantity is shown with 2 decimals when __IsQDBI is set and 0 otherwise;
            ' RestoreDefaultValuesForRow uses __DecPrec for the same column.
            Dim qtyDecimals As Integer = CInt(IIf(__IsQDBI, 2, 0))

            grdOrderItems.Item(16, rowIdx).Value = GetFormattedNumericValue(currAmountsInfo.ExtendedPrice, 2, 9, True)
            grdOrderItems.Item(20, rowIdx).Value = GetFormattedNumericValue(currAmountsInfo.NetValue, 2, 9, True)

            If updateBOrder = True Then
                grdOrderItems.Item(22, rowIdx).Value = GetFormattedNumericValue(currAmountsInfo.QtyBackOrdered, qtyDecimals, 9, True)
            End If
            If updateHandling Then

                grdOrderItems.Item(18, rowIdx).Value = FormatNumericString(currAmountsInfo.Handling, "#0.00")

                If Not firstTime Then
                    ' Exact comparison with the record's default. For example, a default of 5.00
                    ' with 7.50 returned registers a handling change, and 5.00 returned resets it,
                    ' so that row no longer counts as changed for handling.
                    If currAmountsInfo.Handling <> currOrderItmRcd.DefaultHandling Then
                        CurrChangeCounters.RegisterChange(rowIdx, ChangeCounters.ChangeCounterIndex.Handling, True)
                    Else
                        CurrChangeCounters.RegisterResetChange(rowIdx, ChangeCounters.ChangeCounterIndex.Handling, True)
                    End If
                End If

            End If

            If updateTax Then

                grdOrderItems.Item(19, rowIdx).Value = FormatNumericString(currAmountsInfo.TaxAmount, "#0.00")

                If Not firstTime Then
                    ' Same rule as handling: any difference from DefaultTax marks the row's tax as
                    ' changed, and equality clears the mark.
                    If currAmountsInfo.TaxAmount <> currOrderItmRcd.DefaultTax Then
                        CurrChangeCounters.RegisterChange(rowIdx, ChangeCounters.ChangeCounterIndex.Tax, True)
                    Else
                        CurrChangeCounters.RegisterResetChange(rowIdx, ChangeCounters.ChangeCounterIndex.Tax, True)
                    End If
                End If

            End If

            grdOrderItems.EndEdit()

        Catch ex As Exception
            ' Do nothing
        End Try

        Return currAmountsInfo

    End Function

    Private Function UpdateAfterValueAUPAndCUP( _
                 ByVal rowIdx As Integer) As MasterfileBroker.ReceiptNewValueAUPCUPInfo

        Dim currAfterValueADPAndCUPInfo As MasterfileBroker.ReceiptNewValueAUPCUPInfo = Nothing

        Try

            ' Get the local cahce information from the grid
            If CurrOrderRecord Is Nothing Then Return currAfterValueADPAndCUPInfo

            If grdOrderItems.Rows Is Nothing Then Return currAfterValueADPAndCUPInfo

            If grdOrderItems.Rows.Count <= 0 Then Return currAfterValueADPAndCUPInfo

            grdOrderItems.EndEdit()

            Dim currOrderItmRcd As MasterfileBroker.STORES_ORDR_ITEMRecord = _
                        CType(grdOrderItems.Rows(rowIdx).Tag, MasterfileBroker.STORES_ORDR_ITEMRecord)

            Dim qtyUOI As String = CStr(grdOrderItems.Item(8, rowIdx).Value())
            Dim uoiString As String = CStr(grdOrderItems.Item(9, rowIdx).Value())
            Dim BalanceOnOrder As Double = currOrderItmRcd.BalanceOnOrder

            Dim qtyToRcvFromGrid As Double = 0.0

            Double.TryParse(CStr(grdOrderItems.Item(14, rowIdx).Value), qtyToRcvFromGrid)

            Dim calcCUPFromGrid As String = CStr(grdOrderItems.Item(13, rowIdx).Value())

        Catch ex As Exception
            ' Do nothing
        End Try

        Return currAfterValueADPAndCUPInfo

    End Function


#End Region

#Region " Class form control events "


    ''' <summary>
    ''' Writes the picker's date into the receive-date column of each row and updates each row's
    ''' RcvDate counter. When the second apply-to option is selected, rows whose date already
    ''' changed are skipped. It does nothing if the picker is read-only, the date is zero or the
    ''' grid has no rows.
    ''' </summary>
    Private Sub btnApplyDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyDate.Click
        Try

            ' If we are in the readonly mode for the date control part then do nothing
            If Not dtpGlobalDate.Editable Then Return

            Dim currValue As DateTime = dtpGlobalDate.DateOnScreen

            If isZeroDate(currValue) Then Return

            ' Update the receive date
            Dim colIdx As Integer = 17

            With grdOrderItems

                ' Check if the grid is empty or there or no active rows
                If .RowCount <= 0 Then Return

                Dim currDataRowsCollection As DataGridViewRowCollection = .Rows

                For Each qRow As DataGridViewRow In currDataRowsCollection

                    ' Check if only those rows needs to be affected 
                    ' that have not changed already, then go on the the next row 
                    ' if there is a change already in the receive date column 
                    If (cmbApplyDateTo.SelectedIndex = 1) AndAlso CurrChangeCounters.HasChanged(qRow.Index, ChangeCounters.ChangeCounterIndex.RcvDate) Then Continue For

                    ' Stored as text in the standard format from GetDateInStandardTELTANORFomat,
                    ' not as a DateTime.
                    qRow.Cells(colIdx).Value() = GetDateInStandardTELTANORFomat(currValue)

                    ' Compared with __GlobalSoftwareDate, the value RestoreDefaultValuesForRow
                    ' writes as the default. Applying that date again resets the row's flag
                    ' instead of counting it as a change.
                    If currValue <> __GlobalSoftwareDate Then
                        CurrChangeCounters.RegisterChange(qRow.Index, ChangeCounters.ChangeCounterIndex.RcvDate, False)
                    Else
                        CurrChangeCounters.RegisterResetChange(qRow.Index, ChangeCounters.ChangeCounterIndex.RcvDate, False)
                    End If

                Next

                Call .EndEdit()
            End With

            ' Labels are refreshed once after the loop, so the totals include every row just
            ' written.
            UpdateCountersDisplay()

            ' Repaint all the rows so that the modifed legend comes into effect
            CurrChangeCounters.RepaintGridRows(sender)

        Catch ex As Exception
            ' Do nothing
        End Try
    End Sub

#End Region


End Class

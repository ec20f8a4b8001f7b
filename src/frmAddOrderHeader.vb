' Provides the maintenance screen for one order header, used to add, change or inspect it. The
' constructor runs the base setup, then SetFormMode decides which boxes are editable and, in add
' mode, creates an empty record that DisplayData fills with defaults. The Validated handlers look
' up the warehouse, its parameter record, the vendor and any existing order with the same key, and
' they store what they find in properties and in lblWHName.Tag. ValidateData reads that stored
' state. SaveData then calls ValidateData and GetData, and either commits through MasterfileBroker
' or passes the header on to a receipts or order items screen. The vendor lookup button starts an
' external lookup, and a BackgroundWorker polls it and marshals the chosen vendor back to the UI
' thread.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.GLDSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.Debug
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetLogger
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Forms

''' <summary>
''' Keeps its working state in the base record properties, in CurrVendorRecord and CurrOrderRecord,
''' and in lblWHName.Tag, which holds the found warehouse record. The handlers fill these values and
''' ValidateData reads them.
''' </summary>
Public Class frmAddOrderHeader
    Inherits frmMasterfileMaintenanceFormBase

    ''' <summary>
    ''' Main constructor; the three overloads below all chain into it. The base constructor runs
    ''' first, then the designer controls are created before anything touches them.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase, ByVal mode As DATA_FORM_MODE,
                   ByVal instaOrderMode As Boolean)

        MyBase.New(callingForm, mfr, mode)

        Me.InitializeComponent()

        ' Every later warehouse, vendor and order lookup passes __GlobalDistrict.DistNo, so the
        ' form is closed when that object is missing.
        If (__GlobalDistrict Is Nothing) Then
            MsgBox("Could not obtain GLDSYS.DISTRICT object.", MsgBoxStyle.Critical)
            Me.CloseForm()
        End If

        ' The flag must be set before startup chores and mode handling. It decides which security
        ' setting AutoNumberingOn reads, whether handling charges are editable, and which save
        ' path SaveData takes.
        Me.IsInstaOrderMode = instaOrderMode

        PeformStartupChores()

    End Sub


    ''' <summary>
    ''' Uses inspect mode when no mode is given.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase, ByVal instaOrderMode As Boolean)
        Me.New(callingForm, mfr, DATA_FORM_MODE.INSPECT_MODE, instaOrderMode)
    End Sub

    ''' <summary>
    ''' Uses inspect mode and leaves insta-order mode off.
    ''' </summary>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase)
        Me.New(callingForm, mfr, DATA_FORM_MODE.INSPECT_MODE, False)
    End Sub

    ''' <summary>
    ''' Uses no calling form, inspect mode and leaves insta-order mode off.
    ''' </summary>
    Public Sub New(ByVal mfr As MasterfileRecordBase)
        Me.New(Nothing, mfr, DATA_FORM_MODE.INSPECT_MODE, False)
    End Sub

    ''' <summary>
    ''' Configures the shared VendorLookupWrapper from the current session and initialises it. A
    ''' return of 12321 is reported as a cancel and any other non-zero value as the lookup already
    ''' being open. Zero shows the lookup and starts bwVLU to wait for the selection.
    ''' </summary>
    Private Sub LaunchVendorLookup(sender As System.Object, e As System.EventArgs)
        Try
            DisplayStatus("Loading vendor lookup")
            Cursor.Current = Cursors.WaitCursor
            DisplayStatus("Loading vendor lookup")
            ' Lets the status text and the wait cursor paint before the blocking InitLookup call.
            Application.DoEvents()


            ' These wrapper properties are reassigned on every launch, so the lookup always runs
            ' with the current session, user district, year and site.
            VendorLookupWrapper.SessionID = TELTANORClass.SessionID
            VendorLookupWrapper.VendorServerPort = TELTANORClass.Port
            VendorLookupWrapper.UserDI = TELTANORClass.UserDiNo
            VendorLookupWrapper.UserYR = TELTANORClass.UserYear
            VendorLookupWrapper.UserSite = TELTANORClass.UserSite
            VendorLookupWrapper.DATAName = "VendorList0"
            VendorLookupWrapper.DontReturnVendor = False
            VendorLookupWrapper.VendorMaint = False


            Dim retcode As Integer
            Try
                retcode = VendorLookupWrapper.InitLookup()
            Catch ex As Exception
                ' An exception from InitLookup goes to the outer Catch, which reports the error.
                Throw
            End Try

            If (retcode = 12321) Then
                DisplayStatus("Vendor Lookup cancelled")
            ElseIf (retcode <> 0) Then
                MsgBox("TELTANORVendorLookup is currently in use - Please close current TELTANORVendorLookup screen")
            Else
                DisplayStatus(Nothing)
                VendorLookupWrapper.ShowLookUp(Nothing)

                ' BackgroundWorker.RunWorkerAsync throws InvalidOperationException while the
                ' worker is busy, so a second launch reuses the worker that is already polling.
                If Not bwVLU.IsBusy Then
                    bwVLU.RunWorkerAsync()
                End If

                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            DisplayStatus("Error loading vendor lookup")
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. It reads VendorReturned every 100 ms until it gets a non-blank
    ''' value, then passes that value to UpdateVendor, which hands it to the UI thread. The value is
    ''' applied only while the vendor box is editable.
    ''' </summary>
    Private Sub bwVLU_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwVLU.DoWork
        Dim result As String
        result = ""
        ' Trim makes a value of only spaces count as no selection, so polling continues.
        While (result.Trim.Length <= 0)
            result = VendorLookupWrapper.VendorReturned
            System.Threading.Thread.Sleep(100)
        End While
        If txtVendorNo.Editable Then
            UpdateVendor(result)
        End If
    End Sub

    ''' <summary>
    ''' Signature for marshalling the returned vendor string onto the form's UI thread through
    ''' BeginInvoke.
    ''' </summary>
    Private Delegate Sub UpdateVendorTextDelegate(ByVal VendorNumber As String)

    ''' <summary>
    ''' Controls may only be touched on the thread that created them, so BeginInvoke posts
    ''' UpdateText to the UI thread. This method returns without waiting for it to run.
    ''' </summary>
    Private Sub UpdateVendor(ByVal VendorNumber As String)
        Me.BeginInvoke(New UpdateVendorTextDelegate(AddressOf UpdateText), New Object() {VendorNumber})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Drops the first two characters of the returned value, so "ab00123" becomes "00123". A value
    ''' shorter than two characters makes Substring throw, and the box is then set to Nothing.
    ''' Finally always writes the box and reruns vendor validation, so the name, the addresses and
    ''' CurrVendorRecord match the new number.
    ''' </summary>
    Private Sub UpdateText(ByVal VendorNumber As String)
        Try
            VendorNumber = VendorNumber.Substring(2)
        Catch ex As Exception
            VendorNumber = Nothing
        Finally
            txtVendorNo.Text = VendorNumber
            HandleVendorNoValidation(bwVLU, EventArgs.Empty)
        End Try
    End Sub

    '*======================================================================================================================================*
    '*                 LaunchReceiptsAddScreen(...) - Launch the frmReceiptsInfo 
    '*======================================================================================================================================*
    Private Sub LaunchReceiptsAddScreen(ByVal theOrderHeaderRecord As STORES_ORDERRecord)

        ' A receipt record wraps a newly generated order item built from the just-saved header.
        Dim rr As New STORES_RECEIPTRecord()
        Dim orderItemRec As STORES_ORDR_ITEMRecord = frmReceiptsInfo.GenerateNewOrderItem(theOrderHeaderRecord, Nothing, True)
        rr.TheOrderItemRecord = orderItemRec

        ' Looks for a receipts screen already open in add mode for this record, so that screen is
        ' reused instead of opening a second one.
        Dim maintenanceForm As frmMasterfileMaintenanceFormBase =
        frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(rr, DATA_FORM_MODE.ADD_MODE)

        Dim addItemScrn As frmReceiptsInfo = Nothing

        If Not maintenanceForm Is Nothing Then

            If maintenanceForm.WindowState = FormWindowState.Minimized Then
                maintenanceForm.WindowState = FormWindowState.Normal
            End If

            ' If the open screen is some other form type, TryCast yields Nothing and execution
            ' falls through to creating a new receipts screen.
            addItemScrn = TryCast(maintenanceForm, frmReceiptsInfo)

            If Not addItemScrn Is Nothing Then
                ' InstaOrderMode is set on both the reused screen and the new one.
                addItemScrn.InstaOrderMode = True
                addItemScrn.CurrMasterfileRecord = rr
                With addItemScrn
                    .DisplayData()
                    .Focus()
                End With

                Exit Sub
            End If
        End If

        ' Reached only when no suitable screen was open. The new screen is owned by the main form
        ' and shown in add mode.
        addItemScrn = New frmReceiptsInfo(EntryPoint._mainForm, rr)
        addItemScrn.InstaOrderMode = True

        addItemScrn.ShowForm(EntryPoint._mainForm, DATA_FORM_MODE.ADD_MODE)
    End Sub

    '*======================================================================================================================================*
    '*                 LaunchOrderItemsAddScreen(...) - Launch the frmOrdersInfo 
    '*======================================================================================================================================*
    Private Sub LaunchOrderItemsAddScreen(ByVal theOrderHeaderRecord As STORES_ORDERRecord)

        ' Follows the same reuse-or-create pattern as LaunchReceiptsAddScreen. Here the generated
        ' order item itself is the screen's record and InstaOrderMode is not set. The header
        ' passed in may not have been committed yet (see SaveData).
        Dim orderItemRec As STORES_ORDR_ITEMRecord = frmReceiptsInfo.GenerateNewOrderItem(theOrderHeaderRecord, Nothing, True)

        Dim maintenanceForm As frmMasterfileMaintenanceFormBase =
        frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(orderItemRec, DATA_FORM_MODE.ADD_MODE)

        Dim addItemScrn As frmOrdersInfo = Nothing

        If Not maintenanceForm Is Nothing Then

            If maintenanceForm.WindowState = FormWindowState.Minimized Then
                maintenanceForm.WindowState = FormWindowState.Normal
            End If

            addItemScrn = TryCast(maintenanceForm, frmOrdersInfo)

            If Not addItemScrn Is Nothing Then
                addItemScrn.CurrMasterfileRecord = orderItemRec
                With addItemScrn
                    .DisplayData()
                    .Focus()
                End With

                Exit Sub
            End If
        End If

        addItemScrn = New frmOrdersInfo(EntryPoint._mainForm, orderItemRec)

        addItemScrn.ShowForm(EntryPoint._mainForm, DATA_FORM_MODE.ADD_MODE)
    End Sub

    '*============================================================================*
    '*                UpdateRecordOnGrid() - Overload
    '*                   Process records on the masterfile datagrids
    '*============================================================================*
    Protected Overrides Sub UpdateRecordOnGrid(ByVal updatedRec As MasterfileRecordBase)

        ' Refreshes the main form's order search only when its order number box shows this
        ' record's order number. Any exception is swallowed, so a failed refresh never changes the
        ' save result.
        Try
            With EntryPoint._mainForm
                If .CtrlOrdersSearch IsNot Nothing AndAlso .CtrlOrdersSearch.txtOrderNo.Text = CurrMFRecord.OrderNo Then
                    .CtrlOrdersSearch.PerformSearch()
                End If
            End With
        Catch ex As Exception

        End Try

    End Sub

    '*================================================================================*
    '*                 PeformStartupChores() - overload
    '*                 This should be a once only affair.
    '*================================================================================*

    Protected Overrides Sub PeformStartupChores()

        ' The base chores run first. CurrWH and CurrDist are then reset from the global warehouse
        ' and the session district, overwriting the values set by the field initialisers.
        MyBase.PeformStartupChores()

        Try
            Me.CurrWH = __GlobalWarehouse.Key
            Me.CurrDist = TELTANORClass.UserDiNo

            ' The label Tags hold heading text. HandleVendorNoValidation puts this text in front
            ' of each extracted address.
            Me.lblVendorAddress.Tag = "Vendor address:" + ControlChars.NewLine + ControlChars.NewLine
            Me.lblRemitAddress.Tag = "Remit address:" + ControlChars.NewLine + ControlChars.NewLine
            ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.ltlDropDown)
            ClearDatesOnForm(Me)
        Catch ex As Exception
        End Try

    End Sub

    '*================================================================================*
    '*             ClearForm() - Clear screen for entry
    '*================================================================================*
    Public Overrides Sub ClearForm()
        ' Clears for new entry while keeping any warehouse and fiscal year already typed. Only
        ' empty boxes get the global defaults.
        MyBase.ClearForm()
        Try
            If String.IsNullOrEmpty(txtWH.Text) Then
                txtWH.Text = __GlobalWarehouse.Key
            End If

            If String.IsNullOrEmpty(txtFY.Text) Then
                ' Takes the characters at index 2 and 3 of the global fiscal year, so a
                ' four-character value "WXYZ" gives "YZ".
                txtFY.Text = __GlobalFY.FY.Substring(2, 2)
            End If

            If (Mode = DATA_FORM_MODE.ADD_MODE) Then
                If AutoNumberingOn Then
                    ' "*AUTO*" only marks that the number will be assigned. GetData sends Nothing
                    ' as the order number whenever auto numbering is on, so this text is never
                    ' saved.
                    txtOrderNo.Text = "*AUTO*"
                Else
                    txtOrderNo.Clear()
                End If
            End If

            txtPONo.Clear()
            qdtOrderDt.ClearDate()
            ' The date ends as the software date returned for the user's year, which replaces the
            ' tomorrow value assigned just before.
            qdtOrderDt.Value = GetTomorrow()
            qdtOrderDt.Value = GlobalServerCalls.GetSoftwareDate(TELTANORClass.UserYear).SoftwareDate

            txtOrderTaxPct.Clear()
            txtHandlingCharges.Clear()
            txtVendorNo.Clear()

            ' Rerunning warehouse validation refreshes the warehouse name, lblWHName.Tag and the
            ' parameter record (default tax) to match the defaulted warehouse.
            HandleWarehouseValidation(txtWH, EventArgs.Empty)

            ' With auto numbering the order number box is not editable (SetFormMode), so focus
            ' goes to the date's masked box.
            If AutoNumberingOn Then
                qdtOrderDt.MaskedTB.Focus()
            Else
                txtOrderNo.Focus()
            End If

        Catch ex As Exception

        End Try

    End Sub

    '*================================================================================*
    '*                  DisplayData() - Overload
    '*================================================================================*
    Public Overrides Sub DisplayData()

        ' Fills the controls from the current record's STORES_ORDER value. Add mode applies
        ' defaults; other modes load the stored fields and the computed totals. The audit labels
        ' are built afterwards, then warehouse and vendor validation rerun so the lookup labels
        ' and records match what is displayed.
        Dim currOrder As STORES_ORDER

        MyBase.DisplayData()

        If Not CurrMasterfileRecord Is Nothing Then
            currOrder = CType(CurrMasterfileRecord.Value, STORES_ORDER)

            txtWH.Text = currOrder.WhNo
            txtFY.Text = currOrder.YrNo

            If String.IsNullOrEmpty(txtWH.Text) Then
                txtWH.Text = __GlobalWarehouse.Key
            End If

            If String.IsNullOrEmpty(txtFY.Text) Then
                txtFY.Text = __GlobalFY.FY.Substring(2, 2)
            End If

            If Mode = DATA_FORM_MODE.ADD_MODE Then
                If AutoNumberingOn Then
                    txtOrderNo.Text = "*AUTO*"
                End If
                qdtOrderDt.Value = GetTomorrow()
                qdtOrderDt.Value = GlobalServerCalls.GetSoftwareDate(TELTANORClass.UserYear).SoftwareDate

            Else
                DisplayStatus("Displaying data. Please wait...")
                txtOrderNo.Text = currOrder.No
                txtName.Text = Trim(currOrder.Desc)

                Dim poInt As Integer = 0

                ' TryParse leaves poInt at 0 for non-numeric text. The PO number is therefore
                ' shown only when it parses to a positive integer, and the six zeros that GetData
                ' stores for a blank PO come back as an empty box.
                Integer.TryParse(currOrder.PoNo, poInt)

                If poInt > 0 Then
                    txtPONo.Text = currOrder.PoNo
                Else
                    txtPONo.Clear()
                End If

                txtVendorNo.Text = currOrder.VeNo

                ' A zero date is shown as a blank picker. The picker is set to today and then
                ' cleared.
                If isZeroDate(currOrder.DateStamp) Then
                    qdtOrderDt.Value = System.DateTime.Today
                    qdtOrderDt.ClearDate()
                Else
                    qdtOrderDt.Value = GetTomorrow()

                    qdtOrderDt.Value = currOrder.DateStamp
                End If

                Dim thePrice As Double = 0
                Dim dispPrice As String = Nothing
                Dim displayedString As String = Nothing
                Dim decPoint As Integer

                ' Totals are shown with two decimals when __IsQDBI is True and with none
                ' otherwise.
                decPoint = IIf(__IsQDBI = True, 2, 0)

                displayedString = GetFormattedNumericValue(currOrder.OrderAmt, decPoint, 9, True)
                lblTotalOrdered.Text = displayedString

                displayedString = GetFormattedNumericValue(currOrder.OrderRcv, decPoint, 9, True)
                lblTotalReceived.Text = displayedString

                thePrice = currOrder.HndCharge
                ' The format adds a thousands separator and two decimals, so 1234.5 becomes
                ' "1,234.50".
                dispPrice = FormatNumericString(thePrice, "#,##0.00")
                lblHandlingCharges.Text = dispPrice
                txtHandlingCharges.Text = GetFormattedNumericValue(thePrice, 2, 16, True)

                thePrice = currOrder.Cost
                dispPrice = FormatNumericString(thePrice, "#,##0.00")
                lblOrderCost.Text = dispPrice

                thePrice = currOrder.Taxp
                ' The tax percent is kept to four decimals, so 7.25 becomes "7.2500". The next
                ' label reuses this text, so a total tax of 18.1 reads "18.10 (7.2500%)".
                dispPrice = FormatNumericString(thePrice, "#0.0000")
                txtOrderTaxPct.Text = dispPrice

                dispPrice = String.Format("{0} ({1}%)", FormatNumericString(CurrMFRecord.TotalTax, "#,##0.00"), dispPrice)
                lblOrderTax.Text = dispPrice

                thePrice = CurrMFRecord.TotalAddtlCost
                dispPrice = FormatNumericString(thePrice, "#,##0.00")
                lblTotalAddtlCost.Text = dispPrice

                thePrice = CurrMFRecord.TotalOrderCost
                dispPrice = FormatNumericString(thePrice, "#,##0.00")
                lblOrderTotal.Text = dispPrice
            End If

            Dim dateAdded As System.DateTime = Nothing
            Dim dateChanged As System.DateTime = Nothing

            Dim strdateAdded As String = Nothing
            Dim strdateChanged As String = Nothing
            Dim strTimeAdded As String = Nothing

            Dim addedBy As String = Nothing
            Dim changedBy As String = Nothing

            If Mode <> DATA_FORM_MODE.ADD_MODE Then

                ' Outside add mode, a blank operator id shows as STR_NULL_ID, a zero date as
                ' STR_NULL_DATE, and a zero TimeStamp as STR_NULL_TIME.
                addedBy = Trim(currOrder.OprIdAdd)
                changedBy = Trim(currOrder.OprIdChg)

                If String.IsNullOrEmpty(addedBy) Then
                    addedBy = STR_NULL_ID
                End If

                If String.IsNullOrEmpty(changedBy) Then
                    changedBy = STR_NULL_ID
                End If

                dateAdded = currOrder.DateAdded
                dateChanged = currOrder.DateChged

                strdateAdded = IIf(isZeroDate(dateAdded), STR_NULL_DATE, GetDateInStandardTELTANORFomat(dateAdded))
                strdateChanged = IIf(isZeroDate(dateChanged), STR_NULL_DATE, GetDateInStandardTELTANORFomat(dateChanged))

                If currOrder.TimeStamp = 0 Then
                    strTimeAdded = STR_NULL_TIME
                Else
                    strTimeAdded = HPTimetoStrMulti(currOrder.TimeStamp, "HH:mm:ss")
                End If
            Else

                ' In add mode, blank operator ids default to the current user's name, and the
                ' changed date is always the "??/??/????" placeholder because the record has not
                ' been saved.
                addedBy = Trim(currOrder.OprIdAdd)
                changedBy = Trim(currOrder.OprIdChg)

                If String.IsNullOrEmpty(addedBy) Then
                    addedBy = Trim(TELTANORClass.UserName)
                End If

                If String.IsNullOrEmpty(changedBy) Then
                    changedBy = Trim(TELTANORClass.UserName)
                End If

                dateAdded = currOrder.DateAdded
                dateChanged = currOrder.DateChged

                strdateAdded = IIf(isZeroDate(dateAdded), "??/??/????", GetDateInStandardTELTANORFomat(dateAdded))
                strdateChanged = "??/??/????"

                If currOrder.TimeStamp = 0 Then
                    strTimeAdded = STR_NULL_TIME
                Else
                    strTimeAdded = HPTimetoStrMulti(currOrder.TimeStamp, "HH:mm:ss")
                End If
            End If

            '**********************************************************************************************************************
            '   - CurrWH variable references the global warehouse record.
            '   - The time is shown on the added line in add mode, on the changed line in change mode.
            If (Mode = DATA_FORM_MODE.ADD_MODE) Then
                lblAddedBy.Text = "Added by: " + addedBy + " on: " + strdateAdded + " at: " + strTimeAdded
                lblLastChangedBy.Text = "Changed by: " + changedBy + " on: " + strdateChanged


            ElseIf (Mode = DATA_FORM_MODE.CHANGE_MODE) Then
                lblAddedBy.Text = "Added by: " + addedBy + " on: " + strdateAdded
                lblLastChangedBy.Text = "Changed by: " + changedBy + " on: " + strdateChanged + " at: " + strTimeAdded

            Else
                ' Inspect mode places the time on the added line while the record has never been
                ' changed (zero changed date), and on the changed line otherwise.
                If isZeroDate(dateChanged) Then
                    lblAddedBy.Text = "Added by: " + addedBy + " on: " + strdateAdded + " at: " + strTimeAdded
                    lblLastChangedBy.Text = "Changed by: " + changedBy + " on: " + strdateChanged
                Else
                    lblAddedBy.Text = "Added by: " + addedBy + " on: " + strdateAdded
                    lblLastChangedBy.Text = "Changed by: " + changedBy + " on: " + strdateChanged + " at: " + strTimeAdded

                End If

                '**********************************************************************************************************************
            End If

            Me.qdtOrderDt.Focus()

            DisplayStatus(Nothing)
            ' Both validators rerun after the boxes are filled, so lblWHName.Tag, CurrWHParmRecord
            ' and CurrVendorRecord describe the displayed record.
            HandleWarehouseValidation(txtWH, New System.ComponentModel.CancelEventArgs())
            HandleVendorNoValidation(txtVendorNo, EventArgs.Empty)


            ' Change tracking is turned on only at the end. While it is off, txtNo_TextChanged
            ' leaves IsDirty False.
            Me.TrackDataChange = True

        End If

    End Sub

    '*================================================================================*
    '*                 SetFormMode() - Set UI elements for mode of operation
    '*================================================================================*
    Public Overrides Sub SetFormMode(ByVal theMode As TELTANOREnumerations.DATA_FORM_MODE)

        ' Sets editability by mode. Warehouse and fiscal year can be edited only when adding. The
        ' order number can be edited only when adding without auto numbering. Handling charges can
        ' be edited outside inspect mode unless in insta-order mode. Save-and-return is enabled
        ' only in change mode.
        MyBase.SetFormMode(theMode)
        Try
            tsbSaveAndReturn.Enabled = (theMode = DATA_FORM_MODE.CHANGE_MODE)

            txtFY.Editable = (theMode = DATA_FORM_MODE.ADD_MODE)
            txtWH.Editable = (theMode = DATA_FORM_MODE.ADD_MODE)

            txtOrderNo.Editable = ((theMode = DATA_FORM_MODE.ADD_MODE) AndAlso (Not AutoNumberingOn()))
            ' The order number still takes a tab stop in inspect mode, so it can be reached there
            ' even though it is read-only.
            txtOrderNo.TabStop = (Me.Mode = DATA_FORM_MODE.INSPECT_MODE) OrElse (txtOrderNo.Editable = True)

            txtHandlingCharges.Editable = (Not IsInstaOrderMode()) AndAlso (Mode <> DATA_FORM_MODE.INSPECT_MODE)
            txtHandlingCharges.TabStop = txtHandlingCharges.Editable

            ' The form edits one record, so the add, change, inspect and delete buttons and record
            ' navigation are all disabled.
            tsbAdd.Enabled = False
            tsbChange.Enabled = False
            tsbInspect.Enabled = False
            tsbDelete.Enabled = False

            EnableDisableNavigationButtons(False)

            If (theMode = DATA_FORM_MODE.ADD_MODE) Then

                ' Entering add mode replaces the current record with an empty one, and DisplayData
                ' then fills in the add defaults.
                CurrMasterfileRecord = New STORES_ORDERRecord()
                DisplayData()

                If AutoNumberingOn() Then
                    qdtOrderDt.Focus()
                Else
                    txtOrderNo.Focus()
                End If

            Else
                qdtOrderDt.Focus()
            End If

        Catch ex As Exception

        End Try

    End Sub

    '*============================================================================================*
    '*                 BringFocusToControlAccordingToMode() - Overridable
    '*                   Use to set focus to a particular control for these modes:
    '*                     - ADD_MODE
    '*                     - CHANGE_MODE
    '*                     - DELETE_MODE
    '*                     - INSPECT_MODE
    '*============================================================================================*
    Protected Overrides Sub BringFocusToControlAccordingToMode()
        ' In add mode, empty warehouse and fiscal year boxes are defaulted again before focus is
        ' placed, using the same rules as ClearForm.
        Try
            If (Mode = DATA_FORM_MODE.ADD_MODE) Then
                If String.IsNullOrEmpty(txtWH.Text) Then
                    txtWH.Text = __GlobalWarehouse.Key
                End If

                If String.IsNullOrEmpty(txtFY.Text) Then
                    txtFY.Text = __GlobalFY.FY.Substring(2, 2)
                End If

                If AutoNumberingOn() Then
                    qdtOrderDt.Focus()
                Else
                    txtOrderNo.Focus()
                End If
            Else
                qdtOrderDt.Focus()
            End If

        Catch ex As Exception

        End Try

    End Sub
    '*================================================================================*
    '*                 ValidateData() - overload
    '*================================================================================*
    Public Overrides Function ValidateData() As Boolean

        ' In add mode the validators run first to refresh CurrOrderRecord, lblWHName.Tag and
        ' CurrVendorRecord. The checks below then run in order, and the first failure shows a
        ' status message, focuses the offending control and returns False.
        If (Mode = DATA_FORM_MODE.ADD_MODE) Then

            VirtualReportForm.ValidateNumericValues(txtWH, EventArgs.Empty)
            VirtualReportForm.ValidateNumericValues(txtFY, EventArgs.Empty)

            If Not AutoNumberingOn() Then
                VirtualReportForm.ValidateNumericValues(txtOrderNo, EventArgs.Empty)

                ' HandleWarehouseValidation ends by calling HandleOrderNoValidation, which sets
                ' CurrOrderRecord when a header with the same warehouse, year and number already
                ' exists. That is how duplicates are detected here.
                HandleWarehouseValidation(txtWH, EventArgs.Empty)

                If (Not (CurrOrderRecord Is Nothing)) Then
                    DisplayStatus("This order number already exists")
                    txtOrderNo.Focus()
                    Return False
                End If
            End If

            VirtualReportForm.ValidateNumericValues(txtVendorNo, EventArgs.Empty)
            HandleVendorNoValidation(txtVendorNo, EventArgs.Empty)

        End If

        Dim theStr As String = Nothing

        If Mode = DATA_FORM_MODE.ADD_MODE Then
            theStr = Trim(txtWH.Text())

            If String.IsNullOrEmpty(theStr) Then
                DisplayStatus("Please enter the warehouse number")
                txtWH.Focus()
                Return False
            Else

                ' lblWHName.Tag is Nothing whenever the last warehouse lookup found no record or
                ' the box was empty.
                If lblWHName.Tag Is Nothing Then
                    DisplayStatus("This warehouse is not defined.")
                    txtWH.Focus()
                    Return False
                End If

                If Not GlobalServerCalls.IsWarehouseAccessible(theStr) Then
                    DisplayStatus("You do not have access to WH: " + theStr)
                    txtWH.Focus()
                    Return False
                End If

            End If
        End If

        ' This check applies in every mode. With auto numbering, the "*AUTO*" placeholder counts
        ' as non-empty and passes.
        theStr = Trim(txtOrderNo.Text())

        If String.IsNullOrEmpty(theStr) Then
            DisplayStatus("Please enter the Order number")
            txtOrderNo.Focus()
            Return False
        ElseIf isZeroDate(qdtOrderDt.DateOnScreen) Then
            DisplayStatus("Please enter the Order date")
            qdtOrderDt.MaskedTB.Focus()
            Return False
        ElseIf Not IsDateInFiscalYear(TELTANORClass.UserYear, qdtOrderDt.DateOnScreen) Then
            DisplayStatus("Order date must be within the current fiscal year")
            qdtOrderDt.MaskedTB.Focus()
            Return False
        Else
            Dim thePct As Double = 0

            ' Unparseable tax text becomes 0 and so passes. The accepted range is 0 to 100, both
            ' ends included.
            Double.TryParse(txtOrderTaxPct.Text, thePct)

            If (Val(thePct) < 0) Then
                DisplayStatus("Tax percentage can't be negative")
                txtOrderTaxPct.Focus()
                Return False
            ElseIf (Val(thePct) > 100) Then
                DisplayStatus("Tax percentage can't exceed 100")
                txtOrderTaxPct.Focus()
                Return False
            ElseIf (String.IsNullOrEmpty(Trim(txtVendorNo.Text))) Then
                DisplayStatus("Please enter the vendor number")
                txtVendorNo.Focus()
                Return False
            ElseIf (CurrVendorRecord Is Nothing) Then
                DisplayStatus("Please enter the vendor number")
                txtVendorNo.Focus()
                Return False
            End If

            Return True
        End If

    End Function

    '*================================================================================*
    '*                       SaveData()
    '*================================================================================*
    Public Overrides Function SaveData() As Boolean

        ' Validation must pass before GetData copies the screen into the cloned record. Every
        ' later step works from that clone.
        If Not ValidateData() Then
            Return False
        End If

        GetData()

        Dim retStatus As Boolean = False

        Dim operationsPanel As Panel = Nothing
        Dim tMFR As STORES_ORDERRecord = Nothing

        ' Add mode commits as Add and every other mode as Change.
        Dim commitOp As MasterfileCommitOperation = IIf(Mode = DATA_FORM_MODE.ADD_MODE, MasterfileBroker.MasterfileCommitOperation.Add,
                                                        MasterfileBroker.MasterfileCommitOperation.Change)

        ' The request is built from the cloned record that GetData has just updated.
        Dim tmrp As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(CurrClonedMasterfileRecord)

        Dim AddChangeRslt As MasterfileBroker.MasterfileAddChangeDeleteResult = Nothing

        If Mode = DATA_FORM_MODE.ADD_MODE Then

            ' The insta-order path commits the header, reports the number the server assigned,
            ' fills in missing vendor and warehouse sub-records, opens the receipts add screen and
            ' closes this form. If the commit fails, the form stays open.
            If (IsInstaOrderMode) Then
                '
                ' If we are in this mode, then we make the appropriate call and then open the Add Receipts form.
                AddChangeRslt =
                MasterfileBroker.AddChangeOrderHeaderRecord(EntryPoint._MySocketProxy,
                                                            tmrp, New STORES_ORDERRecord, commitOp)
                retStatus = takePostAddChangeDeleteAction(Me, commitOp, AddChangeRslt)

                If commitOp = MasterfileBroker.MasterfileCommitOperation.Add And retStatus Then

                    Dim msg As String = Nothing

                    Try
                        tMFR = AddChangeRslt.UpdatedOrAddedOrDeletedRecord
                        msg = tMFR.OrderNo
                        ' The success message appears only when the returned record carries a
                        ' non-blank order number.
                        If Not String.IsNullOrEmpty(Trim(msg)) Then
                            msg = "Order No " & msg & " has been added succesfully"
                            MsgBox(msg, MsgBoxStyle.Information, "Order header added successfully")
                        End If
                    Catch ex As Exception
                    End Try
                End If

                If retStatus Then

                    ' Vendor and warehouse sub-records are fetched by district and number only
                    ' when the saved record lacks them, so the next screen receives a header with
                    ' both filled.
                    If tMFR.TheVendorRecord Is Nothing Then
                        tMFR.TheVendorRecord =
                        MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                                            New MasterfileBroker.MasterfileGetParms.VENDORGetParms(__GlobalDistrict.DistNo, tMFR.VendorNo))
                    End If

                    If tMFR.TheWHRecord Is Nothing Then
                        tMFR.TheWHRecord =
                        MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                                            New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, tMFR.WhNo))
                    End If
                    ' openReceiptsAddScreen Counterpart  
                    LaunchReceiptsAddScreen(tMFR)
                    Me.Close()
                End If
            Else
                ' openOrderItemsAddScreen Counterpart  
                retStatus = True
                ' This path makes no broker call. The edited clone is passed to the order items
                ' screen with its sub-records filled, IsDirty is cleared and success is reported.
                Me.IsDirty = False
                tMFR = CType(CurrClonedMasterfileRecord, STORES_ORDERRecord)

                If tMFR.TheVendorRecord Is Nothing Then
                    tMFR.TheVendorRecord =
                    MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                                        New MasterfileBroker.MasterfileGetParms.VENDORGetParms(__GlobalDistrict.DistNo, tMFR.VendorNo))
                End If

                If tMFR.TheWHRecord Is Nothing Then
                    tMFR.TheWHRecord =
                    MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                                        New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, tMFR.WhNo))
                End If

                LaunchOrderItemsAddScreen(tMFR)
                Me.Close()
            End If

        Else

            ' Change path: the header is committed, then read back again so
            ' takePostAddChangeDeleteAction receives the server's current header.
            AddChangeRslt =
            MasterfileBroker.AddChangeOrderHeaderRecord(EntryPoint._MySocketProxy,
                                                        tmrp, New STORES_ORDERRecord, commitOp)

            ' The keys come from CurrMFRecord rather than the clone. Warehouse, year and order
            ' number are not editable outside add mode (SetFormMode), so both hold the same
            ' values.
            Dim orderGetParams As New MasterfileBroker.MasterfileGetParms.OrderHeaderAndDetailGetParms(__GlobalDistrict.DistNo,
                                                                                                       CurrMFRecord.WhNo,
                                                                                                       CurrMFRecord.YrNo,
                                                                                                       CurrMFRecord.OrderNo)
            Dim tArr() As STORES_ORDERRecord = MasterfileBroker.GetOrderHeaderRecords(EntryPoint._MySocketProxy, orderGetParams)

            ' When the read-back returns no array, the record from the commit result is kept.
            If Not tArr Is Nothing Then
                AddChangeRslt.UpdatedOrAddedOrDeletedRecord = tArr(0)
            End If

            retStatus = takePostAddChangeDeleteAction(Me, commitOp, AddChangeRslt)

        End If

        Return retStatus

    End Function

    '*================================================================================*
    '*                    DeleteData() -  overload
    '*================================================================================*
    Public Overrides Function DeleteData() As Boolean

    End Function

    '*================================================================================*
    '*                    GetData() - overload
    '*================================================================================*
    Public Overrides Sub GetData()

        ' Copies the screen into the clone's STORES_ORDER value. Writing orderRef back at the end
        ' makes the edits reach the record whether Value returns a copy or a reference.
        If Not CurrClonedMasterfileRecord Is Nothing Then

            Dim orderRef = CType(CurrClonedMasterfileRecord.Value, STORES_ORDER)

            orderRef.WhNo = Trim(txtWH.Text)

            If (Mode = DATA_FORM_MODE.ADD_MODE) Then
                ' With auto numbering the number is sent as Nothing, so the "*AUTO*" placeholder
                ' is never stored.
                orderRef.No = IIf(AutoNumberingOn(), Nothing, Trim(txtOrderNo.Text))
            End If

            '   DiNo and the Ref fields are only set in add mode; in change mode they keep the values
            '   of the loaded record, which AddChangeOrderHeaderRecord needs to find the order.

            orderRef.PoNo = Trim(txtPONo.Text)

            ' A blank PO number is stored as six zeros. DisplayData's parse turns this back into
            ' an empty box.
            If String.IsNullOrEmpty(Trim(orderRef.PoNo)) Then
                orderRef.PoNo = New String("0"c, 6)
            End If

            orderRef.DateStamp = qdtOrderDt.DateOnScreen
            orderRef.Desc = Trim(txtName.Text)

            Dim thePct As Double = 0

            ' TryParse sets its output to 0 when parsing fails. Text such as "abc" therefore saves
            ' as 0, and reusing thePct for handling charges cannot carry over the tax value.
            Double.TryParse(txtOrderTaxPct.Text, thePct)

            orderRef.Taxp = thePct

            Double.TryParse(txtHandlingCharges.Text, thePct)
            orderRef.HndCharge = thePct
            orderRef.VeNo = Trim(txtVendorNo.Text)

            If (Mode = DATA_FORM_MODE.ADD_MODE) Then

                orderRef.DiNo = TELTANORClass.UserDiNo
                orderRef.WhNo = Trim(txtWH.Text)
                orderRef.YrNo = Trim(txtFY.Text)
                orderRef.RefYrNo = orderRef.YrNo
                orderRef.RefWhNo = orderRef.WhNo
                orderRef.RefDiNo = orderRef.DiNo

            End If

            CurrClonedMasterfileRecord.Value = orderRef

        End If

    End Sub

    ''' <summary>
    ''' Set by the constructor. It selects the save path and the auto-numbering setting, and it
    ''' locks the handling charges box.
    ''' </summary>
    Public Property IsInstaOrderMode As Boolean = False

    ''' <summary>
    ''' Insta-order mode reads the auto-numbering flag from one security setting and normal order
    ''' entry reads it from another.
    ''' </summary>
    Public ReadOnly Property AutoNumberingOn As Boolean
        Get
            If IsInstaOrderMode Then
                Return UserSecurityManager.USERSEC_SRUPDT.AutoNumbering
            Else
                Return UserSecurityManager.USERSEC_SOUPDT.AutoNumbering
            End If
        End Get
    End Property

    ''' <summary>
    ''' Holds the vendor found by the last vendor validation. Nothing means no valid vendor, which
    ''' ValidateData rejects.
    ''' </summary>
    Private _currVendorRecord As VENDORRecord = Nothing

    Public Property CurrVendorRecord As VENDORRecord
        Get
            Return _currVendorRecord
        End Get
        Set(ByVal value As VENDORRecord)
            _currVendorRecord = value
        End Set
    End Property

    ' Below we have some unique to ORDERS code and the usual FORM BASE properties.

    ' Used when formMode = ADD_MODE or when in CHANGE_MODE and user is changing WH field value.
    Private _currWHParmRecord As STORES_SYSTEMRecord = Nothing

    ''' <summary>
    ''' Only the warehouse handler sets this. In add mode the warehouse's default tax is copied into
    ''' the tax box with four decimals. Change mode keeps the order's own tax.
    ''' </summary>
    Public Property CurrWHParmRecord() As STORES_SYSTEMRecord
        Get
            Return _currWHParmRecord
        End Get
        Private Set(ByVal value As STORES_SYSTEMRecord)
            _currWHParmRecord = value
            If (Mode = DATA_FORM_MODE.ADD_MODE AndAlso Not value Is Nothing) Then
                Dim whParmRecord = CType(value.Value, STORES_SYSTEM)
                Me.txtOrderTaxPct.Text = GetFormattedNumericValue(whParmRecord.DefaultTax, 4, 8, True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Starts from the global warehouse key when the form is built. PeformStartupChores assigns it
    ''' again through CurrWH.
    ''' </summary>
    Private _currWH As String = __GlobalWarehouse.Key

    ''' <summary>
    ''' Typed view of the base record; it is Nothing when the current record is not an order header.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As STORES_ORDERRecord
        Get
            Return TryCast(CurrMasterfileRecord, STORES_ORDERRecord)
        End Get
    End Property

    ''' <summary>
    ''' The existing header that matches the warehouse, year and order number being entered, as
    ''' found by HandleOrderNoValidation. Nothing means no duplicate.
    ''' </summary>
    Private _currOrderRecord As STORES_ORDERRecord
    Public Property CurrOrderRecord() As STORES_ORDERRecord
        Get
            Return _currOrderRecord
        End Get
        Set(ByVal value As STORES_ORDERRecord)
            _currOrderRecord = value
        End Set
    End Property

    Private _currStockItem As STOCKRecord = Nothing
    Public Property CurrStockItem() As STOCKRecord
        Get
            Return _currStockItem
        End Get
        Set(ByVal value As STOCKRecord)
            _currStockItem = value
        End Set
    End Property

    Public Property CurrWH() As String
        Get
            Return _currWH
        End Get
        Set(ByVal value As String)
            _currWH = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to the session's user district; PeformStartupChores sets it again.
    ''' </summary>
    Private _currDist As String = TELTANORClass.UserDiNo
    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(ByVal value As String)
            _currDist = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to the session's user year.
    ''' </summary>
    Private _currFY As String = TELTANORClass.UserYear
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property

    ''' <summary>
    ''' One handler serves seven boxes; the vendor number box is not among them. IsDirty is assigned
    ''' rather than only set, so any change in inspect mode, or while tracking is off, leaves it
    ''' False.
    ''' </summary>
    Private Sub txtNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderNo.TextChanged, _
        txtWH.TextChanged, txtFY.TextChanged, txtPONo.TextChanged, txtOrderTaxPct.TextChanged, _
        txtHandlingCharges.TextChanged, txtName.TextChanged

        Me.IsDirty = (Me.Mode <> DATA_FORM_MODE.INSPECT_MODE AndAlso Me.TrackDataChange = True)

    End Sub

    ''' <summary>
    ''' The fiscal year is part of the order key, so changing it reruns the duplicate check.
    ''' </summary>
    Private Sub HandleFYValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.Validated
        HandleOrderNoValidation(txtOrderNo, e)
    End Sub

    ''' <summary>
    ''' Looks up the warehouse by district and typed number. If found, it shows the abbreviated name
    ''' in blue, keeps the record in the label's Tag and loads the parameter record, which defaults
    ''' the tax in add mode. An empty box or no match shows a maroon placeholder and clears both.
    ''' The duplicate check always runs at the end because the warehouse is part of the order key.
    ''' </summary>
    Private Sub HandleWarehouseValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWH.Validated
        Dim whStr As String = Me.txtWH.Text
        Dim validColor As System.Drawing.Color = Color.Blue
        Dim invalColor As System.Drawing.Color = Color.Maroon

        If Not String.IsNullOrEmpty(whStr) Then
            Dim wr As WAREHOUSERecord = GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, whStr))

            If (wr IsNot Nothing) Then
                With lblWHName
                    .ForeColor = validColor
                    .Text = Trim(CType(wr.Value, WAREHOUSE).NameAbbr)
                    .Tag = wr
                End With
                Try
                    Me.CurrWHParmRecord = GetWHParmRecordForWH(Me.txtWH.Text)
                Catch ex As Exception

                End Try
            Else
                With lblWHName
                    .ForeColor = invalColor
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                End With
                Try
                    Me.CurrWHParmRecord = Nothing
                Catch ex As Exception

                End Try
            End If
        Else
            With lblWHName
                .ForeColor = invalColor
                .Text = "<WH NOT DEFINED>"
                .Tag = Nothing
            End With
            Try
                Me.CurrWHParmRecord = Nothing
            Catch ex As Exception

            End Try
        End If

        HandleOrderNoValidation(txtOrderNo, e)

    End Sub

    ''' <summary>
    ''' Only an upper limit is enforced here. A value over 100 empties the box and returns focus to
    ''' it; negative values are caught later by ValidateData.
    ''' </summary>
    Private Sub txtSurchargePct_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderTaxPct.Validated

        Dim pct As Double = 0

        If Me.Mode <> DATA_FORM_MODE.INSPECT_MODE Then

            Dim tb As TELTANORTextBox = CType(sender, TELTANORTextBox)

            Double.TryParse(tb.Text, pct)

            If pct > 100 Then
                DisplayStatus("Percent value can't be greater than 100")
                tb.Clear()
                tb.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' State is reset first, so the vendor label stays maroon and CurrVendorRecord stays Nothing
    ''' unless the lookup succeeds. A number that parses to 0, such as "0" or "abc", empties the box
    ''' and leaves the name blank. Any other text is looked up by district and number.
    ''' </summary>
    Private Sub HandleVendorNoValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVendorNo.Validated

        Dim whStr As String = Me.txtWH.Text
        Dim vendStr As String = Me.txtVendorNo.Text
        Dim validColor As System.Drawing.Color = Color.Blue
        Dim invalColor As System.Drawing.Color = Color.Maroon
        Dim vendNum As Double = 0
        Dim vendName As String = "<VENDOR NOT DEFINED>"

        Me.CurrVendorRecord = Nothing
        Me.lblVendorName.ForeColor = invalColor

        If Not String.IsNullOrEmpty(vendStr) Then

            Double.TryParse(vendStr, vendNum)

            If vendNum = 0 Then
                txtVendorNo.Clear()
                vendName = Nothing

            Else
                Me.CurrVendorRecord = GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.VENDORGetParms(__GlobalDistrict.DistNo, vendStr))

                If Not Me.CurrVendorRecord Is Nothing Then
                    vendName = Trim(CType(CurrVendorRecord.Value, VENDOR).Name)
                    Me.lblVendorName.ForeColor = validColor

                End If
            End If
        End If

        Me.lblVendorName.Text = vendName

        ' Each address label shows the heading kept in its Tag followed by the address extracted
        ' from CurrVendorRecord. The final argument picks the remit address (True) or the vendor
        ' address (False).
        Me.lblVendorAddress.Text = CStr(Me.lblVendorAddress.Tag) & VENDORRecord.ExtractAddressFromVendorRec(CurrVendorRecord, False)
        Me.lblRemitAddress.Text = CStr(Me.lblRemitAddress.Tag) & VENDORRecord.ExtractAddressFromVendorRec(CurrVendorRecord, True)
    End Sub

    ''' <summary>
    ''' The check runs only in add mode without auto numbering, after a warehouse has been found and
    ''' with both year and number filled. Any non-Nothing result array counts as a duplicate: its
    ''' first header is stored in CurrOrderRecord, which ValidateData rejects.
    ''' </summary>
    Public Sub HandleOrderNoValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrderNo.Validated

        Dim validColor As System.Drawing.Color = Color.Black
        Dim invalColor As System.Drawing.Color = Color.Maroon
        Dim invalFont As Drawing.Font = lblVendorNo.Font
        Dim invalFont2 As Drawing.Font = lblWHName.Font

        ' Clear the record so a changed WH doesn't keep a stale match.
        Me.CurrOrderRecord = Nothing

        If Mode = DATA_FORM_MODE.ADD_MODE AndAlso Not AutoNumberingOn() Then

            Dim whStr As String = Nothing
            Dim FYStr As String = Nothing
            Dim OrderStr As String = Nothing
            validColor = Color.Black
            invalColor = Color.Maroon
            invalFont = lblVendorNo.Font
            invalFont2 = lblWHName.Font


            Me.CurrOrderRecord = Nothing

            If Me.lblWHName.Tag IsNot Nothing Then

                whStr = Me.txtWH.Text
                FYStr = Me.txtFY.Text
                OrderStr = Me.txtOrderNo.Text

                If (Not String.IsNullOrEmpty(FYStr)) AndAlso (Not String.IsNullOrEmpty(OrderStr)) Then
                    Dim r As MasterfileBroker.MasterfileGetParms.OrderHeaderAndDetailGetParms = New MasterfileBroker.MasterfileGetParms.OrderHeaderAndDetailGetParms(__GlobalDistrict.DistNo, whStr, FYStr, OrderStr)
                    Dim tArr() As STORES_ORDERRecord = MasterfileBroker.GetOrderHeaderRecords(EntryPoint._MySocketProxy, r)

                    If (Not tArr Is Nothing) Then
                        Me.CurrOrderRecord = tArr(0)

                        DisplayStatus("This order number already exists")
                    End If

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the external vendor lookup. The chosen vendor reaches txtVendorNo later through bwVLU
    ''' and UpdateText.
    ''' </summary>
    Private Sub btnVLU_Click(sender As System.Object, e As System.EventArgs) Handles btnVLU.Click
        LaunchVendorLookup(sender, e)
    End Sub
End Class

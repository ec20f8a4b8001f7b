' Backs the stock item maintenance form: GetData copies the on-screen fields into working clones
' of the stock and stock-extension records, and the validation handlers resolve warehouse, fiscal
' year and stock class through master file lookups. The property setters keep each loaded record
' beside a clone, and only the clone is edited. Warehouse validation stores the resolved record in
' lblWHName.Tag and then forces FY, stock class and locator validation; stock class validation
' runs only when that Tag is set. The surcharge level flags are cached as Booleans in
' lblWHSetting.Tag and lblSCSetting.Tag, which GetData reads later. The TextChanged handlers mark
' the form dirty and rebuild summary labels as each label's Tag followed by the field value.
Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmStockItemInfo
    Inherits frmMasterfileMaintenanceFormBase

    Public Overrides Sub GetData()
        ' GetData does nothing at all unless a cloned stock record is loaded, so the screen is
        ' never copied into an empty record.
        If CurrClonedMasterfileRecord IsNot Nothing Then
            Dim stockRec As STRSYS.STOCK = CType(CurrClonedMasterfileRecord.Value, STRSYS.STOCK)
            Dim stockExtRec As STRSYS.STOCK_EXT = CType(CurrClonedStockExtRecord.Value, STRSYS.STOCK_EXT)
            With stockRec
                ' Key and description fields are trimmed. The locator and unit description fields
                ' are copied exactly as typed.
                .WhNo = Trim(txtWH.Text)
                .ScNo = Trim(txtSCNo.Text)
                .No = Trim(txtStockNo.Text)
                .DescShort = Trim(txtShortDesc.Text)
                .Desc = Trim(txtDescription.Text)
                .CatFlag = BooleanToHPYesNo(chkInclude.Checked, False)
                .WlNo = txtPrimaryWHLoc_1.Text
                .UnitOrder = txtUnitOrderDesc.Text
                .UnitIssue = txtUnitIssueDesc.Text

                ' Double.TryParse writes 0 into the target when the text is blank or not a number,
                ' so a bad entry stores 0 rather than the previous value.
                Double.TryParse(txtRatioUOO.Text, .RatioUoo)
                Double.TryParse(txtToUOI.Text, .RatioUoi)
                Double.TryParse(txtMaxOnHand.Text, .MaxOnhand)
                Double.TryParse(txtReorderPoint.Text, .ReOrder)
                Double.TryParse(txtMaxBackOrdered.Text, .MaxOborder)
                Double.TryParse(txtIssueEditLow.Text, .LowIssue)
                Double.TryParse(txtIssueEditHigh.Text, .HighIssue)
                Double.TryParse(txtMaxBackIssued.Text, .MaxIbissue)
                Double.TryParse(txtMaxIssues.Text, .MaxIssue)

                Double.TryParse(txtBegInventory.Text, .InitInventory)
                Double.TryParse(txtBegAUP.Text, .InitAup)
                Double.TryParse(txtBegValue.Text, .InitValue)

                ' CBool of a Nothing Tag gives False, so an unresolved warehouse parameter record
                ' counts as "level off".
                Dim whSCLevel As Boolean = CBool(lblWHSetting.Tag)
                ' Checked with the warehouse level on stores "N". Checked with the level off or
                ' undefined stores a single space, and so does unchecked.
                If chkAddWHSC.Checked Then
                    If whSCLevel Then
                        .AddWhSurcharge = "N"
                    Else
                        .AddWhSurcharge = Space(1)
                    End If
                Else
                    .AddWhSurcharge = Space(1)
                End If

                ' Uses the same rule as the warehouse flag, driven by the Tag that
                ' HandleStockClassValidation sets from the stock class record.
                Dim scSCLevel As Boolean = CBool(lblSCSetting.Tag)
                If chkAddSCSC.Checked Then
                    If scSCLevel Then
                        .AddScSurcharge = "N"
                    Else
                        .AddScSurcharge = Space(1)
                    End If
                Else
                    .AddScSurcharge = Space(1)
                End If

                .AddSkSurcharge = BooleanToHPYesNo(chkAddSISC.Checked, False)

                ' The percentage is read from the screen only while the stock item surcharge box
                ' is checked; otherwise it is forced to zero.
                If chkAddSISC.Checked Then
                    Double.TryParse(txtStockSurchargePct.Text, .SurchgPer)
                Else
                    .SurchgPer = 0.0R
                End If

                ' The record stores the Tag of the selected list item, not the displayed text.
                .CalcCup = CStr(GetSelectedListItemTag(cmbCalcCUP))
                .ScAcct = CStr(GetSelectedListItemTag(cmbSCAcct))

                Double.TryParse(txtRestockingFee.Text, .RestockFee)
                .RestockFeeInd = CStr(GetSelectedListItemTag(cmbDollarPct))
                If chkAddSISC.Checked Then Double.TryParse(txtStockSurchargePct.Text, .SurchgPer)
                Double.TryParse(txtAUP.Text, .AvgUnitPrice)
                Double.TryParse(txtCUP.Text, .ChgUnitPrice)

                ' A zero date from the picker is stored as Nothing, so an unset date is not saved
                ' as a real date.
                If Not isZeroDate(qdtLastOrderDt.DateOnScreen) Then
                    .LastOrderDate = qdtLastOrderDt.DateOnScreen
                Else
                    .LastOrderDate = Nothing
                End If

                Double.TryParse(txtLastOrderUP.Text, .LastOrderPrice)
                ' The PO number is formatted to the text box's MaxLength, so its width follows the
                ' control.
                .LastPoNo = GetFormattedNumericValue(txtLastPO.Text, 0, txtLastPO.MaxLength, False)

                ' A blank or all-space vendor is stored as "000000"; any other value is stored
                ' untrimmed.
                If String.IsNullOrEmpty(Trim(txtLastVendor.Text)) Then
                    .LastVendor = "000000"
                Else
                    .LastVendor = txtLastVendor.Text
                End If

                If Not isZeroDate(qdtLastReceiptDt.DateOnScreen) Then
                    .LastRecDate = qdtLastReceiptDt.DateOnScreen
                Else
                    .LastRecDate = Nothing
                End If

                Double.TryParse(txtLastReceiptUP.Text, .LastRecPrice)

                ' txtPriorFY_1 through txtPriorFY_5 are found by name in Panel5 and map to
                ' PriorFyNetIssues(0) through (4).
                For i As Integer = 0 To 4
                    Double.TryParse(Me.Panel5.Controls(("txtPriorFY_" + (i + 1).ToString())).Text, .PriorFyNetIssues(i))
                Next

                ' Non-blank locator boxes are packed into one 40-slot array with no gaps. For
                ' example, if only txtAWL_3 and txtAWL_15 hold text, slot 0 gets the first and
                ' slot 1 the second, and the remaining slots stay Nothing.
                Dim locCount As Integer = 0
                Dim unitLoc As String = Nothing
                Dim unitLocsStrArray(39) As String
                For idx As Integer = 0 To 9
                    unitLoc = Me.tlpAWL.Controls("txtAWL" + "_" + (idx + 1).ToString).Text
                    If Not String.IsNullOrEmpty(Trim(unitLoc)) Then
                        unitLocsStrArray(locCount) = unitLoc
                        locCount += 1
                    End If
                Next
                With stockExtRec
                    ' This first key copy happens before the create-mode block, so in create mode
                    ' it carries the keys as they were before that block runs.
                    .DiNo = stockRec.DiNo
                    .YrNo = stockRec.YrNo
                    .WhNo = stockRec.WhNo
                    .SkNo = stockRec.SkNo
                End With

                ' The second pass reads txtAWL_11 through txtAWL_40 and continues filling the
                ' array at locCount, after whatever the first ten boxes supplied.
                For idx As Integer = 0 To 29
                    unitLoc = Me.tlpAWL.Controls("txtAWL" + "_" + (idx + 11).ToString).Text
                    If Not String.IsNullOrEmpty(Trim(unitLoc)) Then
                        unitLocsStrArray(locCount) = unitLoc
                        locCount += 1
                    End If
                Next
                ' The stock record receives the first .AddWlNo.Length packed slots and the
                ' extension record receives slots from index 10 on. With the example above, both
                ' locators go to the stock record and the extension's slots stay Nothing.
                Array.Copy(unitLocsStrArray, 0, .AddWlNo, 0, .AddWlNo.Length)
                Array.Copy(unitLocsStrArray, 10, stockExtRec.AddWlNo, 0, stockExtRec.AddWlNo.Length)

                PopulateStockDescRecordEx()

                ' Only a new record gets its key fields here: district from the user, plus
                ' warehouse, FY and stock number from the screen, each copied into its alias
                ' fields.
                If Mode = DATA_FORM_MODE.CREATE_MODE Then
                    .DiNo = TELTANORClass.UserDiNo
                    .DistNo = .DiNo
                    .Dist = .DiNo

                    .SkDiNo = .DiNo

                    .WhNo = Trim(txtWH.Text)
                    .Whouse = .WhNo
                    .SkWhNo = .WhNo

                    .YrNo = Trim(txtFY.Text)
                    .Year = .YrNo

                    .ScNo = Trim(txtSCNo.Text)

                    .SkNo = Trim(txtStockNo.Text)
                    .No = .SkNo

                    .LastTransNo = "000000"
                End If
                'to ensure that db inserts also create the stock_ext record
                With stockExtRec
                    ' This copy runs after the create-mode block, so a new extension record gets
                    ' the keys just assigned above.
                    .DiNo = stockRec.DiNo
                    .YrNo = stockRec.YrNo
                    .WhNo = stockRec.WhNo
                    .SkNo = stockRec.SkNo
                End With
            End With

            ' The edited locals are assigned back into the cloned records, so the clones carry the
            ' screen values.
            CurrClonedMasterfileRecord.Value = stockRec
            CurrClonedStockExtRecord.Value = stockExtRec
        End If
    End Sub

    ''' <summary>
    ''' Setting this property also replaces the working clone, so edits go to
    ''' CurrClonedStockDescRecords while this property keeps the loaded values.
    ''' </summary>
    Public Property CurrStockDescRecords() As MasterfileBroker.STOCK_DESCRecords
        Get
            Return _currStockDescRecords
        End Get
        Set(ByVal value As MasterfileBroker.STOCK_DESCRecords)
            _currStockDescRecords = value
            CurrClonedStockDescRecords = CType(value.Clone(), MasterfileBroker.STOCK_DESCRecords)
        End Set
    End Property

    Public Property CurrStockExtRecord() As MasterfileBroker.STOCK_EXTRecord
        Get
            Return _currStockExtRecord
        End Get
        Set(ByVal value As MasterfileBroker.STOCK_EXTRecord)
            ' Assigning Nothing clears the clone too, so a stale extension clone never outlives
            ' its source.
            _currStockExtRecord = value
            If value IsNot Nothing Then
                CurrClonedStockExtRecord = CType(value.Clone(), MasterfileBroker.STOCK_EXTRecord)
            Else
                CurrClonedStockExtRecord = Nothing
            End If
        End Set
    End Property


    ''' <summary>
    ''' The clones can only be replaced through the public setters above, which keeps each clone
    ''' paired with its source.
    ''' </summary>
    Public Property CurrClonedStockDescRecords() As MasterfileBroker.STOCK_DESCRecords
        Get
            Return _currClonedStockDescRecords
        End Get
        Private Set(ByVal value As MasterfileBroker.STOCK_DESCRecords)
            _currClonedStockDescRecords = value
        End Set
    End Property

    Public Property CurrClonedStockExtRecord() As MasterfileBroker.STOCK_EXTRecord
        Get
            Return _currClonedStockExtRecord
        End Get
        Private Set(ByVal value As MasterfileBroker.STOCK_EXTRecord)
            _currClonedStockExtRecord = value
        End Set
    End Property

    Public Property CurrStockQuantityInfo() As MasterfileBroker.StockQuantityInfo
        Get
            Return _currStockQuantityInfo
        End Get
        Set(ByVal value As MasterfileBroker.StockQuantityInfo)
            _currStockQuantityInfo = value
        End Set
    End Property

    Public Property CurrStockSurchargeInfo() As MasterfileBroker.StockSurchargeInfo
        Get
            Return _currStockSurchargeInfo
        End Get
        Set(ByVal value As MasterfileBroker.StockSurchargeInfo)
            _currStockSurchargeInfo = value
        End Set
    End Property

    ''' <summary>
    ''' The setter drives the warehouse surcharge UI: lblWHSetting.Tag gets the level flag that
    ''' GetData reads, and the label, checkbox and tooltip follow it.
    ''' </summary>
    Public Property CurrWHParmRecord() As MasterfileBroker.STORES_SYSTEMRecord
        Get
            Return _currWHParmRecord
        End Get
        Private Set(ByVal value As MasterfileBroker.STORES_SYSTEMRecord)
            _currWHParmRecord = value
            ' Existing tooltips are removed before each update, so a message from an earlier
            ' warehouse does not linger.
            Me.ttAddWHSC.RemoveAll()
            Me.ttAddWHSC.ToolTipTitle = "Warehouse Surcharge Off"
            If value IsNot Nothing Then
                With CType(value.Value, STRSYS.STORES_SYSTEM)
                    lblWHSetting.Tag = HPYesNoToBoolean(.AddSurcharge)
                    If Not CBool(lblWHSetting.Tag) Then
                        Me.lblWHSetting.Text = "(Warehouse level schg turned off)"
                        Me.chkAddWHSC.Checked = False
                        Me.ttAddWHSC.SetToolTip(Me.chkAddWHSC, "Can't override warehouse surcharge since it's turned off for this warehouse")
                    Else
                        Me.lblWHSetting.Text = "(Warehouse level schg turned on)"
                    End If
                    ' The checkbox is editable only outside read-only mode and only while the
                    ' warehouse level surcharge is on.
                    chkAddWHSC.Editable = Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE And CBool(lblWHSetting.Tag)
                End With
            Else
                ' With Nothing, lblWHSetting.Tag and chkAddWHSC.Editable keep their previous
                ' values. HandleWarehouseValidation clears the Tag itself when the lookup throws.
                Me.lblWHSetting.Text = "(Warehouse level schg undefined)"
                Me.chkAddWHSC.Checked = False
                Me.ttAddWHSC.SetToolTip(Me.chkAddWHSC, "Can't override warehouse surcharge since the Stores System master info couldn't be resolved")
            End If
        End Set
    End Property


    Public Property AskAboutGL() As Boolean
        Get
            Return _askAboutGL
        End Get
        Private Set(ByVal value As Boolean)
            _askAboutGL = value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing when the base record is not a STOCKRecord.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.STOCKRecord
        Get
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.STOCKRecord)
        End Get
    End Property

#Region "Control Validation Handlers"

    ''' <summary>
    ''' The same assignment appears in every change handler here: each change recomputes IsDirty, so
    ''' while the form is read-only or TrackDataChange is off, a change leaves IsDirty False.
    ''' </summary>
    Private Sub txtNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtWH.TextChanged, txtSCNo.TextChanged, txtStockNo.TextChanged, txtDescription.TextChanged,
        txtShortDesc.TextChanged, txtStockSurchargePct.TextChanged, txtRestockingFee.TextChanged,
        txtLastVendor.TextChanged, txtExpandedDesc.TextChanged

        IsDirty = Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE AndAlso TrackDataChange
    End Sub

    Private Sub txtPriorFY_1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtPriorFY_1.TextChanged, txtPriorFY_2.TextChanged, txtPriorFY_3.TextChanged,
        txtPriorFY_4.TextChanged, txtPriorFY_5.TextChanged
        IsDirty = Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE AndAlso TrackDataChange

        Dim C As Control = CType(sender, Control)
        Dim idxStr As String = C.Name
        Dim valStr As String = C.Text
        ' The label name comes from the last character of the sender's name. For example,
        ' txtPriorFY_3 maps to lblPriorFY_2_3 in Panel6, whose text becomes its Tag, such as "2018
        ' : " set by HandleFYValidation, followed by the entered value.
        idxStr = "lblPriorFY_2_" + idxStr.Substring(idxStr.Length - 1)
        Me.Panel6.Controls(idxStr).Text =
            String.Concat(Me.Panel6.Controls(idxStr).Tag, valStr)
    End Sub

    Private Sub txtAUP_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtAUP.TextChanged, txtCUP.TextChanged, txtCurrVal.TextChanged,
        txtLastOrderUP.TextChanged, txtLastReceiptUP.TextChanged, txtLastPO.TextChanged

        IsDirty = Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE AndAlso TrackDataChange

        Try
            ' With the third CUP calculation choice selected and CUP editable, AUP mirrors CUP.
            ' Any exception during the mirroring is swallowed, so label updating still runs.
            If cmbCalcCUP.SelectedIndex = 2 AndAlso txtCUP.Editable Then
                txtAUP.Text = txtCUP.Text
            End If
        Catch ex As Exception
        End Try

        Dim C As Control = CType(sender, Control)
        Dim idxStr As String = C.Name
        Dim valStr As String = C.Text
        ' Stripping the three-letter prefix maps txtLastOrderUP to lblLastOrderUP. The label is
        ' looked up in Panel6, then Panel7, then Panel8, and if none has it no label changes.
        idxStr = "lbl" + idxStr.Substring(3)
        C = Me.Panel6.Controls(idxStr)
        If C Is Nothing Then
            C = Me.Panel7.Controls(idxStr)
        End If
        If C Is Nothing Then
            C = Me.Panel8.Controls(idxStr)
        End If
        If C IsNot Nothing Then
            C.Text =
                String.Concat(C.Tag, valStr)
        End If
    End Sub

    Private Sub qdtLastOrderDt_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        qdtLastOrderDt.ValueChanged, qdtLastReceiptDt.ValueChanged
        IsDirty = Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE AndAlso TrackDataChange

        Dim C As Control = CType(sender, Control)
        Dim idxStr As String = C.Name
        If Not String.IsNullOrEmpty(idxStr) Then
            Dim selectedDate As Date = CType(sender, TELTANORSystem.GUI.Controls.TELTANORDateTimePicker).DateOnScreen
            ' A zero date gives Nothing, so the label shows only its Tag prefix.
            Dim valStr As String = CType(IIf(isZeroDate(selectedDate), Nothing, GetDateInStandardTELTANORFomat(selectedDate)), String)
            ' qdtLastReceiptDt maps to lblLastReceiptDt in Panel6 by the same prefix-stripping
            ' rule.
            idxStr = "lbl" + idxStr.Substring(3)
            C = Me.Panel6.Controls(idxStr)
            If C IsNot Nothing Then
                C.Text =
                    String.Concat(C.Tag, valStr)
            End If
        End If
    End Sub

    Private Sub txtPrimaryWHLoc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtPrimaryWHLoc_1.TextChanged, txtPrimaryWHLoc_2.TextChanged
        ' Setting the other box's text raises this handler again. The _synchingFields flag makes
        ' that nested call do nothing, which keeps the two primary locator boxes equal without
        ' recursion.
        If Not _synchingFields Then
            _synchingFields = True
            Dim pCtlArr() As Control = New Control() {txtPrimaryWHLoc_1, txtPrimaryWHLoc_2}
            Dim ctrlMatchText As String = CType(sender, Control).Text
            For Each pCtl As Control In pCtlArr
                If sender IsNot pCtl Then
                    pCtl.Text = ctrlMatchText
                End If
            Next
            _synchingFields = False
        End If
    End Sub

    Private Sub txtLastVendor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastVendor.TextChanged
        ' txtLastVendor is also handled by txtNo_TextChanged, so one change both marks the form
        ' dirty and refreshes this label.
        Me.lblLastVendor.Text = String.Concat(Me.lblLastVendor.Tag, Me.txtLastVendor.Text)
    End Sub

    Private Sub HandleWarehouseValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWH.Validated
        Dim whNo As String = Me.txtWH.Text

        Dim blueColor As Color = Color.Blue
        Dim maroonColor As Color = Color.Maroon

        ' An empty warehouse number skips every lookup and marks the warehouse as undefined.
        If Not String.IsNullOrEmpty(whNo) Then
            ' If the number fails validation, the global warehouse number replaces it and
            ' validation runs again. It runs again only when the number differs from the global
            ' warehouse number.
            Dim whValidationResult As MasterfileBroker.ValidateWHParmsResult = MasterfileBroker.GetWHParmsValidationResult(sender, e, whNo)
            If whValidationResult IsNot Nothing AndAlso whValidationResult.IsAllValid Then
                ' The warehouse record is read under the global district, not the user's district.
                Dim whseRecord As MasterfileBroker.WAREHOUSERecord =
                    CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                                        New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, whNo)),
                          MasterfileBroker.WAREHOUSERecord)
                If whseRecord IsNot Nothing Then ' can resolve warehouse into a valid record
                    With lblWHName
                        .ForeColor = blueColor
                        .Text = Trim(CType(whseRecord.Value, STRSYS.WAREHOUSE).Name)
                        ' The Tag must be set before the calls below, because
                        ' HandleStockClassValidation treats a Nothing lblWHName.Tag as "no
                        ' warehouse" and clears the stock class.
                        .Tag = whseRecord
                        'force the validating of...
                        '  the FY
                        Me.HandleFYValidation(txtFY, e)

                        '   the StockClass
                        Me.HandleStockClassValidation(txtSCNo, e)
                        '  the locators
                        Me.HandlePrimaryWHLocValidating(txtPrimaryWHLoc_1, New System.ComponentModel.CancelEventArgs())
                        ' The parameter record is fetched after the dependent validations, so the
                        ' warehouse surcharge label reflects the warehouse just resolved.
                        Me.ValidateAllWHLocators()

                        Try
                            ' If this call throws, the warehouse surcharge setting and CurrWHParmRecord are cleared.
                            Me.CurrWHParmRecord = MasterfileBroker.GetWHParmRecordForWH(Me.txtWH.Text)

                        Catch ex1 As Exception
                            ' Clearing the Tag makes GetData read the warehouse level as off.
                            Me.lblWHSetting.Tag = Nothing
                            Me.CurrWHParmRecord = Nothing
                        End Try

                    End With
                Else ' can't resolve warehouse into a valid record
                    With lblWHName
                        .ForeColor = maroonColor
                        .Text = "<WAREHOUSE NOT DEFINED>"
                        .Tag = Nothing
                        Try
                            Me.CurrWHParmRecord = Nothing
                        Catch ex As Exception
                            'do nothing, just ensure that the property is set to nothing
                        End Try
                    End With
                    ' When the warehouse can't be resolved, FY, stock class and locators are not
                    ' revalidated, and their labels keep their earlier state.
                    Return
                End If
            Else
                ' The recursion stops after one level. If the global number also fails, the second
                ' call finds whNo equal to it and returns without changing anything.
                If whNo <> __GlobalWarehouse.WhNo Then
                    Me.txtWH.Text = __GlobalWarehouse.WhNo
                    Me.HandleWarehouseValidation(sender, e)
                End If
                Return
            End If
        Else
            With lblWHName
                .ForeColor = maroonColor
                .Text = "<WAREHOUSE NOT DEFINED>"
                .Tag = Nothing
                Try
                    Me.CurrWHParmRecord = Nothing
                Catch ex As Exception
                    'do nothing, just ensure that the property is set to nothing
                End Try
            End With
        End If
    End Sub

    ''' <summary>
    ''' The handler first rebuilds the five prior-year labels from the FY, then sets lblOpenFY from
    ''' the open state of the FY and its neighbouring years.
    ''' </summary>
    Private Sub HandleFYValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.Validated
        ' first adjust and update the prior Years
        Dim fy As String = Me.txtFY.Text
        Dim priorFYs(4) As String
        Dim idxStr As String

        'adjust abbreviated to full-year
        Dim fullYear As Integer = 0
        ' Only a two-character FY is expanded through getFullYear; any other length leaves
        ' fullYear at 0.
        If Not String.IsNullOrEmpty(fy) AndAlso fy.Length = 2 Then
            fullYear = CInt(getFullYear(fy))
        Else
            fullYear = 0
        End If

        Dim ctrl As Control
        For i As Integer = 1 To 5
            'compute the array values
            If fullYear <> 0 Then
                ' For example, if getFullYear("19") gives 2019, the prior years run 2018, 2017,
                ' 2016, 2015, 2014.
                priorFYs((i - 1)) = (fullYear - i).ToString
            Else
                ' Without a usable FY, each label gets the index i formatted by
                ' GetFormattedNumericValue with 4 as its length argument.
                priorFYs((i - 1)) = GetFormattedNumericValue(i.ToString, 0, 4, False)
            End If


            'prior fy label
            idxStr = "lblPriorFY_1_" + i.ToString

            ' If any of the three named controls is missing, that year's labels are left
            ' unchanged.
            ctrl = Me.Panel5.Controls(idxStr)
            If ctrl IsNot Nothing Then
                ctrl.Text = priorFYs((i - 1)) + " :"
                idxStr = "lblPriorFY_2_" + i.ToString
                Dim tagCtrl As Control = Me.Panel6.Controls(idxStr)
                If tagCtrl IsNot Nothing Then
                    idxStr = "txtPriorFY_" + i.ToString
                    Dim txtCtrl As Control = Me.Panel5.Controls(idxStr)
                    If txtCtrl IsNot Nothing Then
                        ' The Panel6 label's Tag becomes the prior-year text plus a space, such as
                        ' "2018 : ". txtPriorFY_1_TextChanged later prefixes the entered value
                        ' with this Tag.
                        tagCtrl.Tag = ctrl.Text + Space(1)
                        tagCtrl.Text = String.Concat(tagCtrl.Tag, txtCtrl.Text)
                    End If
                End If
            End If

        Next

        'lastly, adjust the open FY lbl
        Dim wh As String = Me.txtWH.Text
        ' The open-year lookup runs only when both the FY and the warehouse are exactly two
        ' characters.
        If Not String.IsNullOrEmpty(fy) AndAlso fy.Length = 2 _
            AndAlso Not String.IsNullOrEmpty(wh) AndAlso wh.Length = 2 Then
            'get the fy control record- stocking it in a local variable for later use
            Dim fyCtrlRec As MasterfileBroker.FY_CONTROLRecord =
                CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                                          New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo,
                                                                                                     wh,
                                                                                                     getFullYear(fy))),
                      MasterfileBroker.FY_CONTROLRecord)

            ' A missing or closed FY record leaves only the prefix held in lblOpenFY's Tag.
            If fyCtrlRec IsNot Nothing AndAlso fyCtrlRec.IsOpen Then
                fullYear = CInt(getFullYear(fy)) - 1
                Dim prevFY As String = fullYear.ToString
                Dim prevFYCtrlRec As MasterfileBroker.FY_CONTROLRecord =
                    CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                                          New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo,
                                                                                                     wh,
                                                                                                     getFullYear(prevFY))),
                      MasterfileBroker.FY_CONTROLRecord)

                ' With fy "19" and 2018 also open, the label reads the prefix followed by "18,
                ' 19". The previous year is checked before the next, so it wins when both are
                ' open.
                If prevFYCtrlRec IsNot Nothing AndAlso prevFYCtrlRec.IsOpen Then
                    Me.lblOpenFY.Text = CType(Me.lblOpenFY.Tag, String) + prevFY.Substring(2, 2) + ", " + fy
                    Return
                End If

                ' With 2018 not open and 2020 open, the label reads the prefix followed by "19,
                ' 20".
                fullYear = CInt(getFullYear(fy)) + 1
                Dim nextFY As String = fullYear.ToString
                Dim nextFYCtrlRec As MasterfileBroker.FY_CONTROLRecord =
                    CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                                          New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo,
                                                                                                     wh,
                                                                                                     getFullYear(nextFY))),
                      MasterfileBroker.FY_CONTROLRecord)
                If nextFYCtrlRec IsNot Nothing AndAlso nextFYCtrlRec.IsOpen Then
                    Me.lblOpenFY.Text = CType(Me.lblOpenFY.Tag, String) + fy + ", " + nextFY.Substring(2, 2)
                    Return
                End If

                ' Only the entered FY is open, so the label lists it alone.
                Me.lblOpenFY.Text = CType(Me.lblOpenFY.Tag, String) + fy
                Return
            Else
                Me.lblOpenFY.Text = CType(Me.lblOpenFY.Tag, String)
                Return
            End If
        Else
            Me.lblOpenFY.Text = CType(Me.lblOpenFY.Tag, String)
            Return
        End If

    End Sub

    ''' <summary>
    ''' The stock class is resolved against the district, warehouse and class number, and the result
    ''' decides the stock class surcharge label, checkbox and tooltip.
    ''' </summary>
    Private Sub HandleStockClassValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSCNo.Validated
        Dim blueColor As Color = Color.Blue
        Dim maroonColor As Color = Color.Maroon
        ' Everything is reset to "undefined" first, so each path starts from a clean state.
        Me.ttAddSCSC.RemoveAll()
        Me.ttAddSCSC.ToolTipTitle = "Stock Class surcharge Off/Indeterminate"
        Me.lblSCSetting.Text = "(Stock class level undefined)"
        ' A Nothing lblWHName.Tag means HandleWarehouseValidation did not resolve a warehouse.
        If lblWHName.Tag IsNot Nothing Then
            Dim whNo As String = Me.txtWH.Text
            Dim scNo As String = Me.txtSCNo.Text
            If Not String.IsNullOrEmpty(scNo) Then
                Dim scRecs As MasterfileBroker.STOCK_CLASSRecord =
                    CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                                                New MasterfileBroker.MasterfileGetParms.STOCK_CLASSGetParms(__GlobalDistrict.DistNo,
                                                                                                            whNo,
                                                                                                            scNo)),
                            MasterfileBroker.STOCK_CLASSRecord)
                Dim scRecord As STRSYS.STOCK_CLASS = New STRSYS.STOCK_CLASS()
                If scRecs IsNot Nothing Then
                    scRecord = CType(scRecs.Value, STRSYS.STOCK_CLASS)

                    With Me.lblStockClassName
                        .ForeColor = blueColor
                        .Text = Trim(scRecord.Name)
                        .Tag = scRecs
                        ' The level flag cached here is what GetData and the Editable line below
                        ' read.
                        Me.lblSCSetting.Tag = HPYesNoToBoolean(scRecord.AddSurcharge)
                    End With
                Else
                    With Me.lblStockClassName
                        .ForeColor = maroonColor
                        .Text = "<STOCK CLASS NOT DEFINED>"
                        .Tag = Nothing
                        Me.lblSCSetting.Text = "(Stock class level undefined)"
                        Me.lblSCSetting.Tag = Nothing
                        Me.chkAddSCSC.Checked = False
                        Me.ttAddSCSC.SetToolTip(Me.chkAddSCSC, "Can't override stock class surcharge since the stock class couldn't be determined")
                    End With

                End If
            Else
                With Me.lblStockClassName
                    .ForeColor = maroonColor
                    .Text = "<STOCK CLASS NOT DEFINED>"
                    .Tag = Nothing
                    Me.lblSCSetting.Text = "(Stock class level undefined)"
                    Me.lblSCSetting.Tag = Nothing
                    Me.chkAddSCSC.Checked = False
                    Me.ttAddSCSC.SetToolTip(Me.chkAddSCSC, "Can't override stock class surcharge since the stock class couldn't be determined")
                End With
            End If
        Else
            With Me.lblStockClassName
                .ForeColor = maroonColor
                .Text = "<STOCK CLASS NOT DEFINED>"
                .Tag = Nothing
                Me.lblSCSetting.Text = "(Stock class level undefined)"
                Me.lblSCSetting.Tag = Nothing
                Me.chkAddSCSC.Checked = False
                Me.ttAddSCSC.SetToolTip(Me.chkAddSCSC, "Can't override stock class surcharge since the stock class couldn't be determined")
            End With
            ' This early return skips the Editable update, so the checkbox keeps its previous
            ' editability when no warehouse is resolved.
            Return
        End If

        ' The flag decides the outcome: Nothing means undefined, False means the level is off, and
        ' True means it is on; only the first two clear the checkbox.
        If Me.lblSCSetting.Tag Is Nothing Then
            Me.lblSCSetting.Text = "(Stock class level undefined)"
            Me.chkAddSCSC.Checked = False
            Me.ttAddSCSC.SetToolTip(Me.chkAddSCSC, "Can't override stock class surcharge since the stock class couldn't be determined")
        ElseIf Not CBool(Me.lblSCSetting.Tag) Then
            Me.lblSCSetting.Text = "(Stock class level schg turned off)"
            Me.chkAddSCSC.Checked = False
            Me.ttAddSCSC.SetToolTip(Me.chkAddSCSC, "Can't override stock class surcharge since it's turned off for this stock class")
        Else
            Me.lblSCSetting.Text = "(Stock class level schg turned on)"
        End If
        ' CBool of a Nothing Tag gives False, so an undefined stock class also leaves the checkbox
        ' read-only.
        Me.chkAddSCSC.Editable = Me.Mode <> DATA_FORM_MODE.READ_ONLY_MODE And CBool(Me.lblSCSetting.Tag)
    End Sub


#End Region

End Class

' Validates, saves and deletes the stores system settings record shown on frmStoresSystemInfo, and
' copies the form's controls into that record. SaveData first runs ValidateData, which checks the
' fields in a fixed order and stops at the first failure; only after every check passes does
' GetData write the control values into CurrClonedMasterfileRecord. The record then goes through
' MasterfileBroker over EntryPoint._MySocketProxy, as an add or a change depending on Mode, and
' DeleteData sends the same cloned record as a delete. Warehouse access, GL offset objects and
' account classes are checked on the server through GlobalServerCalls. CurrMFRecord exposes the
' current record typed as a STORES_SYSTEMRecord.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.Conversions
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.DateAndTime
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem
Partial Public Class frmStoresSystemInfo
    Inherits frmMasterfileMaintenanceFormBase

    ''' <summary>
    ''' Returns True only when every check passes. On the first failure it shows a single message
    ''' with DisplayStatus, moves focus to the control at fault and returns False, so the order of
    ''' the checks decides which problem the user sees first. Warehouse and FY come first because
    ''' the later server checks pass txtFY.Text, and the monthly day checks use it as the year.
    ''' </summary>
    Public Overrides Function ValidateData() As Boolean
        Dim AcctNo As String
        Dim intValue As Integer
        Dim dblVal As Double
        Dim strVal As String
        Dim valAcctInfo As GlobalServerCalls.AcctClassValidationInfo

        ' Each numeric box, the twelve month boxes included, is passed to
        ' VirtualReportForm.ValidateNumericValues with a new EventArgs, as if from an event
        ' handler, before any of their text is read below.
        VirtualReportForm.ValidateNumericValues(txtWH, New EventArgs)
        VirtualReportForm.ValidateNumericValues(txtFY, New EventArgs)
        VirtualReportForm.ValidateNumericValues(txtDefaultPurchaseTax, New EventArgs)
        VirtualReportForm.ValidateNumericValues(txtSurchargePct, New EventArgs)
        VirtualReportForm.ValidateNumericValues(txtRestockingFee, New EventArgs)

        ' The month boxes are found by the names txtMonth_1 to txtMonth_12 in pnlIssueApproval's
        ' Controls collection. The day check and GetData repeat the same lookup, so renaming a box
        ' or moving it out of that panel affects all three places.
        For intCtr = 1 To 12
            VirtualReportForm.ValidateNumericValues(DirectCast(pnlIssueApproval.Controls("txtMonth_" & intCtr.ToString), TELTANORTextBox), New EventArgs)
        Next

        ' The warehouse must be non-blank after trimming, known, and open to the current user; the
        ' trimmed text is what goes to IsWarehouseAccessible.
        strVal = Trim(txtWH.Text)
        If String.IsNullOrEmpty(strVal) Then
            DisplayStatus("Please enter the warehouse number")
            txtWH.Focus()
            ValidateData = False

            Exit Function
        End If

        ' A Tag on lblWHName is taken as the sign that the entered warehouse was found, so the
        ' code that fills that label must also set or clear its Tag for this check to hold.
        If lblWHName.Tag Is Nothing Then
            DisplayStatus("This warehouse is not defined.")
            txtWH.Focus()

            ValidateData = False
            Exit Function
        End If

        If GlobalServerCalls.IsWarehouseAccessible(strVal) = False Then
            DisplayStatus("You do not have access to WH: " & strVal)
            txtWH.Focus()

            ValidateData = False
            Exit Function
        End If

        ' FY must be present and its FY control record must exist for this warehouse, since the GL
        ' offset, account class and day checks below all use txtFY.Text.
        strVal = Trim(txtFY.Text)
        If String.IsNullOrEmpty(strVal) Then
            DisplayStatus("Please enter the FY")
            txtFY.Focus()
            ValidateData = False
            Exit Function
        End If

        ' ValidateFYControl receives the untrimmed warehouse text but the trimmed FY.
        If Not ValidateFYControl(txtWH.Text, strVal) Then
            DisplayStatus("The FY control record for " & strVal & " must be on file to proceed with saving this information.")
            txtFY.Focus()

            ValidateData = False
            Exit Function
        End If

        dblVal = 0
        ' The percentage is required only when cmbSurcharge is not at index 1; any other index,
        ' including -1 for no selection, demands a value above 0 and at most 100. Text that does
        ' not parse leaves dblVal at 0 and is reported as missing: "abc" gives the 'Please
        ' specify' message, while 100.5 gives the 'can't exceed 100' message.
        If cmbSurcharge.SelectedIndex <> 1 Then
            Double.TryParse(txtSurchargePct.Text, dblVal)
            If Val(dblVal) <= 0 Then
                DisplayStatus("Please specify the surcharge percentage")
                txtSurchargePct.Focus()

                ValidateData = False
                Return False
            ElseIf Val(dblVal) > 100 Then
                DisplayStatus("Value can't exceed 100")
                txtSurchargePct.Focus()

                ValidateData = False
                Return False
            End If
        End If

        ' The default purchase tax is optional. The empty first branch lets 0, negative or
        ' unparsable input through, and only a value above 100 is rejected. For example, -5 passes
        ' here and GetData stores it as -5, while 120 stops the save.
        dblVal = 0
        Double.TryParse(txtDefaultPurchaseTax.Text, dblVal)
        If Val(dblVal) <= 0 Then
        ElseIf Val(dblVal) > 100 Then
            DisplayStatus("Value can't exceed 100")
            txtDefaultPurchaseTax.Focus()

            ValidateData = False
            Return False
        End If

        ' A restocking fee is checked only when it parses to more than 0. In that case
        ' cmbDollarPct must be past index 0, and the cap of 100 applies whatever cmbDollarPct
        ' holds, so 150 is refused with any selection. Blank or unparsable fees skip both checks.
        dblVal = 0
        Double.TryParse(txtRestockingFee.Text, dblVal)
        If Val(dblVal) > 0 Then
            If cmbDollarPct.SelectedIndex <= 0 Then
                DisplayStatus("Please specify the Dollar/Percentage")
                cmbDollarPct.Focus()

                ValidateData = False
                Return False
            ElseIf Val(dblVal) > 100 Then
                DisplayStatus("Value can't exceed 100")
                txtRestockingFee.Focus()

                ValidateData = False
                Return False
            End If
        End If

        ' Only emptiness is checked here; GetData stores this text as typed into IssExtDays
        ' without parsing it.
        strVal = Trim(txtDaysAllowed.Text)
        If String.IsNullOrEmpty(strVal) Then
            DisplayStatus("'Days allowed to extend issues can't be left blank")
            txtDaysAllowed.Focus()

            ValidateData = False
            Exit Function
        End If

        ' A blank day box is accepted unless cmbDateControl is at index 1, in which case all
        ' twelve days are required. A filled box must form a real date, with the FY number as the
        ' year.
        For intCtr = 1 To 12
            Dim txtDay As TELTANORTextBox

            txtDay = DirectCast(pnlIssueApproval.Controls("txtMonth_" & intCtr.ToString), TELTANORTextBox)
            If String.IsNullOrEmpty(Trim(txtDay.Text)) Then
                If cmbDateControl.SelectedIndex = 1 Then
                    DisplayStatus("Please enter the day of the month")
                    txtDay.Focus()

                    ValidateData = False

                    Return False
                End If
            Else
                Dim intMonth As Integer
                Dim intDay As Integer
                Dim intYr As Integer
                Dim dteCheck As Date

                ' Boxes 1 to 6 map to months 7 to 12, and boxes 7 to 12 map to months 1 to 6. So
                ' txtMonth_1 is July and txtMonth_8 is February, and the same FY number serves as
                ' the year for both halves.
                intMonth = CInt(IIf(intCtr <= 6, intCtr + 6, intCtr - 6))
                intDay = 0
                ' Text that does not parse leaves intDay at 0, which the Date constructor rejects,
                ' so a non-numeric day fails the same way as an out-of-range one.
                Integer.TryParse(txtDay.Text, intDay)
                intYr = CType(txtFY.Text, Integer)
                dteCheck = Nothing

                ' dteCheck is only a probe, since New Date throws for an impossible day. Day 31 in
                ' txtMonth_5 (November) fails, and day 29 in txtMonth_8 (February) passes only
                ' when the FY number is a leap year.
                Try
                    dteCheck = New Date(intYr, intMonth, intDay)

                Catch ex As Exception
                    DisplayStatus("Please enter a valid day of the month")
                    txtDay.Focus()

                    ValidateData = False
                    Return False
                End Try
            End If
        Next

        ' All three GL offset objects follow the same steps: reject a blank entry, bring the
        ' trimmed text to 8 characters with '*' as filler, then ask the server through
        ' ValidateGLOffsetObject with the district number and FY. Only the IsValid flag of the
        ' reply is used.
        strVal = Trim(txtAdjGLOffset.Text)
        If String.IsNullOrEmpty(strVal) Then
            DisplayStatus("Please specify 'Adj GL offset Object'")
            txtAdjGLOffset.Focus()

            ValidateData = False
            Return False
        End If

        strVal = GetFixedLengthString(strVal, 8, "*"c, False)

        ' GL offset objects are checked against __GlobalDistrict.DistNo, while account classes
        ' below are checked against TELTANORClass.UserDiNo.
        If Not GlobalServerCalls.ValidateGLOffsetObject(EntryPoint._MySocketProxy, New GlobalServerCalls.ValidateGLOffsetRequestBuffer(__GlobalDistrict.DistNo, txtFY.Text, strVal, Nothing)).IsValid Then
            DisplayStatus("'Adj GL offset Object' is invalid")
            txtAdjGLOffset.Focus()

            ValidateData = False
            Return False
        End If

        strVal = Trim(txtRctGLOffset.Text)
        If String.IsNullOrEmpty(strVal) Then
            DisplayStatus("Please specify 'Receipt GL offset Object'")
            txtRctGLOffset.Focus()

            ValidateData = False
            Return False
        End If

        strVal = GetFixedLengthString(strVal, 8, "*"c, False)

        If Not GlobalServerCalls.ValidateGLOffsetObject(EntryPoint._MySocketProxy, New GlobalServerCalls.ValidateGLOffsetRequestBuffer(__GlobalDistrict.DistNo, txtFY.Text, strVal, Nothing)).IsValid Then
            DisplayStatus("'Receipt GL offset Object' is invalid")
            txtRctGLOffset.Focus()

            ValidateData = False
            Return False
        End If

        strVal = Trim(txtNsiGLOffset.Text)
        If String.IsNullOrEmpty(strVal) Then
            DisplayStatus("Please specify 'New stock item GL offset Object'")
            txtNsiGLOffset.Focus()

            ValidateData = False
            Return False
        End If

        strVal = GetFixedLengthString(strVal, 8, "*"c, False)

        If Not GlobalServerCalls.ValidateGLOffsetObject(EntryPoint._MySocketProxy, New GlobalServerCalls.ValidateGLOffsetRequestBuffer(__GlobalDistrict.DistNo, txtFY.Text, strVal, Nothing)).IsValid Then
            DisplayStatus("'New stock item GL offset Object' is invalid")
            txtNsiGLOffset.Focus()

            ValidateData = False
            Return False
        End If

        ' AcctNo and valAcctInfo are shared by all eight account class blocks below, and each
        ' block overwrites them before use.
        AcctNo = Nothing
        valAcctInfo = New GlobalServerCalls.AcctClassValidationInfo()
        ' WHAS, WHSC, WHRF and WHRV are required, so a blank entry is rejected. A non-blank entry
        ' must pass IsAccountClassOfRightLength and then ValidateAccountClassNumber for the user's
        ' district and FY; when the reply is not valid, its ToString text becomes the status
        ' message. Any exception inside a block, including one from the server call, is reported
        ' as 'Invalid account class' for that field.
        Try
            ' === WHAS ITEM ===============================================================================
            AcctNo = Trim(acctWHAS.ClipText)
            If Not String.IsNullOrEmpty(Trim(AcctNo)) Then
                If Not GlobalServerCalls.IsAccountClassOfRightLength(AcctNo) Then
                    DisplayStatus("Please enter a valid account class")
                    acctWHAS.Focus()
                    ValidateData = False
                    Return False
                End If
                ' The server reply replaces valAcctInfo, and only its IsValidAccount flag decides
                ' whether this field passes.
                valAcctInfo = GlobalServerCalls.ValidateAccountClassNumber(TELTANORClass.UserDiNo, txtFY.Text, AcctNo)
                If Not valAcctInfo.IsValidAccount Then
                    DisplayStatus(Trim(valAcctInfo.ToString))
                    acctWHAS.Focus()
                    Return False
                End If
            Else
                DisplayStatus("Please enter the account class")
                acctWHAS.Focus()
                ValidateData = False
                Return False
            End If
        Catch ex As Exception
            DisplayStatus("Invalid account class")
            acctWHAS.Focus()
            ValidateData = False
            Return False
        End Try

        Try
            ' === WHSC ITEM ===============================================================================
            AcctNo = Trim(acctWHSC.ClipText)
            If Not String.IsNullOrEmpty(Trim(AcctNo)) Then
                If Not GlobalServerCalls.IsAccountClassOfRightLength(AcctNo) Then
                    DisplayStatus("Please enter a valid account class")
                    acctWHSC.Focus()
                    ValidateData = False
                    Return False
                End If
                valAcctInfo = GlobalServerCalls.ValidateAccountClassNumber(TELTANORClass.UserDiNo, txtFY.Text, AcctNo)
                If Not valAcctInfo.IsValidAccount Then
                    DisplayStatus(Trim(valAcctInfo.ToString))
                    acctWHSC.Focus()
                    Return False
                End If
            Else
                DisplayStatus("Please enter the account class")
                acctWHSC.Focus()
                ValidateData = False
                Return False
            End If
        Catch ex As Exception
            DisplayStatus("Invalid account class")
            acctWHSC.Focus()
            ValidateData = False
            Return False
        End Try

        Try
            ' === WHRF ITEM ===============================================================================
            AcctNo = Trim(acctWHRF.ClipText)
            If Not String.IsNullOrEmpty(AcctNo) Then
                If Not GlobalServerCalls.IsAccountClassOfRightLength(AcctNo) Then
                    DisplayStatus("Please enter a valid account class")
                    acctWHRF.Focus()
                    ValidateData = False
                    Return False
                End If
                valAcctInfo = GlobalServerCalls.ValidateAccountClassNumber(TELTANORClass.UserDiNo, txtFY.Text, AcctNo)
                If Not valAcctInfo.IsValidAccount Then
                    DisplayStatus(Trim(valAcctInfo.ToString))
                    acctWHRF.Focus()
                    Return False
                End If
            Else
                DisplayStatus("Please enter the account class")
                acctWHRF.Focus()
                ValidateData = False
                Return False
            End If
        Catch ex As Exception
            DisplayStatus("Invalid account class")
            acctWHRF.Focus()
            ValidateData = False
            Return False
        End Try

        Try
            ' === WHRV ITEM ===============================================================================
            AcctNo = Trim(acctWHRV.ClipText)
            If Not String.IsNullOrEmpty(Trim(AcctNo)) Then
                If Not GlobalServerCalls.IsAccountClassOfRightLength(AcctNo) Then
                    DisplayStatus("Please enter a valid account class")
                    acctWHRV.Focus()
                    ValidateData = False
                    Return False
                End If
                valAcctInfo = GlobalServerCalls.ValidateAccountClassNumber(TELTANORClass.UserDiNo, txtFY.Text, AcctNo)
                If Not valAcctInfo.IsValidAccount Then
                    DisplayStatus(Trim(valAcctInfo.ToString))
                    acctWHRV.Focus()
                    Return False
                End If
            Else
                DisplayStatus("Please enter the account class")
                acctWHRV.Focus()
                ValidateData = False
                Return False
            End If
        Catch ex As Exception
            DisplayStatus("Invalid account class")
            acctWHRV.Focus()
            ValidateData = False
            Return False
        End Try

        ' SCSC, SCRF, SISC and SIRF are optional: a blank entry skips the block, but a filled one
        ' gets the same length and server checks as the required classes.
        Try
            ' === SCSC ITEM ===============================================================================
            AcctNo = Trim(acctSCSC.ClipText)
            If Not String.IsNullOrEmpty(AcctNo) Then
                If Not GlobalServerCalls.IsAccountClassOfRightLength(AcctNo) Then
                    DisplayStatus("Please enter a valid account class")
                    acctSCSC.Focus()
                    ValidateData = False
                    Return False
                End If
                valAcctInfo = GlobalServerCalls.ValidateAccountClassNumber(TELTANORClass.UserDiNo, txtFY.Text, AcctNo)
                If Not valAcctInfo.IsValidAccount Then
                    DisplayStatus(Trim(valAcctInfo.ToString))
                    acctSCSC.Focus()
                    ValidateData = False
                    Return False
                End If
            End If
        Catch ex As Exception
            DisplayStatus("Invalid account class")
            acctSCSC.Focus()
            ValidateData = False
            Return False
        End Try

        Try
            ' === SCRF ITEM ===============================================================================
            AcctNo = Trim(acctSCRF.ClipText)
            If Not String.IsNullOrEmpty(AcctNo) Then
                If Not GlobalServerCalls.IsAccountClassOfRightLength(AcctNo) Then
                    DisplayStatus("Please enter a valid account class")
                    acctSCRF.Focus()
                    ValidateData = False
                    Return False
                End If
                valAcctInfo = GlobalServerCalls.ValidateAccountClassNumber(TELTANORClass.UserDiNo, txtFY.Text, AcctNo)
                If Not valAcctInfo.IsValidAccount Then
                    DisplayStatus(Trim(valAcctInfo.ToString))
                    acctSCRF.Focus()
                    ValidateData = False
                    Return False
                End If
            End If
        Catch ex As Exception
            DisplayStatus("Invalid account class")
            acctSCRF.Focus()
            ValidateData = False
            Return False
        End Try

        Try
            ' === SISC ITEM===============================================================================
            AcctNo = Trim(acctSISC.ClipText)
            If Not String.IsNullOrEmpty(AcctNo) Then
                If Not GlobalServerCalls.IsAccountClassOfRightLength(AcctNo) Then
                    DisplayStatus("Please enter a valid account class")
                    acctSISC.Focus()
                    ValidateData = False
                    Return False
                End If
                valAcctInfo = GlobalServerCalls.ValidateAccountClassNumber(TELTANORClass.UserDiNo, txtFY.Text, AcctNo)
                If Not valAcctInfo.IsValidAccount Then
                    DisplayStatus(Trim(valAcctInfo.ToString))
                    acctSISC.Focus()
                    ValidateData = False
                    Return False
                End If
            End If
        Catch ex As Exception
            DisplayStatus("Invalid account class")
            acctSISC.Focus()
            ValidateData = False
            Return False
        End Try

        Try
            ' === SIRF ITEM ===============================================================================
            AcctNo = Trim(acctSIRF.ClipText)
            If Not String.IsNullOrEmpty(AcctNo) Then
                If Not GlobalServerCalls.IsAccountClassOfRightLength(AcctNo) Then
                    DisplayStatus("Please enter a valid account class")
                    acctSIRF.Focus()
                    ValidateData = False
                    Return False
                End If
                valAcctInfo = GlobalServerCalls.ValidateAccountClassNumber(TELTANORClass.UserDiNo, txtFY.Text, AcctNo)
                If Not valAcctInfo.IsValidAccount Then
                    DisplayStatus(Trim(valAcctInfo.ToString))
                    acctSIRF.Focus()
                    ValidateData = False
                    Return False
                End If
            End If
        Catch ex As Exception
            DisplayStatus("Invalid account class")
            acctSIRF.Focus()
            ValidateData = False
            Return False
        End Try

        ' Reached only when every check above has passed.
        Return True
    End Function

    ''' <summary>
    ''' Validation comes first so that GetData copies only values that passed. On failure nothing is
    ''' sent, and focus stays on the field that failed.
    ''' </summary>
    Public Overrides Function SaveData() As Boolean
        If ValidateData() = False Then
            Return False
        End If

        ' GetData writes the controls into CurrClonedMasterfileRecord, which is wrapped in the
        ' request below; without this call the record would go out without the user's edits.
        GetData()

        ' Add mode sends an Add; every other mode sends a Change.
        Dim opType As MasterfileBroker.MasterfileCommitOperation = CType(IIf(Mode = TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE, MasterfileBroker.MasterfileCommitOperation.Add, MasterfileBroker.MasterfileCommitOperation.Change), MasterfileBroker.MasterfileCommitOperation)

        Dim reqParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(CurrClonedMasterfileRecord)
        ' The request goes out over EntryPoint._MySocketProxy with a new STORES_SYSTEMRecord
        ' passed alongside it. TakePostAddChangeDeleteAction then decides from the result what the
        ' form does next and what SaveData returns.
        Dim rslt As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy, reqParms, New MasterfileBroker.STORES_SYSTEMRecord(), opType)
        Return TakePostAddChangeDeleteAction(Me, opType, rslt)
    End Function

    ''' <summary>
    ''' Proceeds only if the base DeleteData returns True. Unlike SaveData it neither validates nor
    ''' calls GetData, so the cloned record is sent as it stands, without edits still on screen.
    ''' </summary>
    Public Overrides Function DeleteData() As Boolean
        If MyBase.DeleteData() = False Then
            Return False
        End If

        Dim opType As MasterfileBroker.MasterfileCommitOperation = MasterfileBroker.MasterfileCommitOperation.Delete

        Dim reqParms As New MasterfileBroker.MasterfileAddChangeDeleteRequestParms(CurrClonedMasterfileRecord)
        Dim rslt As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.AddChangeDeleteMasterfileRecord(EntryPoint._MySocketProxy, reqParms, New MasterfileBroker.STORES_SYSTEMRecord(), opType)
        Return TakePostAddChangeDeleteAction(Me, opType, rslt)
    End Function

    ''' <summary>
    ''' Copies the controls into the STORES_SYSTEM value held by CurrClonedMasterfileRecord; when
    ''' there is no cloned record it does nothing.
    ''' </summary>
    Public Overrides Sub GetData()
        Dim dblVal As Double

        If Not CurrClonedMasterfileRecord Is Nothing Then
            Dim sysRec As TELTANORSystem.Databases.STRSYS.STORES_SYSTEM = CType(CurrClonedMasterfileRecord.Value, TELTANORSystem.Databases.STRSYS.STORES_SYSTEM)
            With sysRec
                .WhNo = Trim(txtWH.Text)
                .YrNo = Trim(txtFY.Text)
                dblVal = 0
                ' Numeric boxes that are blank or unparsable are stored as 0, so an empty default
                ' tax box becomes DefaultTax 0.
                Double.TryParse(txtDefaultPurchaseTax.Text, dblVal)
                .DefaultTax = dblVal
                ' Combo box choices are stored as the string form of the selected item's Tag, not
                ' its display text or index.
                .AddSurcharge = CStr(GetSelectedListItemTag(cmbSurcharge))
                dblVal = 0
                Double.TryParse(txtSurchargePct.Text, dblVal)
                .SurchgPer = dblVal
                dblVal = 0
                Double.TryParse(txtRestockingFee.Text, dblVal)
                .RestockFee = dblVal
                .RestockFeeInd = CStr(GetSelectedListItemTag(cmbDollarPct))
                ' Level flags are written directly as "Y" or "N", while the Edit and UsingFin
                ' flags go through BooleanToHPYesNo.
                .Level1Flag = CStr(IIf(chkLevel_1.Checked, "Y", "N"))
                .Level2Flag = CStr(IIf(chkLevel_2.Checked, "Y", "N"))
                .Level3Flag = CStr(IIf(chkLevel_3.Checked, "Y", "N"))
                .LevelRestrict = CStr(GetSelectedListItemTag(cmbRestricted))
                .EditSc = BooleanToHPYesNo(chkEditStockClassification.Checked, False)
                .EditWl = BooleanToHPYesNo(chkEditWarehouseLocations.Checked, False)
                .UsingFin = BooleanToHPYesNo(chkStoresIntegratedWithGL.Checked, False)
                .IssExtDays = txtDaysAllowed.Text
                .DateFlag = CStr(GetSelectedListItemTag(cmbDateControl))

                ' Array slot intCtr - 1 receives box txtMonth_intCtr. By the month mapping used in
                ' ValidateData, DateControl(0) holds the July day and DateControl(6) the January
                ' day; a blank box stores 0.
                For intCtr = 1 To 12
                    Dim txtDay As TELTANORTextBox

                    txtDay = DirectCast(pnlIssueApproval.Controls("txtMonth_" & intCtr.ToString), TELTANORTextBox)
                    .DateControl(intCtr - 1) = 0
                    ' The array element is passed ByRef, so TryParse writes the parsed day
                    ' straight into the record.
                    Integer.TryParse(txtDay.Text, .DateControl(intCtr - 1))
                Next

                .OneAcct = CStr(GetSelectedListItemTag(cmbBudgetAcctCtrl))
                .GlMode = CStr(GetSelectedListItemTag(cmbGLMode))
                ' These are trimmed as when validating, and padded with '0' where the check uses '*'.
                .AdjObject = GetFixedLengthString(Trim(txtAdjGLOffset.Text), 8, "0"c, False)
                .RecObject = GetFixedLengthString(Trim(txtRctGLOffset.Text), 8, "0"c, False)
                .SkObject = GetFixedLengthString(Trim(txtNsiGLOffset.Text), 8, "0"c, False)
                ' Account classes are stored from ClipText as they are, without the Trim applied
                ' during validation; optional ones left blank are stored blank.
                .AssetAcct = acctWHAS.ClipText
                .WhScAcctclass = acctWHSC.ClipText
                .WhRfAcctclass = acctWHRF.ClipText
                .WhRvAcctclass = acctWHRV.ClipText
                .ScScAcctclass = acctSCSC.ClipText
                .ScRfAcctclass = acctSCRF.ClipText
                .SkScAcctclass = acctSISC.ClipText
                .SkRfAcctclass = acctSIRF.ClipText

                ' DiNo is set from the user's district only for a new record, so a change keeps
                ' the district already in the record.
                If Mode = TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE Then
                    .DiNo = TELTANORClass.UserDiNo
                End If
            End With
            ' The edited sysRec is assigned back to Value, which is the record that SaveData
            ' passes to the broker.
            CurrClonedMasterfileRecord.Value = sysRec
        End If
    End Sub

    ''' <summary>
    ''' Because of TryCast, this returns Nothing when CurrMasterfileRecord is Nothing or is not a
    ''' STORES_SYSTEMRecord.
    ''' </summary>
    Public ReadOnly Property CurrMFRecord() As MasterfileBroker.STORES_SYSTEMRecord
        Get
            Return TryCast(CurrMasterfileRecord, MasterfileBroker.STORES_SYSTEMRecord)
        End Get
    End Property

End Class

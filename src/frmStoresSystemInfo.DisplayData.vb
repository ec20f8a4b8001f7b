' Fills a stores-system settings form from the current masterfile record and controls which fields
' can be edited in each form mode. DisplayData casts the record's Value to STORES_SYSTEM and
' copies its fields into text boxes, combos, check boxes and account controls. It then builds the
' added/changed audit labels, reruns warehouse validation and turns on change tracking.
' SetFormMode locks the key fields outside insert mode; on insert it swaps in a new record and
' calls DisplayData so the defaults appear. BringFocusToControlAccordingToMode picks the starting
' control for the current mode.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.QSSNETControls.TELTANORNetControls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.STRSYS

Partial Public Class frmStoresSystemInfo
    Inherits frmMasterfileMaintenanceFormBase

    Public Overrides Sub DisplayData()

        'DECLARE VARIABLES
        Dim objStoresSys As New STORES_SYSTEM

        ' The base class fills its own controls first, and only then does this method fill the
        ' stores-specific controls.
        MyBase.DisplayData()

        ' With no current record, no control is touched and TrackDataChange keeps whatever value
        ' it had.
        If CurrMasterfileRecord IsNot Nothing Then

            Try
                ' If the record's value cannot be cast, the method returns early, so the audit
                ' labels, warehouse validation and TrackDataChange are all skipped.
                objStoresSys = CType(CurrMasterfileRecord.Value, STORES_SYSTEM)
            Catch excp As Exception
                Return
            End Try

            With objStoresSys
                ' One Try covers all the field copying, so an exception on any field silently
                ' stops the rest of the fields from being filled. The audit labels below still
                ' run.
                Try


                    ' A blank warehouse or year clears the box instead of passing an empty string
                    ' to the formatter.
                    If String.IsNullOrEmpty(.WhNo) Then
                        txtWH.Clear()
                    Else
                        txtWH.Text = GetFormattedNumericValue(.WhNo, 0, 2, False)
                    End If

                    If String.IsNullOrEmpty(.YrNo) Then
                        txtFY.Clear()
                    Else
                        txtFY.Text = GetFormattedNumericValue(.YrNo, 0, 2, False)
                    End If


                    'FILL IN SYSTEM DEFAULTS TAB
                    txtDefaultPurchaseTax.Text = FormatNumericString(.DefaultTax, "##0.0000")
                    SelectItemByTag(cmbSurcharge, .AddSurcharge)
                    ' The surcharge percent can be edited only outside display mode and when the
                    ' surcharge combo is not at index 1. SetFormMode applies the same test to
                    ' TabStop.
                    Dim enableIt As Boolean = (Mode <> DATA_FORM_MODE.DISPLAY_MODE AndAlso cmbSurcharge.SelectedIndex <> 1)
                    With txtSurchargePct
                        .Editable = enableIt
                        .TabStop = enableIt
                        ' This text is provisional, because the AddSurcharge check just below
                        ' overwrites or clears it.
                        .Text = FormatNumericString(objStoresSys.SurchgPer, "##0.0000")
                    End With

                    'NOTE the properties of .AddSurcharge are as follows
                    '	 Y - Add the percent surcharge to the salesman's price
                    '	 F - include the percent in the fee of the salesman's price
                    '	 N - No percent in surcharge
                    '	 E - No percent in surcharge - Employee
                    '	 O - No percent in surcharge - Local Customer
                    '	 C - No percent in surcharge - Credit Cardholder
                    '	Hence the code below
                    If Not String.IsNullOrEmpty(.AddSurcharge) Then
                        ' Contains does a substring test, so a code of "Y" or "F" shows the
                        ' percent and any other single letter clears it. For example, "N" clears
                        ' the box and "F" shows SurchgPer.
                        If "YF".Contains(.AddSurcharge) Then
                            txtSurchargePct.Text = FormatNumericString(.SurchgPer, "##0.0000")
                        Else
                            txtSurchargePct.Clear()
                        End If
                    Else
                        txtSurchargePct.Clear()
                    End If


                    ' Val returns 0 for blank or non-numeric text, so such a fee clears the box
                    ' and resets the unit combo to index 0.
                    If Val(.RestockFee) > 0 Then

                        SelectItemByTag(cmbDollarPct, .RestockFeeInd)

                        'check the cmbdollarpct 
                        If cmbDollarPct.SelectedIndex <> 2 Then
                            ' Index 2 shows four decimals and every other index shows two with
                            ' thousands separators. For example, 12.5 becomes "12.5000" at index 2
                            ' and "12.50" otherwise.
                            txtRestockingFee.Text = FormatNumericString(.RestockFee, "#,##0.00")
                        Else
                            txtRestockingFee.Text = FormatNumericString(.RestockFee, "#0.0000")
                        End If

                    Else
                        txtRestockingFee.Clear()
                        cmbDollarPct.SelectedIndex = 0
                    End If

                    'NEW TO TELTANOR 1.5.
                    chkLevel_1.Checked = HPYesNoToBoolean(.Level1Flag, False)
                    chkLevel_2.Checked = HPYesNoToBoolean(.Level2Flag, False)
                    chkLevel_3.Checked = HPYesNoToBoolean(.Level3Flag, False)
                    SelectItemByTag(cmbRestricted, .LevelRestrict)

                    chkEditStockClassification.Checked = HPYesNoToBoolean(.EditSc, False)
                    chkEditWarehouseLocations.Checked = HPYesNoToBoolean(.EditWl, False)
                    ' Unlike the other flags, this one defaults to checked when the stored value
                    ' is not a recognised yes/no.
                    chkStoresIntegratedWithGL.Checked = HPYesNoToBoolean(.UsingFin, True)
                    txtDaysAllowed.Text = GetFormattedNumericValue(.IssExtDays, 0, 4, False)
                    Try
                        ' A failure when reading or matching DateFlag is swallowed here, so the
                        ' remaining fields still fill.
                        SelectItemByTag(cmbDateControl, .DateFlag.ToString)
                    Catch excp As Exception
                        'do not worry
                    End Try

                    Dim i As Integer
                    Dim iDateCtrl As Integer

                    ' Text boxes txtMonth_1 to txtMonth_12 map to DateControl indexes 0 to 11. A
                    ' value outside 1–31 leaves that box's existing text unchanged instead of
                    ' clearing it.
                    For i = 1 To 12
                        Dim txtMonth As TELTANORSystem.GUI.Controls.TELTANORTextBox = CType(pnlIssueApproval.Controls("txtMonth_" & i.ToString), TELTANORSystem.GUI.Controls.TELTANORTextBox)
                        iDateCtrl = .DateControl(i - 1)
                        If iDateCtrl >= 1 AndAlso iDateCtrl <= 31 Then
                            txtMonth.Text = GetFormattedNumericValue(CStr(.DateControl(i - 1)), 0, 2, False)
                        End If
                    Next i

                    SelectItemByTag(cmbBudgetAcctCtrl, .OneAcct)

                    ' A copy is mapped so the record itself is not altered. Stored "1" and "2"
                    ' become the combo tags "E" and "X", and any other value is matched as it
                    ' stands.
                    Dim strGLMode As String = .GlMode
                    'convert numbers to letters for backward compatibility
                    If strGLMode = "1" Then
                        strGLMode = "E"
                    ElseIf strGLMode = "2" Then
                        strGLMode = "X"
                    End If
                    SelectItemByTag(cmbGLMode, strGLMode)
                    Dim iGLCode As Integer = 0

                    ' When parsing fails, or the value is zero or negative, the offset box keeps
                    ' its prior text. Otherwise the formatted value is left-padded with zeros to
                    ' MaxLength, so "25" in a four-character box becomes "0025".
                    Integer.TryParse(Trim(.AdjObject), iGLCode)
                    If iGLCode > 0 Then
                        txtAdjGLOffset.Text = GetFormattedNumericValue(iGLCode, 0, txtAdjGLOffset.MaxLength, True).PadLeft(txtAdjGLOffset.MaxLength, CChar("0"))
                    End If

                    iGLCode = 0
                    ' The receipt offset follows the same parse, test and pad rule as the
                    ' adjustment offset.
                    Integer.TryParse(Trim(.RecObject), iGLCode)
                    If iGLCode > 0 Then
                        txtRctGLOffset.Text = GetFormattedNumericValue(iGLCode, 0, txtRctGLOffset.MaxLength, True).PadLeft(txtRctGLOffset.MaxLength, CChar("0"))
                    End If

                    iGLCode = 0
                    Integer.TryParse(Trim(.SkObject), iGLCode)
                    If iGLCode > 0 Then
                        txtNsiGLOffset.Text = GetFormattedNumericValue(iGLCode, 0, txtNsiGLOffset.MaxLength, True).PadLeft(txtNsiGLOffset.MaxLength, CChar("0"))
                    End If

                    ' Lookup is switched off on all eight account controls before their text is
                    ' set programmatically.
                    acctWHAS.AllowLookUp = False
                    acctWHSC.AllowLookUp = False
                    acctWHRF.AllowLookUp = False
                    acctWHRV.AllowLookUp = False

                    acctSCSC.AllowLookUp = False
                    acctSCRF.AllowLookUp = False
                    acctSISC.AllowLookUp = False
                    acctSIRF.AllowLookUp = False

                    ' The controls share formatters. The asset account and the SC account classes
                    ' all format through acctWHSC, and the RF and RV classes format through
                    ' acctWHRF.
                    acctWHAS.FormattedText = acctWHSC.FormatAcct(.AssetAcct)
                    acctWHSC.FormattedText = acctWHSC.FormatAcct(.WhScAcctclass)
                    acctWHRF.FormattedText = acctWHRF.FormatAcct(.WhRfAcctclass)
                    acctWHRV.FormattedText = acctWHRF.FormatAcct(.WhRvAcctclass)

                    acctSCSC.FormattedText = acctWHSC.FormatAcct(.ScScAcctclass)
                    acctSCRF.FormattedText = acctWHRF.FormatAcct(.ScRfAcctclass)
                    acctSISC.FormattedText = acctWHSC.FormatAcct(.SkScAcctclass)
                    acctSIRF.FormattedText = acctWHRF.FormatAcct(.SkRfAcctclass)

                Catch excp As Exception
                End Try
            End With

            'ALL CASES
            Dim addDate, changeDate As Date
            Dim addDateStr, changeDateStr, addTimeStr, addByID, changeByID As String

            ' Outside insert mode, blank operator IDs and zero dates show the null placeholders.
            ' In insert mode, blank IDs fall back to the signed-in user and the change date always
            ' reads "??/??/????".
            If Mode <> DATA_FORM_MODE.INSERT_MODE Then

                addByID = Trim(objStoresSys.OprIdAdd)
                changeByID = Trim(objStoresSys.OprIdChg)
                If String.IsNullOrEmpty(addByID) Then addByID = STR_NULL_ID
                If String.IsNullOrEmpty(changeByID) Then changeByID = STR_NULL_ID

                addDate = objStoresSys.DateAdded
                changeDate = objStoresSys.DateChged
                ' IIf evaluates both branches, so the date formatter runs even when the date is
                ' zero; only the choice of result depends on the test.
                addDateStr = CType(IIf(isZeroDate(addDate), STR_NULL_DATE, GetDateInStandardTELTANORFomat(addDate)), String)
                changeDateStr = CType(IIf(isZeroDate(changeDate), STR_NULL_DATE, GetDateInStandardTELTANORFomat(changeDate)), String)

                ' A zero TimeStamp shows the null time placeholder. The same time string is later
                ' placed on either the added line or the changed line.
                If objStoresSys.TimeStamp = 0 Then
                    addTimeStr = STR_NULL_TIME
                Else
                    addTimeStr = HPTimetoStrMulti(objStoresSys.TimeStamp, "HH:mm:ss")
                End If

            Else

                addByID = Trim(objStoresSys.OprIdAdd)
                changeByID = Trim(objStoresSys.OprIdChg)
                If String.IsNullOrEmpty(addByID) Then addByID = Trim(TELTANORClass.UserName)
                If String.IsNullOrEmpty(changeByID) Then changeByID = Trim(TELTANORClass.UserName)

                addDate = objStoresSys.DateAdded
                changeDate = objStoresSys.DateChged

                addDateStr = CType(IIf(isZeroDate(addDate), "??/??/????", GetDateInStandardTELTANORFomat(addDate)), String)
                changeDateStr = "??/??/????"

                If objStoresSys.TimeStamp = 0 Then
                    addTimeStr = STR_NULL_TIME
                Else
                    addTimeStr = HPTimetoStrMulti(objStoresSys.TimeStamp, "HH:mm:ss")
                End If
            End If

            ' The time appears on the added line in insert mode, or whenever there is no change
            ' date. In normal mode with a change date it moves to the changed line.
            If Mode = DATA_FORM_MODE.INSERT_MODE Then
                lblAddedBy.Text = "Added by: " & addByID & " on: " & addDateStr & " at: " & addTimeStr
                lblLastChangedBy.Text = "Changed by: " & changeByID & " on: " & changeDateStr

            ElseIf Mode = DATA_FORM_MODE.NORMAL_MODE AndAlso Not isZeroDate(changeDate) Then
                lblAddedBy.Text = "Added by: " & addByID & " on: " & addDateStr
                lblLastChangedBy.Text = "Changed by: " & changeByID & " on: " & changeDateStr & " at: " & addTimeStr

            Else
                ' Display mode and any other mode use the same rule as the two cases above,
                ' decided by whether a change date exists.
                If isZeroDate(changeDate) Then
                    lblAddedBy.Text = "Added by: " & addByID & " on: " & addDateStr & " at: " & addTimeStr
                    lblLastChangedBy.Text = "Changed by: " & changeByID & " on: " & changeDateStr
                Else
                    lblAddedBy.Text = "Added by: " & addByID & " on: " & addDateStr
                    lblLastChangedBy.Text = "Changed by: " & changeByID & " on: " & changeDateStr & " at: " & addTimeStr
                End If
            End If

            ' Warehouse validation runs again for the newly shown warehouse with a fresh,
            ' uncancelled argument. TrackDataChange is switched on only after every control has
            ' been filled.
            Call HandleWarehouseValidation(txtWH, New System.ComponentModel.CancelEventArgs)
            TrackDataChange = True
        End If

    End Sub

    Public Overrides Sub SetFormMode(ByVal theMode As DATA_FORM_MODE)

        ' The base call comes first because DisplayData reads Mode to choose the audit labels and
        ' the surcharge editability.
        MyBase.SetFormMode(theMode)

        Try
            'Disable primary keys
            txtWH.Editable = (theMode = DATA_FORM_MODE.INSERT_MODE)
            ' The fiscal year is part of the key with the warehouse, so it is editable only while
            ' inserting.
            txtFY.Editable = (theMode = DATA_FORM_MODE.INSERT_MODE)

            If theMode = DATA_FORM_MODE.INSERT_MODE Then
                'Set the master record to a new instance and display
                '  its data, which will be the default values
                '  for the fields
                CurrMasterfileRecord = New MasterfileBroker.STORES_SYSTEMRecord
                ' The new record's default values go through the same DisplayData path as a loaded
                ' record, which re-enables change tracking.
                DisplayData()
                ' Focus starts on the warehouse number, the first key field of the new record.
                txtWH.Focus()

            End If

            'TabStop for txtSurchargePct
            txtSurchargePct.TabStop = (Mode <> DATA_FORM_MODE.DISPLAY_MODE AndAlso cmbSurcharge.SelectedIndex <> 1)

        Catch excp As Exception
            'prob from not initializing
        End Try

    End Sub

    Protected Overrides Sub BringFocusToControlAccordingToMode()
        ' Focus errors, for example when the form is not yet shown, are ignored. Display mode
        ' leaves focus where it is.
        Try
            If Mode = DATA_FORM_MODE.INSERT_MODE Then
                txtWH.Focus()
            ElseIf Mode = DATA_FORM_MODE.NORMAL_MODE Then
                txtDefaultPurchaseTax.Focus()
            End If
        Catch excp As Exception
            'do not worry
        End Try
    End Sub

End Class

Partial Public Class frmIssuesInfo
    Inherits TalveVo.frmMasterfileMaintenanceFormBase

#Region " Fields ........................................................................................ "

#End Region 'Fields

#Region " Controls .................................................................................... "

#End Region 'Controls

#Region "Field Validation ................................................................................ "

    Private Function ValidateAccountClass(ByVal sender As System.Object, ByVal e As System.EventArgs, _
                                          ByVal acctCtrl As TELTANORSystem.GUI.Controls.TELTANORAccountClass, _
                                          ByVal showErrorMessages As Boolean, ByVal moveFocusToErringField As Boolean, ByVal calledByAddIssueItem As Boolean) _
                                          As Boolean

        'This method accepts as parameter an account-class composite control plus options that
        'specify whether to display error messages and/or move focus to the erring control when validation fails.
        'It attempts to validate the contents of these controls as an acceptable account class against for
        'CURRENT WH/FY.

        Dim prevStatus As String = GetStatus()

        'The validation process includes:
        '1. Validating the account class number for the CURRENT WH/FY -- it must be non-blank and acceptable to central accounting.
        If CurrFY Is Nothing Then
            If showErrorMessages Then DisplayStatus("FY not specified. Can't validate account class.")
            If moveFocusToErringField Then
                Me.txtFY.Focus()
                Me._validationFailingControl = Me.txtFY
            End If
            Return False
        ElseIf Not CurrFY.IsAccessible Then
            If showErrorMessages Then DisplayStatus("FY inaccessible. Can't validate account class.")
            If moveFocusToErringField Then
                Me.txtFY.Focus()
                Me._validationFailingControl = Me.txtFY
            End If
            Return False
        End If
        If CurrWHParmRecord Is Nothing Then
            If showErrorMessages Then DisplayStatus("Warehouse parameters record for this warehouse doesn't exist. Can't validate account class")
            If moveFocusToErringField Then
                Me.txtWH.Focus()
                Me._validationFailingControl = Me.txtWH
            End If
            Return False
        End If

        Dim acctClass As String = Nothing
        Dim _AcctClassValidationInfo As New GlobalServerCalls.AcctClassValidationInfo
        Try
            'Validation part 1.1: account class must be non-empty -------------------------------
            acctClass = Trim(acctCtrl.ClipText)
            If Not String.IsNullOrEmpty(acctClass) Then
                Dim errMsg As String = String.Empty
                'Validation part 1.2: account class must be of acceptable length: user-defined or central setting.
                If Not GlobalServerCalls.IsAccountClassOfRightLength(acctClass) Then 'invalid account class
                    If showErrorMessages Then DisplayStatus("Please enter a valid account class")
                    If moveFocusToErringField Then
                        acctCtrl.Focus()
                        Me._validationFailingControl = acctCtrl
                    End If
                    Return False
                ElseIf UserSecurityManager.USERSEC_ISUPDT.CheckApprovalForBlockedAccounts AndAlso Not UserSecurityManager.USERSEC_ISUPBKFX.ValidateRestrictedAccountObjects(acctClass, errMsg) Then
                    If showErrorMessages Then DisplayStatus(errMsg)
                    If moveFocusToErringField Then
                        acctCtrl.Focus()
                        Me._validationFailingControl = acctCtrl
                    End If
                    Return False
                End If

                'Validation part 1.3: account class must be acceptable to central-accounting--------
                'Save error details if validation failed; to be added to dictionary
                Dim acctValidationKey As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo + Me.CurrFY.FY + acctClass
                ' A cached entry avoids a server round trip; otherwise the first result fetched is
                ' reused for every later entry of the same district, FY and account class.
                If AccountValidationConsolidatedDictionary.ContainsKey(acctValidationKey) Then
                    _AcctClassValidationInfo = AccountValidationConsolidatedDictionary(acctValidationKey).ValidationInfo
                Else
                    ' The cache key holds the full FY, but the server call gets FY.Substring(2),
                    ' which drops its first two characters; an FY shorter than two characters
                    ' throws here and lands in the Catch as "Invalid account class".
                    _AcctClassValidationInfo = GlobalServerCalls.ValidateAccountClassNumber(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, Me.CurrFY.FY.Substring(2), acctClass)
                End If
                If _AcctClassValidationInfo.IsValidAccount = False Then
                    If showErrorMessages Then
                        DisplayStatus(Trim(_AcctClassValidationInfo.ToString))
                    End If
                    If moveFocusToErringField Then
                        acctCtrl.Focus()
                        Me._validationFailingControl = acctCtrl
                    End If

                    ' Failed validations are cached with an "Invalid Account" additional-info
                    ' entry, so re-entering the same account class fails again from the cache
                    ' without another server call.
                    Dim validationInstance As New AccountValidationConsolidated(acctValidationKey)
                    validationInstance.ValidationInfo = _AcctClassValidationInfo
                    validationInstance.AdditionalValidationInfo = New GlobalServerCalls.AdditionalAcctClassValidationInfo("Invalid Account", False)

                    With AccountValidationConsolidatedDictionary
                        ' Dictionary.Add throws on a duplicate key; here the key can already exist
                        ' when the validation info came from the cache.
                        If Not .ContainsKey(acctValidationKey) Then .Add(acctValidationKey, validationInstance)
                    End With

                    Return False
                End If
                Dim _AdditionalAcctClassValidationInfo As GlobalServerCalls.AdditionalAcctClassValidationInfo = Nothing
                ' Additional info is fetched only once per key; a valid account reaches here with
                ' its entry either cached or created just below.
                If AccountValidationConsolidatedDictionary.ContainsKey(acctValidationKey) Then
                    _AdditionalAcctClassValidationInfo = AccountValidationConsolidatedDictionary(acctValidationKey).AdditionalValidationInfo
                Else
                    _AdditionalAcctClassValidationInfo = GlobalServerCalls.GetAdditionalAcctClassValidationInfo(EntryPoint._MySocketProxy, New GlobalServerCalls.AdditionalAcctClassValidationRequestBuffer(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, Me.CurrFY.FY.Substring(2), CallingContext, acctClass))

                    Dim validationInstance As New AccountValidationConsolidated(acctValidationKey)
                    validationInstance.ValidationInfo = _AcctClassValidationInfo
                    validationInstance.AdditionalValidationInfo = _AdditionalAcctClassValidationInfo

                    With AccountValidationConsolidatedDictionary
                        If Not .ContainsKey(acctValidationKey) Then .Add(acctValidationKey, validationInstance)
                    End With

                End If

                ' A server-side failure here rejects the account even though the basic validation
                ' passed.
                If _AdditionalAcctClassValidationInfo.Success = False Then
                    If showErrorMessages Then
                        DisplayStatus(Trim(_AdditionalAcctClassValidationInfo.ErrorMessage))
                    End If
                    If moveFocusToErringField Then
                        acctCtrl.Focus()
                        Me._validationFailingControl = acctCtrl
                    End If
                    Return False
                End If

            ElseIf acctCtrl Is Me.acctIAC Then
                'Account class is REQUIRED -- no fund check is necessary
                If showErrorMessages Then DisplayStatus("Please enter the account class")
                If moveFocusToErringField Then
                    acctCtrl.Focus()
                    Me._validationFailingControl = acctCtrl
                End If
                Return False
            Else
                'Account class entry is OPTIONAL; fund check NOT required: 
                If CurrWHParmRecord.OneAccountPerIssue Then
                    'account class is required.
                    If showErrorMessages Then
                        DisplayStatus("Please enter the account class")
                    End If
                    If moveFocusToErringField Then
                        acctCtrl.Focus()
                        Me._validationFailingControl = acctCtrl
                    End If
                    Return False
                Else
                    ' An empty optional account class passes at once, skipping the object-range
                    ' check and the dropdown update.
                    DisplayStatus(Nothing)
                    Return True
                End If
            End If

            ' The object-range check runs only when a warehouse site parameters record is loaded;
            ' otherwise it is skipped and the account is accepted.
            If CurrWHSiteParmRecord Is Nothing = False Then
                Dim _isValid As Boolean = False
                Dim _errMsg As String = Nothing
                Dim acctValidationObjectRangeKey As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo + Me.CurrWHSiteParmRecord.WHNo + acctClass
                If AccountObjectRangeValidationDictionary.ContainsKey(acctValidationObjectRangeKey) Then
                    _isValid = AccountObjectRangeValidationDictionary(acctValidationObjectRangeKey).IsValid
                    _errMsg = AccountObjectRangeValidationDictionary(acctValidationObjectRangeKey).ErrMsg
                Else
                    _isValid = GlobalServerCalls.ValidateAccountClassObjectRange(__GlobalDistrict.Value, Me.CurrWHSiteParmRecord, acctClass, _errMsg)
                    ' ContainsKey was checked just above, so Add cannot hit a duplicate; if the
                    ' server call throws, nothing is cached and the Catch returns False.
                    AccountObjectRangeValidationDictionary.Add(acctValidationObjectRangeKey, New AccountObjectRangeValidation(acctValidationObjectRangeKey, _isValid, _errMsg))
                End If

                If _isValid = False Then
                    If showErrorMessages Then DisplayStatus(Trim(_errMsg))
                    If moveFocusToErringField Then
                        acctCtrl.Focus()
                        Me._validationFailingControl = acctCtrl
                    End If
                    Return False
                End If
            End If


        Catch ex As Exception
            If showErrorMessages Then DisplayStatus("Invalid account class")
            If moveFocusToErringField Then
                acctCtrl.Focus()
                Me._validationFailingControl = acctCtrl
            End If
            Return False
        End Try

        ' Runs only after every check passed: the entered text is added to the dropdown unless an
        ' exact, case-sensitive match is already listed. Any cast or add failure is ignored and
        ' the result stays True.
        If acctCtrl.Editable Then
            Try
                Dim newitem As String = acctCtrl.Text
                If acctCtrl.IndexOf(newitem, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORTextMatchSpec.MatchExactAndCase, -1) < 0 Then 'Add the item to the combobox if necessary
                    acctCtrl.AddItem(newitem, acctClass)
                End If
            Catch ex As Exception
                'do nothing
            End Try
        End If

        DisplayStatus(prevStatus)
        Return True

    End Function
    Private Function ValidateAccountBudget(ByVal sender As System.Object, ByVal e As System.EventArgs, _
                                           ByVal acctCtrl As TELTANORSystem.GUI.Controls.TELTANORAccountClass, _
                                           ByVal showErrorMessages As Boolean, ByVal moveFocusToErringField As Boolean, ByVal calledByAddIssueItem As Boolean) _
                                           As Boolean

        'This method accepts as parameter an account-class composite control plus options that
        'specify whether to display error messages and/or move focus to the erring control when validation fails.
        'It attempts to validate the contents of these controls as an acceptable account class against for
        'CURRENT WH/FY.

        Dim prevStatus As String = GetStatus()

        'The validation process includes:
        '2. Performing a balance check on the validated account class
        If CurrFY Is Nothing Then
            If showErrorMessages Then DisplayStatus("FY not specified. Can't perform balance check.")
            If moveFocusToErringField Then
                Me.txtFY.Focus()
                Me._validationFailingControl = Me.txtFY
            End If
            Return False
        ElseIf Not CurrFY.IsAccessible Then
            If showErrorMessages Then DisplayStatus("FY inaccessible. Can't perform balance check.")
            If moveFocusToErringField Then
                Me.txtFY.Focus()
                Me._validationFailingControl = Me.txtFY
            End If
            Return False
        End If

        ' Parsed from lblNetCost; if the text is not numeric, TryParse sets it to 0.
        Dim encumberedAmount As Double = 0 'stays 0 if running-total item does not exist
        Dim acctClass As String = Nothing
        Dim hardOrSoftErrorFlag As String = Nothing
        Try
            acctClass = acctCtrl.ClipText
            If String.IsNullOrEmpty(Trim(acctClass)) = False Then
                Dim reqAmt As Double = 0

                'mode is as specified by the user; PLUS override-status (S-soft; H-hard)
                Double.TryParse(Me.lblNetCost.Text, encumberedAmount)

                ' The flag sent to the server and added to the cache key is H for hard and S for
                ' soft fund checking; with NoError it stays Nothing.
                If UserSecurityManager.USERSEC_ISUPDT.AccountFundChecking = UserSecurityManager.ErrorProcessing.HardError Then
                    hardOrSoftErrorFlag = "H"
                ElseIf UserSecurityManager.USERSEC_ISUPDT.AccountFundChecking = UserSecurityManager.ErrorProcessing.SoftError Then
                    hardOrSoftErrorFlag = "S"
                End If
                'make the dictionary key
                Dim balanceKey As String = __GlobalDistrict.DistNo + Me.CurrFY.FY + acctClass + hardOrSoftErrorFlag
                Dim _AccountBalanceInfo As GlobalServerCalls.AccountBalanceInfo = Nothing
                If AccountBalanceDictionary.ContainsKey(balanceKey) = True Then
                    _AccountBalanceInfo = AccountBalanceDictionary(balanceKey).BalanceInfo
                Else
                    'get the account balance from the central-accounting server
                    Dim balrqst As New GlobalServerCalls.BudgetCheckRequestBuffer(Me.CurrFY.FY.Substring(2), TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, acctClass, reqAmt, "W", PROGRAM_NAME, hardOrSoftErrorFlag)
                    _AccountBalanceInfo = GlobalServerCalls.GetAccountBalance(EntryPoint._MySocketProxy, balrqst)
                    Dim newElement As New AccountBalanceInformation(balanceKey, _AccountBalanceInfo)
                    ' A Nothing result is cached too, so later checks of the same key report
                    ' "Balance check failed!" without asking the server again while this form
                    ' instance lives.
                    AccountBalanceDictionary.Add(balanceKey, newElement)
                End If
                If _AccountBalanceInfo Is Nothing Then 'central-accounting returned an error
                    If showErrorMessages Then DisplayStatus("Balance check failed!")
                    If moveFocusToErringField Then
                        acctCtrl.Focus()
                        Me._validationFailingControl = acctCtrl
                    End If
                    Return False
                Else 'account-class and balance obtained successfully
                    Dim accountBalanceStr As String = FormatNumericString(_AccountBalanceInfo.BalanceAmount, "#,##0.00")
                    ' When the header account passes and the warehouse allows one account per
                    ' issue, the item balance label gets the same balance, since the item must use
                    ' the header account.
                    If sender Is Me.acctHAC Then 'Check if a multiple-account issue is being posted
                        ' Each balance label's Tag holds the caption prefix that the formatted
                        ' amount is appended to.
                        Me.lblBalanceHAC.Text = CType(Me.lblBalanceHAC.Tag, String) + accountBalanceStr
                        Try
                            If CurrWHParmRecord.OneAccountPerIssue Then 'check if this is a single-account issue 
                                Me.lblBalanceIAC.Text = CType(Me.lblBalanceIAC.Tag, String) + accountBalanceStr
                            End If
                        Catch ex As Exception
                        End Try
                    Else
                        Me.lblBalanceIAC.Text = CType(Me.lblBalanceIAC.Tag, String) + accountBalanceStr
                    End If

                    'Finally perform the actual budget check if necessary
                    If UserSecurityManager.USERSEC_ISUPDT.AccountFundChecking <> UserSecurityManager.ErrorProcessing.NoError Then
                        'get the running total so far i.e. the amount approved so far (minus any Issue cost being edited); 
                        'then use it to do another budget-check---Don't use net-cost as it might "unused" items that are deleted before a final submit-status is reached.
                        CurrRunningTotal = Me.GetEncumberedIssueAmount(acctClass)
                        Dim _BudgetCheckRequestBuffer As New GlobalServerCalls.BudgetCheckRequestBuffer(Me.CurrFY.FY.Substring(2), TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, acctClass, Me.CurrRunningTotal, "W", PROGRAM_NAME, hardOrSoftErrorFlag)
                        ' The final argument is passed as 0 on every call.
                        Dim _budgetCheckResultInfo As GlobalServerCalls.BudgetCheckResultInfo = GlobalServerCalls.PerformBudgetCheck(EntryPoint._MySocketProxy, _BudgetCheckRequestBuffer, 0)
                        If _budgetCheckResultInfo.AllOK = False Then
                            If _budgetCheckResultInfo.IsHardError Then
                                If showErrorMessages Then DisplayStatus(_budgetCheckResultInfo.StatusMessage)
                                If moveFocusToErringField Then
                                    acctCtrl.Focus()
                                    Me._validationFailingControl = acctCtrl
                                End If
                                Return False
                            Else 'soft error
                                If showErrorMessages Then DisplayStatus(_budgetCheckResultInfo.StatusMessage)
                                Return True
                            End If
                        Else
                            If showErrorMessages Then DisplayStatus(prevStatus)
                            Return True ' return holds even if user's security to post WITHOUT balance-chk is F.
                        End If
                    Else 'User cannot override; NO BALNCE CHECKING
                        Return True
                    End If

                End If
            Else
                If acctCtrl Is Me.acctIAC Then
                    'Account class is REQUIRED -- no fund check is necessary
                    If showErrorMessages Then DisplayStatus("Please enter the account class")
                    If moveFocusToErringField Then
                        acctCtrl.Focus()
                        Me._validationFailingControl = acctCtrl
                    End If
                Else
                    'Account class entry is OPTIONAL; fund check NOT required: account class is required.
                    If CurrWHParmRecord.OneAccountPerIssue Then
                        'account class is required.
                        If showErrorMessages Then DisplayStatus("Please enter the account class")
                        If moveFocusToErringField Then
                            acctCtrl.Focus()
                            Me._validationFailingControl = acctCtrl
                        End If
                        Return False
                    Else
                        DisplayStatus(Nothing)
                        Return True
                    End If
                End If
            End If

        Catch ex As Exception
            If showErrorMessages Then DisplayStatus("Balance check failed")
            If moveFocusToErringField Then
                acctCtrl.Focus()
                Me._validationFailingControl = acctCtrl
            End If
            Return False
        End Try

    End Function
    Private Function GetBalanceCheckInfo(ByVal runningTotal As Double, ByVal currAmount As Double, ByVal acctBalance As Double) _
        As GlobalServerCalls.BalanceCheckResultInfo
        'Uses the runningTotal and currAmount to obtain balance info which it returns as
        'a BalanceCheckResultInfo object.

        Dim _BalanceCheckResultInfo As New GlobalServerCalls.BalanceCheckResultInfo

        ' Any exception is swallowed, and the object is returned with whatever fields were set
        ' before it.
        Try
            With _BalanceCheckResultInfo
                ' For example, runningTotal 100, currAmount 25 and acctBalance 500 give
                ' NewRunningTotalAmount 125 and BalanceAmount 375; a negative BalanceAmount means
                ' the total exceeds the balance.
                .NewRunningTotalAmount = runningTotal + currAmount
                .BalanceAmount = acctBalance - .NewRunningTotalAmount

            End With
        Catch ex As Exception
            'do suppress
        End Try

        Return _BalanceCheckResultInfo

    End Function
    Private Function ValidateIssueDate(ByVal sender As System.Object, ByVal e As System.EventArgs, _
                                        ByVal showErrorMessages As Boolean, ByVal moveFocusToErringField As Boolean, ByVal calledByAddIssueItem As Boolean) _
                                        As Boolean

        'This method accepts as parameter the issue date, the WH/FY record plus options that 
        'specify whether to display error messages and/or move focus to the erring control when validation fails.
        'It attempts to validate the date.

        'The validation process includes:
        '1. Validating the issue  date: 
        '   a. It MUST be non-blank,
        '   b. It MUST be within the current FY,
        '   c. It MUST NOT be past the monthly cutoff date (if date control is used for issues)
        If sender Is Me.qdtIssueDt.MaskedTB Then
            If Me.qdtIssueDt.Editable Then
                showErrorMessages = True
                moveFocusToErringField = True
            End If
        Else
            showErrorMessages = calledByAddIssueItem
            moveFocusToErringField = calledByAddIssueItem
        End If

        ' The parms record is checked first because the monthly cutoff test further down reads it.
        If CurrWHParmRecord Is Nothing Then
            If showErrorMessages Then DisplayStatus("The Warehouse Parameters record for this WH/FY doesn't exist . Can't validate date.")
            If moveFocusToErringField Then
                Me.txtWH.Focus()
                Me._validationFailingControl = Me.txtWH
            End If

            Return False
        ElseIf CurrFY Is Nothing Then
            If showErrorMessages Then DisplayStatus("FY no specified. Can't validate date.")
            If moveFocusToErringField Then
                Me.txtWH.Focus()
                Me._validationFailingControl = Me.txtWH
            End If
            Return False
        ElseIf CurrFY.IsAccessible = False Then 'check if this is a fresh FY
            If showErrorMessages Then DisplayStatus("You are not allowed to work on this FY. Can't validate date.")
            If moveFocusToErringField Then
                Me.txtWH.Focus()
                Me._validationFailingControl = Me.txtWH
            End If

            Return False
        End If

        'Validation Part 1: The issue date entered by the user must:
        Dim _date As Date = Me.qdtIssueDt.DateOnScreen

        '1a. Not be set as a zero date
        If modGlobal.isZeroDate(_date) = True Then
            If showErrorMessages Then DisplayStatus("Please specify the issue date")
            If moveFocusToErringField Then
                Me.qdtIssueDt.MaskedTB.Focus()
                Me._validationFailingControl = Me.qdtIssueDt.MaskedTB
            End If
            Return False

            '1b. The date should be within the FY (if entry exists)
        ElseIf modGlobal.IsDateInFiscalYear(Me.CurrFY.FY, _date) = False Then
            If showErrorMessages Then DisplayStatus("Issue date must be within the current FY.")
            If moveFocusToErringField Then
                Me.qdtIssueDt.MaskedTB.Focus()
                Me._validationFailingControl = Me.qdtIssueDt.MaskedTB
            End If
            Return False

            '1c. The date should not be past the monthly cutoff date
        ElseIf CurrWHParmRecord.UseDateControlForIssues AndAlso CurrWHParmRecord.ValidateDateAgainstMonthlyCutoffDates(_date) = False Then
            If showErrorMessages Then DisplayStatus("Month control settings in your warehouse-parms record prohibits adding of an Issue after " + CurrWHParmRecord.GetCutoffDayDisplayString(_date))
            If moveFocusToErringField Then
                Me.qdtIssueDt.MaskedTB.Focus()
                Me._validationFailingControl = Me.qdtIssueDt.MaskedTB
            End If
            Return False
        End If

        'Validation part 2: The posting must be within the FY control transaction dates
        If UserSecurityManager.USERSEC_ISUPDT.OverrideFY = False Then
            If Me.CurrFYControlRecord Is Nothing Then
                If showErrorMessages Then DisplayStatus("The FY control record for this FY was not found. Can't validate date.")
                If moveFocusToErringField Then
                    Me.txtFY.Focus()
                    Me._validationFailingControl = Me.txtFY
                End If
                Return False
            ElseIf Me.CurrFYControlRecord.ValidateDateForTransaction(Date.Today, MasterfileBroker.TransactionTypes.IS) = False Then

                If showErrorMessages Then
                    Dim dateRangeStr As String = CurrFYControlRecord.GetDateRangeStringForTransaction(MasterfileBroker.TransactionTypes.IS)

                    DisplayStatus("Issues can't be posted beyond the transaction date range defined in the FY control record. (" + dateRangeStr + ")")

                End If
                If moveFocusToErringField Then
                    Me.qdtIssueDt.MaskedTB.Focus()
                    Me._validationFailingControl = Me.qdtIssueDt.MaskedTB
                End If
                Return False
            End If
        End If

        ' A successful date validation clears the status bar instead of restoring the earlier
        ' message.
        DisplayStatus(Nothing)
        Return True

    End Function
#End Region 'Field Validation

#Region " Field Formatting ............................................................................. "

    ''' <summary>
    ''' With issueItemfieldsOnly True, only the stock number and the two quantity fields are padded;
    ''' the header fields are left as they are.
    ''' </summary>
    Private Sub FormatNumericFields(ByVal issueItemfieldsOnly As Boolean)
        'This method allows us to pad important fields with zeros up to the required length.

        Try
            Dim item As TELTANORSystem.GUI.Controls.TELTANORTextBox

            item = Me.txtStockNo
            With item
                If item.Editable Then
                    ' Text that is only blanks is cleared instead of padded, so the field stays
                    ' empty.
                    If String.IsNullOrEmpty(Trim(item.Text)) Then
                        item.Clear()
                    Else
                        item.Text = GetFormattedNumericValue(item.Text, item.MoneyPrecision, item.MaxLength, False)
                    End If
                End If
            End With

            item = Me.txtQtyIssued
            With item
                If item.Editable Then
                    If String.IsNullOrEmpty(Trim(item.Text)) Then
                        item.Clear()
                    Else
                        ' The quantity fields pass True as the last argument, while the identifier
                        ' fields pass False.
                        item.Text = GetFormattedNumericValue(item.Text, item.MoneyPrecision, item.MaxLength, True)
                    End If
                End If
            End With

            item = Me.txtQtyBI
            With item
                If item.Editable Then
                    If String.IsNullOrEmpty(Trim(item.Text)) Then
                        item.Clear()
                    Else
                        item.Text = GetFormattedNumericValue(item.Text, item.MoneyPrecision, item.MaxLength, True)
                    End If
                End If
            End With

            ' The header fields below are formatted only for a full-form pass.
            If issueItemfieldsOnly Then
                Exit Sub
            End If

            item = Me.txtFY
            With item
                If item.Editable Then
                    If String.IsNullOrEmpty(Trim(item.Text)) Then
                        item.Clear()
                    Else
                        item.Text = GetFormattedNumericValue(item.Text, item.MoneyPrecision, item.MaxLength, False)
                    End If
                End If
            End With

            item = Me.txtWH
            With item
                If item.Editable Then
                    If String.IsNullOrEmpty(Trim(item.Text)) Then
                        item.Clear()
                    Else
                        item.Text = GetFormattedNumericValue(item.Text, item.MoneyPrecision, item.MaxLength, False)
                    End If
                End If
            End With

            item = Me.txtIssueNo
            With item
                If item.Editable Then
                    If String.IsNullOrEmpty(Trim(item.Text)) Then
                        item.Clear()
                    Else
                        item.Text = GetFormattedNumericValue(item.Text, item.MoneyPrecision, item.MaxLength, False)
                    End If
                End If
            End With

        Catch ex As Exception
            'Suppress
        End Try
    End Sub

#End Region 'Field Formatting

End Class

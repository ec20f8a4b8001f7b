Imports System.ComponentModel
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmIssuesInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region " Header validation "

    ''' <summary>
    ''' Resolves the warehouse and fiscal year typed in the header: the warehouse record, its
    ''' parameters for that year and the year's FY control record. A warehouse whose parameters
    ''' fail the check is replaced by the user's warehouse.
    ''' </summary>
    Private Sub HandleWarehouseValidation(ByVal sender As Object, ByVal e As EventArgs)
        Dim okColor As Color = Color.Blue
        Dim badColor As Color = Color.Maroon
        Dim whNo As String = Trim(txtWH.Text)
        Dim fy As String = Trim(txtFY.Text)

        ' An empty warehouse number clears the warehouse and its parameter record, but CurrFY,
        ' CurrFYControlRecord and the site records keep their previous values, because the method
        ' exits before the year and site steps.
        If String.IsNullOrEmpty(whNo) Then
            With lblWHName
                .ForeColor = badColor
                .Text = "<WH NOT DEFINED>"
                .Tag = Nothing
            End With
            CurrWH = Nothing
            CurrWHParmRecord = Nothing
            Exit Sub
        End If
        ' An empty year is taken from the global fiscal year and written back to the box so later
        ' reads see it; if there is no global year, fy stays empty and the year records are
        ' cleared further down.
        If String.IsNullOrEmpty(fy) AndAlso __GlobalFY IsNot Nothing Then
            fy = __GlobalFY.FY
            txtFY.Text = fy
        End If

        ' The same warehouse and year are not fetched again.
        If CurrWH IsNot Nothing AndAlso CurrWH.WhNo = whNo AndAlso CurrFY IsNot Nothing AndAlso CurrFY.FY = getFullYear(fy) AndAlso CurrWHParmRecord IsNot Nothing Then Exit Sub

        ' The warehouse parameters are checked before the warehouse record is read, so a warehouse
        ' that fails the check never becomes CurrWH.
        Dim validationResult As MasterfileBroker.ValidateWHParmsResult = MasterfileBroker.GetWHParmsValidationResult(sender, e, whNo)
        ' A missing result counts as a failure, the same as a result with invalid parameters.
        If validationResult Is Nothing OrElse Not validationResult.IsAllValid Then
            MasterfileBroker.ShowWHParmsValidationDialog(sender, e, validationResult)
            ' The recursion runs at most once, because the second call uses the user's own
            ' warehouse number, so this inequality is False there even if that warehouse also
            ' fails.
            If __GlobalWarehouse IsNot Nothing AndAlso __GlobalWarehouse.WhNo <> whNo Then
                txtWH.Text = __GlobalWarehouse.WhNo
                HandleWarehouseValidation(sender, e)
            End If
            ' When no switch happens, CurrWH, the label and the year records keep whatever they
            ' held before this call.
            Exit Sub
        End If

        Dim whRecord As MasterfileBroker.WAREHOUSERecord = TryCast(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, whNo)), MasterfileBroker.WAREHOUSERecord)
        ' A warehouse that passed the parameter check but has no record is shown as not defined,
        ' the same as an empty number.
        If whRecord Is Nothing Then
            With lblWHName
                .ForeColor = badColor
                .Text = "<WH NOT DEFINED>"
                .Tag = Nothing
            End With
            CurrWH = Nothing
            CurrWHParmRecord = Nothing
            Exit Sub
        End If

        ' CurrWH is set even for an inaccessible warehouse, and the label's Tag holds the record
        ' in both branches, so a Nothing Tag only means "not defined".
        CurrWH = whRecord
        ' IsAccessible is set to True only here; for an inaccessible warehouse it keeps whatever
        ' value the record arrived with.
        If GlobalServerCalls.IsWarehouseAccessible(whRecord.WhNo) Then
            whRecord.IsAccessible = True
            With lblWHName
                .ForeColor = okColor
                .Text = Trim(CType(whRecord.Value, STRSYS.WAREHOUSE).NameAbbr)
                .Tag = whRecord
            End With
        Else
            With lblWHName
                .ForeColor = badColor
                .Text = "<INACCESSIBLE>"
                .Tag = whRecord
            End With
        End If

        If Not String.IsNullOrEmpty(fy) Then
            ' CurrFY holds getFullYear(fy), which is what the cache check above compares against,
            ' while the FY control and parameter reads below are passed fy as typed.
            CurrFY = New MasterfileBroker.FiscalYear(whNo, getFullYear(fy))
            CurrFY.IsAccessible = GlobalServerCalls.IsFYAccessible(fy)
            CurrFYControlRecord = TryCast(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                    New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(__GlobalDistrict.DistNo, whNo, fy)), MasterfileBroker.FY_CONTROLRecord)
            Dim parmRecord As MasterfileRecordBase = MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                    New MasterfileBroker.MasterfileGetParms.STORES_SYSTEMGetParms(__GlobalDistrict.DistNo, whNo, fy))
            ' The parameter record is rebuilt as a STORES_SYSTEMRecord from its Value so its typed
            ' properties, such as OneAccountPerIssue and RestrictedLevel, can be read; a missing
            ' record leaves CurrWHParmRecord as Nothing.
            CurrWHParmRecord = If(parmRecord Is Nothing, Nothing, New MasterfileBroker.STORES_SYSTEMRecord(parmRecord.Value))
        Else
            ' Without a year, none of the year-dependent records can be read, so all three are
            ' dropped.
            CurrFY = Nothing
            CurrFYControlRecord = Nothing
            CurrWHParmRecord = Nothing
        End If

        ' The warehouse site parameters depend on the warehouse and year.
        HandleSiteValidation(sender, e)
    End Sub

    ''' <summary>
    ''' Resolves the site chosen in the combo and the warehouse site parameters of the current
    ''' warehouse and year for it.
    ''' </summary>
    Private Sub HandleSiteValidation(ByVal sender As Object, ByVal e As EventArgs)
        Dim siteNo As String = GetSelectedSiteNumber()
        ' With no site chosen, both site records are cleared, and the stock site record is left as
        ' it was.
        If String.IsNullOrEmpty(Trim(siteNo)) Then
            CurrSite = Nothing
            CurrWHSiteParmRecord = Nothing
            Exit Sub
        End If

        Dim siteRec As MasterfileBroker.SITERecord = Nothing
        ' The cached accessible sites are tried first; only a site missing from them is fetched
        ' from the server, with Nothing passed for a warehouse or year that is not set.
        If __GlobalAccessibleSitesDictionary IsNot Nothing AndAlso __GlobalAccessibleSitesDictionary.ContainsKey(siteNo) Then
            siteRec = __GlobalAccessibleSitesDictionary(siteNo)
        Else
            siteRec = GlobalServerCalls.GetSiteRecord(If(CurrWH Is Nothing, Nothing, CurrWH.Key), If(CurrFY Is Nothing, Nothing, CurrFY.FY), siteNo)
        End If
        CurrSite = siteRec

        ' The warehouse site parameters are keyed by warehouse, full year and site, so both header
        ' records must be present.
        If CurrWH IsNot Nothing AndAlso CurrFY IsNot Nothing Then
            CurrWHSiteParmRecord = TryCast(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                    New MasterfileBroker.MasterfileGetParms.WHOUSE_SITEGetParms(__GlobalDistrict.DistNo, CurrWH.WhNo, CurrFY.FY, siteNo)), MasterfileBroker.WHOUSE_SITERecord)
        Else
            CurrWHSiteParmRecord = Nothing
        End If

        ' A stock item already entered gets the stock site parameters of the new site.
        If CurrStockItem IsNot Nothing Then UpdateStockSiteParmRecord()
    End Sub

#End Region

#Region " Item validation "

    ''' <summary>
    ''' Pads the stock number with zeros to its full length.
    ''' </summary>
    Private Sub HandleStockValidating(ByVal sender As Object, ByVal e As CancelEventArgs)
        With txtStockNo
            ' Only an editable box is padded, and text that is not numeric is left as typed so the
            ' stock lookup reports it; for example "123" becomes a six-digit number, the same
            ' length the lookup callback produces.
            If Not .Editable Then Exit Sub
            Dim stockNumber As String = Trim(.Text)
            If String.IsNullOrEmpty(stockNumber) Then Exit Sub
            If Not IsNumeric(stockNumber) Then Exit Sub
            .Text = GetFormattedNumericValue(stockNumber, 0, 6, False)
        End With
    End Sub

    ''' <summary>
    ''' Reads the stock item typed in txtStockNo for the current warehouse and year, with its
    ''' quantities, and shows its description, unit of issue, price and stock on hand.
    ''' </summary>
    Private Sub HandleStockValidation(ByVal sender As Object, ByVal e As EventArgs)
        Dim okColor As Color = Color.Blue
        Dim badColor As Color = Color.Maroon
        Dim stockNumber As String = Trim(txtStockNo.Text)

        ' The same number that is already loaded is not read again; this also keeps a deactivated
        ' item loaded when its number is re-entered.
        If CurrStockItem IsNot Nothing AndAlso CurrStockItem.SkNo = stockNumber Then Exit Sub
        ' Clearing first means that every early exit below, except the deactivated case, leaves no
        ' stock item loaded.
        ClearStockItemDisplay()
        If String.IsNullOrEmpty(stockNumber) Then Exit Sub
        If CurrWH Is Nothing OrElse CurrFY Is Nothing Then
            DisplayStatus("Please enter a valid warehouse and fiscal year first")
            Exit Sub
        End If

        Dim stockRecord As MasterfileBroker.STOCKRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy,
                New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, CurrWH.WhNo, CurrFY.FY, stockNumber))
        If stockRecord Is Nothing Then
            With lblStockDesc
                .ForeColor = badColor
                .Text = "<STOCK ITEM NOT DEFINED>"
                .Tag = Nothing
            End With
            DisplayStatus("Invalid stock item")
            Exit Sub
        End If

        ' A deactivated item is kept as CurrStockItem without quantities or site parameters, so
        ' ValidateIssueItemInfo can reject it with its own message.
        If stockRecord.Deactivated Then
            With lblStockDesc
                .ForeColor = badColor
                .Text = Trim(stockRecord.Description)
                .Tag = Nothing
            End With
            CurrStockItem = stockRecord
            DisplayStatus("Stock item deactivated")
            Exit Sub
        End If

        ' The default of True lets the item through whenever controlled entry is off.
        Dim stockAccessAllowed As Boolean = True
        Try
            ' The stock security check runs only when controlled entry is on for issues.
            If UserSecurityManager.USERSEC_STRSLCTL.ControlledEntryInISUPDT Then
                Dim securityRequest As New GlobalServerCalls.ValidateStockSecurityRequestBuffer(__GlobalDistrict.DistNo, stockRecord.WhNo, getFullYear(stockRecord.YrNo), stockRecord.SkNo, GetSelectedSiteNumber(), CallingContext)
                stockAccessAllowed = GlobalServerCalls.ValidateStockSecurity(EntryPoint._MySocketProxy, securityRequest).IsValid
            End If
        Catch ex As Exception
            ' Any failure of the security call counts as a refusal.
            stockAccessAllowed = False
        End Try
        ' CurrStockItem stays Nothing on this path, so adding the line fails with the "valid stock
        ' number" message.
        If Not stockAccessAllowed Then
            With lblStockDesc
                .ForeColor = badColor
                .Text = Trim(stockRecord.Description)
                .Tag = Nothing
            End With
            DisplayStatus("Stock lookup rules in effect for this stock item are restricting you from issuing it.")
            Exit Sub
        End If

        Dim quantityParms As New MasterfileBroker.StockQuantityGetParms(__GlobalDistrict.DistNo, stockRecord.WhNo, stockRecord.SkNo, getFullYear(stockRecord.YrNo), "0000", True)
        stockRecord.StockQuantityInfo = MasterfileBroker.GetStockQuantityInfo(EntryPoint._MySocketProxy, quantityParms)
        ' CurrStockItem is set before UpdateStockSiteParmRecord because that method reads it and
        ' returns Nothing without it.
        CurrStockItem = stockRecord
        UpdateStockSiteParmRecord()
        ' With a stock item loaded, the item account is entered when the warehouse allows several
        ' accounts per issue; otherwise it mirrors the header account.
        If CurrWHParmRecord IsNot Nothing Then
            ' Without a warehouse parameter record, the account box and its lookup button keep
            ' their previous state.
            btnIACLU.Enabled = Not CurrWHParmRecord.OneAccountPerIssue
            acctIAC.Editable = btnIACLU.Enabled
            If CurrWHParmRecord.OneAccountPerIssue Then acctIAC.ClipText = acctHAC.ClipText
        End If

        With lblStockDesc
            .ForeColor = okColor
            .Text = Trim(stockRecord.Description)
            .Tag = stockRecord
        End With
        lblUOI.Text = Trim(stockRecord.UnitOfIssue)
        lblCUP.Text = FormatNumericString(stockRecord.CUP, "#0.0000")
        If stockRecord.StockQuantityInfo IsNot Nothing Then
            ' Stock on hand is shown with two decimals when __IsQDBI is set and none otherwise, in
            ' a width of 9.
            lblBeforeSoH.Text = GetFormattedNumericValue(stockRecord.StockQuantityInfo.StockOnHand, CInt(IIf(__IsQDBI, 2, 0)), 9, True)
        End If
        tsbInspectStock.Enabled = True
        tsbTrackStock.Enabled = True
        DisplayStatus(Nothing)
        ' Recomputes the net cost and the stock on hand after the issue for any quantity typed
        ' before the item was loaded.
        HandleQtyIssuedValidated(txtQtyIssued, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The stock site parameters of the current stock item at the chosen site.
    ''' </summary>
    Private Sub UpdateStockSiteParmRecord()
        Dim siteNo As String = GetSelectedSiteNumber()
        ' Any missing key part clears the record instead of reading with a partial key.
        If CurrStockItem Is Nothing OrElse CurrWH Is Nothing OrElse CurrFY Is Nothing OrElse String.IsNullOrEmpty(Trim(siteNo)) Then
            CurrStockSiteParmRecord = Nothing
            Exit Sub
        End If
        CurrStockSiteParmRecord = TryCast(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy,
                New MasterfileBroker.MasterfileGetParms.STOCK_SITEGetParms(__GlobalDistrict.DistNo, CurrWH.WhNo, CurrFY.FY, CurrStockItem.SkNo, siteNo)), MasterfileBroker.STOCK_SITERecord)
    End Sub

    Private Sub ClearStockItemDisplay()
        ' Only the values are cleared; the description label keeps its last colour until the next
        ' item sets it.
        CurrStockItem = Nothing
        CurrStockSiteParmRecord = Nothing
        lblStockDesc.Text = Nothing
        lblStockDesc.Tag = Nothing
        lblUOI.Text = Nothing
        lblCUP.Text = Nothing
        lblBeforeSoH.Text = Nothing
        lblAfterSoH.Text = Nothing
        lblNetCost.Text = Nothing
        tsbInspectStock.Enabled = False
        tsbTrackStock.Enabled = False
    End Sub

    ''' <summary>
    ''' Formats the quantity issued and shows the line's net cost (quantity x current unit price)
    ''' and the stock on hand after the issue.
    ''' </summary>
    Private Sub HandleQtyIssuedValidated(ByVal sender As Object, ByVal e As EventArgs)
        ' An empty or unparsable quantity counts as 0, and unparsable text is left in the box
        ' unformatted.
        Dim qtyIssued As Double = 0
        If Not String.IsNullOrEmpty(Trim(txtQtyIssued.Text)) Then
            If Double.TryParse(txtQtyIssued.Text, qtyIssued) Then
                txtQtyIssued.Text = GetFormattedNumericValue(qtyIssued, CInt(IIf(__IsQDBI, 2, 0)), txtQtyIssued.MaxLength, True)
            End If
        End If
        If CurrStockItem Is Nothing Then
            lblNetCost.Text = Nothing
            lblAfterSoH.Text = Nothing
            Exit Sub
        End If
        ' For example, 3 units at a unit price of 1.2345 give 3.7035, which is shown as 3.70.
        lblNetCost.Text = FormatNumericString(Math.Round(qtyIssued * CurrStockItem.CUP, 2), "#,##0.00")
        If CurrStockItem.StockQuantityInfo IsNot Nothing Then
            ' The result can be negative; for example, 5 on hand with 8 issued shows -3.
            lblAfterSoH.Text = GetFormattedNumericValue(CurrStockItem.StockQuantityInfo.StockOnHand - qtyIssued, CInt(IIf(__IsQDBI, 2, 0)), 9, True)
        End If
    End Sub

    ''' <summary>
    ''' Checks the item line being added: stock item, quantity, stock on hand and account.
    ''' </summary>
    Private Function ValidateIssueItemInfo(ByVal sender As Object, ByVal e As EventArgs) As Boolean
        ' The checks run in a fixed order, and the first failure sets the message and focus and
        ' stops.
        If CurrWH Is Nothing OrElse CurrFY Is Nothing Then
            DisplayStatus("Please enter a valid warehouse and fiscal year")
            txtWH.Focus()
            Return False
        End If
        ' An item loaded for a number other than the one now in the box is rejected, so stale
        ' lookups cannot be added.
        If CurrStockItem Is Nothing OrElse CurrStockItem.SkNo <> Trim(txtStockNo.Text) Then
            DisplayStatus("Please enter a valid stock number")
            txtStockNo.Focus()
            Return False
        End If
        If CurrStockItem.Deactivated Then
            DisplayStatus("This stock item is deactivated. It can't be issued")
            txtStockNo.Focus()
            Return False
        End If

        Dim qtyIssued As Double = 0
        Dim qtyBackIssued As Double = 0
        ' A quantity that fails to parse stays 0, so it falls into the "enter the quantity" check
        ' unless a back-issue quantity was given.
        Double.TryParse(txtQtyIssued.Text, qtyIssued)
        If txtQtyBI.Editable Then Double.TryParse(txtQtyBI.Text, qtyBackIssued)
        If qtyIssued < 0 OrElse qtyBackIssued < 0 Then
            DisplayStatus("Quantities can't be negative")
            txtQtyIssued.Focus()
            Return False
        End If
        If qtyIssued = 0 AndAlso qtyBackIssued = 0 Then
            DisplayStatus("Please enter the quantity issued")
            txtQtyIssued.Focus()
            Return False
        End If

        ' Only the issued quantity is compared with stock on hand, and the check is skipped when
        ' no quantity info was read; any processing setting other than hard or soft error lets the
        ' line through.
        If CurrStockItem.StockQuantityInfo IsNot Nothing AndAlso qtyIssued > CurrStockItem.StockQuantityInfo.StockOnHand Then
            Select Case UserSecurityManager.USERSEC_ISUPDT.NegativeOnHandErrorProcessing
                Case UserSecurityManager.ErrorProcessing.HardError
                    DisplayStatus("The quantity issued exceeds the stock on hand")
                    txtQtyIssued.Focus()
                    Return False
                Case UserSecurityManager.ErrorProcessing.SoftError
                    If MsgBox("The quantity issued exceeds the stock on hand. Issue it anyway?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Stock on hand") = MsgBoxResult.No Then
                        txtQtyIssued.Focus()
                        Return False
                    End If
            End Select
        End If

        ' The account class is checked before the budget, and both checks use the item account,
        ' not the header account.
        If Not ValidateAccountClass(sender, e, acctIAC, True, True, True) Then Return False
        If Not ValidateAccountBudget(sender, e, acctIAC, True, True, True) Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Checks an unsaved line of the grid before the issue is saved: stock item, quantity and
    ''' account class. lineNo names the line in the message.
    ''' </summary>
    Private Function ValidateIssueItemInfoInGrid(ByVal sender As Object, ByVal e As EventArgs, ByVal item As MasterfileBroker.ISSUE_ITEMRecord, ByVal lineNo As String) As Boolean
        ' A missing item fails without a message.
        If item Is Nothing Then Return False
        If item.TheStockRecord Is Nothing Then
            DisplayStatus("Line " & lineNo & ": stock item not on file")
            Return False
        End If
        If item.TheStockRecord.Deactivated Then
            DisplayStatus("Line " & lineNo & ": stock item " & item.TheStockRecord.SkNo & " is deactivated")
            Return False
        End If
        ' A line passes if either the net issued or the back-issued quantity is positive.
        If item.NetQtyIssued <= 0 AndAlso item.QtyBackIssued <= 0 Then
            DisplayStatus("Line " & lineNo & ": no quantity issued")
            Return False
        End If
        Dim acctClass As String = Trim(item.UnformattedAcctClass)
        If String.IsNullOrEmpty(acctClass) Then
            DisplayStatus("Line " & lineNo & ": no account class")
            Return False
        End If
        If CurrFY Is Nothing Then
            DisplayStatus("Please enter a valid fiscal year")
            Return False
        End If
        ' The cache key uses the full year, while the server call drops the first two characters
        ' of it; a result fetched from the server is not stored in the dictionary here.
        Dim acctValidationKey As String = TELTANORClass.UserDiNo + CurrFY.FY + acctClass
        Dim validationInfo As GlobalServerCalls.AcctClassValidationInfo
        If AccountValidationConsolidatedDictionary.ContainsKey(acctValidationKey) Then
            validationInfo = AccountValidationConsolidatedDictionary(acctValidationKey).ValidationInfo
        Else
            validationInfo = GlobalServerCalls.ValidateAccountClassNumber(TELTANORClass.UserDiNo, CurrFY.FY.Substring(2), acctClass)
        End If
        ' The line number is put in front of the validation text so the user can find the failing
        ' grid row.
        If Not validationInfo.IsValidAccount Then
            DisplayStatus("Line " & lineNo & ": " & Trim(validationInfo.ToString))
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The stock lookup hands back the chosen item; its number goes into txtStockNo and is
    ''' validated as if typed.
    ''' </summary>
    Private Sub StockItemLookupCallback(ByVal sender As Object, ByVal selectedStockNumbers() As MasterfileBroker.STOCKRecord, ByVal dresult As DialogResult)
        ' Any exception in the callback is swallowed, and the box keeps whatever text it reached.
        Try
            If Not txtStockNo.Editable Then
                MsgBox("The stock number field is not ready to accept input. Please fill out required fields to enable entry of stock numbers", MsgBoxStyle.Critical, "Input locked")
                Exit Sub
            End If
            ' Only the first selected record is used; an empty selection changes nothing.
            If selectedStockNumbers Is Nothing OrElse selectedStockNumbers.Length = 0 OrElse selectedStockNumbers(0) Is Nothing Then Exit Sub
            txtStockNo.Text = GetFixedLengthString(selectedStockNumbers(0).SkNo, 6, "0"c, False)
            Me.BringToFront()
            ' Validation is called directly so the item and its quantities are loaded before focus
            ' moves to the quantity box.
            HandleStockValidation(txtStockNo, EventArgs.Empty)
            txtQtyIssued.Focus()
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class

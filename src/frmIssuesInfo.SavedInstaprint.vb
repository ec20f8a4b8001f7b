Imports System.Linq.Expressions
Imports System.Math
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Forms
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports MasterfileBroker
Imports System.Windows.Forms

Partial Public Class frmIssuesInfo
    Inherits frmMasterfileMaintenanceFormBase


#Region " Instaprint Implementation "

    ''' <summary>
    ''' Builds the fixed-width screen printout, one array element per line, padded to 80 characters.
    ''' approvalStatus must hold at least three entries. In non-Debug builds any failure returns
    ''' Nothing; Debug builds let the exception propagate.
    ''' </summary>
    Private Function GetInstaprintStringArray(ByVal issueNo As String, ByVal issueDate As Date, ByVal approvalStatus() As String) As String()
        Dim ThePrintStringArray As String()
        Dim strPrintString As String
        Dim FontCharLength As Integer = 80, elementIdx As Integer = 0

        ThePrintStringArray = Nothing
'rev 08-10-2010 changes to get rid of debug commands.
#If Not Debug Then
        Try
#End If
        ' Item lines are assigned to this object below rather than to CurrClonedMasterfileRecord.
        Dim StoresIssueData As ISSUERecord = CType(CurrClonedMasterfileRecord.Clone, ISSUERecord)
        ' Exit Function here returns Nothing, since the array has not been started.
        If StoresIssueData Is Nothing Then Exit Function

        strPrintString = "Screen printed: " & System.DateTime.Now.ToLocalTime
        strPrintString = strPrintString.PadRight(FontCharLength, " "c)

        ReDim Preserve ThePrintStringArray(elementIdx)
        ThePrintStringArray(elementIdx) = strPrintString

        elementIdx += 1

        ' Shows "Extend Issue" for every mode other than ADD.
        strPrintString = "Mode: " & IIf(Me.Mode = DATA_FORM_MODE.ADD_MODE, "Add Issue", "Extend Issue")
        strPrintString = strPrintString.PadRight(FontCharLength, " "c)

        ReDim Preserve ThePrintStringArray(elementIdx)
        ThePrintStringArray(elementIdx) = strPrintString

        elementIdx += 1

        strPrintString = "Dist: "
        ' PadLeft never truncates, so a longer value widens the line; the PadRight to 80 does not
        ' trim it back.
        strPrintString &= StoresIssueData.DiNo.PadLeft(2, "0"c)
        strPrintString = String.Concat(strPrintString, " FY: ", StoresIssueData.YrNo.PadLeft(2, "0"c))
        strPrintString = String.Concat(strPrintString, " WH: ", StoresIssueData.whNo.PadLeft(2, "0"c))
        strPrintString = String.Concat(strPrintString, " Site: ", StoresIssueData.siteNo.PadLeft(4, "0"c))
        strPrintString = String.Concat(strPrintString, " Issue: ", issueNo.PadLeft(6, "0"c))
        strPrintString = String.Concat(strPrintString, " Date: ", GetDateInStandardTELTANORFomat(issueDate))
        strPrintString = String.Concat(strPrintString, " App 1:", approvalStatus(0), " 2:", approvalStatus(1), " 3:", approvalStatus(2))
        strPrintString = strPrintString.PadRight(FontCharLength, " "c)

        ReDim Preserve ThePrintStringArray(elementIdx)
        ThePrintStringArray(elementIdx) = strPrintString

        elementIdx += 1

        strPrintString = String.Concat("Site: ", StoresIssueData.siteNo.PadLeft(4, "0"c))

        Dim theSiteName As String = "<Not on File>"
        If StoresIssueData.TheSiteRecord IsNot Nothing Then
            theSiteName = Trim(StoresIssueData.TheSiteRecord.Name)
        Else
            If Me.Mode = DATA_FORM_MODE.ADD_MODE Then
                ' The combo text has the form "NNNN - Name". Skipping the hyphen and the space
                ' after it leaves the name, so "0012 - Central" gives "Central".
                theSiteName = cmbSite.Text
                If Not String.IsNullOrEmpty(theSiteName) Then
                    Dim tempPos As Integer = theSiteName.IndexOf("-")
                    If tempPos >= 0 Then theSiteName = Trim(theSiteName.Substring(tempPos + 2))
                End If
            End If
        End If
        ' Padding the site name to 30 keeps "Desc:" in the same column for short names.
        strPrintString = String.Concat(strPrintString, " ", theSiteName.PadRight(30, " "c))
        strPrintString = String.Concat(strPrintString, " Desc: ", Trim(StoresIssueData.Desc))
        strPrintString = strPrintString.PadRight(FontCharLength, " "c)

        ReDim Preserve ThePrintStringArray(elementIdx)
        ThePrintStringArray(elementIdx) = strPrintString

        elementIdx += 1

        'Include the items already on file along with the newly entered ones.
        If Me.Mode <> DATA_FORM_MODE.ADD_MODE Then
            ' In extend mode the printout lists the lines already saved first, then the newly
            ' entered ones.
            Dim savedItems As ISSUE_ITEMRecord() = CurrMFRecord.ItemRecords
            Dim newItems As ISSUE_ITEMRecord() = CType(CurrClonedMasterfileRecord, ISSUERecord).ItemRecords
            Dim allItems As ISSUE_ITEMRecord() = Nothing
            If savedItems IsNot Nothing AndAlso newItems IsNot Nothing Then
                ReDim allItems(savedItems.Length + newItems.Length - 1)
                Array.Copy(savedItems, allItems, savedItems.Length)
                Array.Copy(newItems, 0, allItems, savedItems.Length, newItems.Length)
                StoresIssueData.ItemRecords = allItems
            ElseIf savedItems IsNot Nothing Then
                StoresIssueData.ItemRecords = savedItems
            Else
                StoresIssueData.ItemRecords = newItems
            End If
        Else
            StoresIssueData.ItemRecords = CType(CurrClonedMasterfileRecord, ISSUERecord).ItemRecords
        End If

        ' With no item lines the result holds only the four header lines.
        If StoresIssueData.ItemRecords Is Nothing Then Return ThePrintStringArray

        Dim ItemSep As String, GrdDashLn As String
        Dim GrdColValueText() As String
        Dim GrdColJustificationPaddingLength As Integer()
        Dim SummaryGrdColPadLengths As Integer()
        Dim SubSummaryGrdColHeaderText As String()

        Dim TotalAmountLabel As String = "ISSUE TOTAL:"

        ' These widths pair by index with SubSummaryGrdColHeaderText: blank, short description,
        ' surcharge label, surcharge value, BI label, back-issued quantity.
        SummaryGrdColPadLengths = {7, 34, 7, 13, 4, 9}
        SubSummaryGrdColHeaderText = {String.Empty, String.Empty, "Surchg:", String.Empty, "BI:", String.Empty}

        ' The label is right-aligned in 58 characters and the amount in the next 16, so the amount
        ' sits under the cost column.
        Dim TotalAmountTextPaddingLengths As Integer() = {58, 16, 8}
        Dim RecapLabels As String() = {"Account recap:", "Ac#", Trim(__GlobalDistrict.Value.AcctTitle)}

        ' The recap heading widths sum to 80. In the detail rows the line number is right-aligned
        ' in 25 characters, followed by 2 blanks and the account in 53.
        Dim RecapLabelPaddings As Integer() = {21, 6, 53}
        Dim RecapDetailValues As String() = {String.Empty, String.Empty, String.Empty}
        Dim RecapDetailPaddings As Integer() = {25, 2, 53}

        Dim TotalsDetailValues As String() = {TotalAmountLabel, String.Empty, String.Empty}

        ItemSep = Space(3)
        GrdDashLn = New String("-"c, FontCharLength)

        ' Header widths 4+6+8+8+10+10+10+3 = 59, plus seven 3-space separators, make exactly 80
        ' characters. Data rows also append a separator after the last column, so they run to 83.
        GrdColValueText =
              {"Ln#", "Stock#", "Wh Loc", "Unit/Iss", "Qty", "Price", "Cost", "Ac#"
              }
        GrdColJustificationPaddingLength =
              {4, 6, 8, 8, 10, 10, 10, 3
              }

        'Put a dash line before the headers.
        strPrintString = GrdDashLn
        ReDim Preserve ThePrintStringArray(elementIdx)
        ThePrintStringArray(elementIdx) = strPrintString
        elementIdx += 1

        strPrintString = String.Empty
        Dim colIdx As Integer = 0
        For Each headerValue In GrdColValueText
            ' The first four columns are text and left-aligned. The rest are numbers and
            ' right-aligned.
            If colIdx < 4 Then
                strPrintString &= GrdColValueText(colIdx).PadRight(GrdColJustificationPaddingLength(colIdx), " "c)
            Else
                strPrintString &= GrdColValueText(colIdx).PadLeft(GrdColJustificationPaddingLength(colIdx), " "c)
            End If

            'Put the separator in all but the last column.
            If colIdx < GrdColValueText.Length - 1 Then strPrintString &= ItemSep

            colIdx += 1
        Next

        'Add the formatted line to the array.
        ReDim Preserve ThePrintStringArray(elementIdx)
        ThePrintStringArray(elementIdx) = strPrintString
        elementIdx += 1

        'Put a dash line before the data entries.
        strPrintString = GrdDashLn
        ReDim Preserve ThePrintStringArray(elementIdx)
        ThePrintStringArray(elementIdx) = strPrintString
        elementIdx += 1

        Dim ITEM_ISSUERecord As ISSUE_ITEMRecord
        colIdx = 0
        strPrintString = String.Empty
        Dim varPrintString As String
        Dim acctListing As String() = Nothing
        Dim runningTotal As Decimal = 0
        Dim tempCounter As Integer, arrayLength As Integer, pos As Integer

        For Each ITEM_ISSUERecord In StoresIssueData.ItemRecords
            strPrintString = String.Concat(ITEM_ISSUERecord.LineNo.PadRight(GrdColJustificationPaddingLength(0), " "c), ItemSep)
            strPrintString = String.Concat(strPrintString, ITEM_ISSUERecord.SkNo.PadLeft(GrdColJustificationPaddingLength(1), " "c), ItemSep)

            ' The location defaults to blanks so columns stay aligned when the stock lookup fails
            ' or throws; the Catch below lets the line still print.
            Dim STKRecord As STOCKRecord, varItemWhLocation As String = String.Concat(Space(GrdColJustificationPaddingLength(2)), ItemSep)
            Dim theAcctClass As String
            SubSummaryGrdColHeaderText(1) = String.Empty
            Try
                ' colIdx is reused here as the position in ItemRecords and advances in step with
                ' the For Each. It was reset to 0 above and is reset again before the recap loop,
                ' which uses it as a column index.
                STKRecord = StoresIssueData.ItemRecords(colIdx).TheStockRecord
                colIdx += 1
                If STKRecord Is Nothing Then
                    'calling to get STOCK record
                    STKRecord = GetStockRecord(EntryPoint._MySocketProxy, New MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, ITEM_ISSUERecord.WhNo, _
                                                                                                  ITEM_ISSUERecord.YrNo,
                                                                                                  ITEM_ISSUERecord.SkNo))
                End If

                If STKRecord IsNot Nothing Then
                    varItemWhLocation = If(Not String.IsNullOrEmpty(STKRecord.WHLocatorPrimary), _
                                           STKRecord.WHLocatorPrimary.PadRight(GrdColJustificationPaddingLength(2), " "c) & ItemSep, _
                                           Space(GrdColJustificationPaddingLength(2)) & ItemSep)
                    SubSummaryGrdColHeaderText(1) = Trim(STKRecord.ShortDesc)
                    If String.IsNullOrEmpty(ITEM_ISSUERecord.UnitOfIssue) Then ITEM_ISSUERecord.UnitOfIssue = STKRecord.unitOfIssue
                End If
            Catch ex As Exception
            End Try
            strPrintString &= varItemWhLocation
            'CHG 02-03-2010 changes to support stock number size change
            If Not String.IsNullOrEmpty(ITEM_ISSUERecord.UnitOfIssue) Then strPrintString = String.Concat(strPrintString, ITEM_ISSUERecord.UnitOfIssue.PadRight(GrdColJustificationPaddingLength(3), " "c), ItemSep) _
            Else strPrintString = String.Concat(strPrintString, Space(GrdColJustificationPaddingLength(3)), ItemSep)

            varPrintString = GetFormattedNumericValue(ITEM_ISSUERecord.OrderAmt, __DecPrec, 9, True)
            strPrintString = String.Concat(strPrintString, varPrintString.PadLeft(GrdColJustificationPaddingLength(4), " "c), ItemSep)

            varPrintString = FormatNumericString(ITEM_ISSUERecord.UnitPrice, "#0.0000")
            strPrintString = String.Concat(strPrintString, varPrintString.PadLeft(GrdColJustificationPaddingLength(5), " "c), ItemSep)

            runningTotal += ITEM_ISSUERecord.TotalCost

            varPrintString = FormatNumericString(ITEM_ISSUERecord.TotalCost, "#,##0.00")
            strPrintString = String.Concat(strPrintString, varPrintString.PadLeft(GrdColJustificationPaddingLength(6), " "c), ItemSep)

            'CHG 07-02-09
            arrayLength = 0
            If acctListing IsNot Nothing Then arrayLength = acctListing.Length
            tempCounter = 0
            ' acctListing holds each distinct formatted account class once, in first-seen order.
            ' The Ac# column prints the 1-based position in that list, the same numbering the
            ' recap prints. Accounts A, B, A print as 1, 2, 1, and the recap shows "1. A" and "2.
            ' B".
            theAcctClass = acctIAC.FormatAcct(ITEM_ISSUERecord.AcctClass)
            If acctListing Is Nothing OrElse Array.IndexOf(acctListing, theAcctClass) < 0 Then
                ReDim Preserve acctListing(arrayLength)
                acctListing(arrayLength) = theAcctClass
                tempCounter = arrayLength + 1
            Else
                pos = Array.IndexOf(acctListing, theAcctClass)
                tempCounter = pos + 1
            End If
            strPrintString = String.Concat(strPrintString, tempCounter.ToString.PadLeft(GrdColJustificationPaddingLength(7), " "c), ItemSep)

            ' The embedded vbCrLf makes each item's array element print as two physical lines: the
            ' detail columns, then the description/surcharge/back-issue line.
            strPrintString &= vbCrLf
            SubSummaryGrdColHeaderText(3) = FormatNumericString(ITEM_ISSUERecord.Surcharge, "#0.0000")
            SubSummaryGrdColHeaderText(5) = GetFormattedNumericValue(ITEM_ISSUERecord.QtyBackIssued, __DecPrec, 9, True)

            Dim summaryColCounter As Integer = 0, varSummaryDetail As String
            For Each sumVal In SubSummaryGrdColHeaderText
                varSummaryDetail = sumVal
                ' Slots 3 and up are right-aligned. Slot 3 is the surcharge value. Slots 4 and 5
                ' are the "BI:" label and the back-issued quantity, and both are blanked when
                ' QtyBackIssued is zero. Slot 2, the "Surchg:" label, is likewise blanked when
                ' Surcharge is zero, so a zero value prints neither label nor number.
                If summaryColCounter >= 3 Then
                    If summaryColCounter = 3 Then
                        'Surcharge
                        If ITEM_ISSUERecord.Surcharge = 0 Then
                            ' A padded blank rather than an empty string keeps the following
                            ' columns in place.
                            varSummaryDetail = Space(1).PadLeft(SummaryGrdColPadLengths(summaryColCounter), " "c)
                        Else
                            varSummaryDetail = sumVal.PadLeft(SummaryGrdColPadLengths(summaryColCounter), " "c)
                        End If
                    Else
                        'BI
                        If ITEM_ISSUERecord.QtyBackIssued = 0 Then
                            varSummaryDetail = Space(1).PadLeft(SummaryGrdColPadLengths(summaryColCounter), " "c)
                        Else
                            varSummaryDetail = sumVal.PadLeft(SummaryGrdColPadLengths(summaryColCounter), " "c)
                        End If
                    End If
                ElseIf summaryColCounter < 2 Then
                    varSummaryDetail = sumVal.PadRight(SummaryGrdColPadLengths(summaryColCounter), " "c)
                Else
                    If ITEM_ISSUERecord.Surcharge = 0 Then
                        'allow 1 space before total
                        varSummaryDetail = Space(1).PadRight(SummaryGrdColPadLengths(summaryColCounter), " "c)
                    Else
                        varSummaryDetail = sumVal.PadRight(SummaryGrdColPadLengths(summaryColCounter), " "c)
                    End If
                End If
                summaryColCounter += 1
                strPrintString &= varSummaryDetail
            Next
            ReDim Preserve ThePrintStringArray(elementIdx)
            ThePrintStringArray(elementIdx) = strPrintString

            elementIdx += 1
        Next
        'Providing spaces before the sub total.
        strPrintString = vbCrLf
        ReDim Preserve ThePrintStringArray(elementIdx)
        ThePrintStringArray(elementIdx) = strPrintString
        elementIdx += 1

        colIdx = 0
        strPrintString = String.Empty
        For Each RecapLabel In RecapLabels
            strPrintString = String.Concat(strPrintString, RecapLabel.PadRight(RecapLabelPaddings(colIdx), " "c))
            colIdx += 1
        Next

        ReDim Preserve ThePrintStringArray(elementIdx)
        ThePrintStringArray(elementIdx) = strPrintString

        elementIdx += 1

        ' acctListing stays Nothing when ItemRecords is an empty array. The recap heading is still
        ' printed, just with no account rows.
        If acctListing IsNot Nothing Then
            For iacCounter = 0 To acctListing.Length - 1
                colIdx = 0
                strPrintString = String.Empty
                RecapDetailValues(0) = String.Concat((iacCounter + 1).ToString, ".")
                RecapDetailValues(2) = acctListing(iacCounter)

                For Each varVal In RecapDetailValues
                    If colIdx = 0 Then
                        strPrintString &= varVal.PadLeft(RecapDetailPaddings(colIdx), " "c)
                    Else
                        strPrintString &= varVal.PadRight(RecapDetailPaddings(colIdx), " "c)
                    End If
                    colIdx += 1
                Next

                ReDim Preserve ThePrintStringArray(elementIdx)
                ThePrintStringArray(elementIdx) = strPrintString

                elementIdx += 1
            Next
        End If

        colIdx = 0
        strPrintString = String.Empty

        ' runningTotal is the Decimal sum of TotalCost over every printed line, saved and new.
        TotalsDetailValues(1) = String.Concat("$", FormatNumericString(runningTotal, "#,##0.00"))

        For Each varVal In TotalsDetailValues
            strPrintString &= varVal.PadLeft(TotalAmountTextPaddingLengths(colIdx), " "c)
            colIdx += 1
        Next

        ReDim Preserve ThePrintStringArray(elementIdx)
        ThePrintStringArray(elementIdx) = strPrintString

        elementIdx += 1

#If Not Debug Then
        Catch ex As Exception
            ThePrintStringArray = Nothing
        End Try
#End If

        Return ThePrintStringArray
    End Function

#End Region

#Region " Line Number Resequencing "

    ''' <summary>
    ''' Renumbers only rows not yet on file, using their grid position plus one. Rows already saved
    ''' keep their line numbers.
    ''' </summary>
    Private Sub ReassignLineNumbers(ByVal sender As Object, ByVal e As System.EventArgs)
' rev 08-10-2010 changes to get rid of debug commands.
#If Not Debug Then
        Try
#End If
        Dim gridInstance As TELTANORGridNET = Me.grdSearchResults
        If gridInstance.RowCount < 1 Then
            Exit Sub
        Else
            Dim rowIdx As Integer, item As ISSUE_ITEMRecord, theLineNo As String
            For rowIdx = 0 To gridInstance.RowCount - 1
                item = TryCast(gridInstance.Rows(rowIdx).Tag, ISSUE_ITEMRecord)
                If item IsNot Nothing AndAlso Not item.ItemOnFile Then
                    theLineNo = GetFormattedNumericValue(rowIdx + 1, 0, 4, False)
                    item.LineNo = theLineNo
                    ' Column 7 is where the grid shows the line number; this index must follow the
                    ' grid layout.
                    gridInstance.SetCellValue(7, rowIdx, theLineNo)
                    gridInstance.Rows(rowIdx).Tag = item
                End If
            Next
        End If
#If Not Debug Then
        Catch ex As Exception
        End Try
#End If
    End Sub

#End Region

#Region " Status/Flag Code Dictionaries "

    ''' <summary>
    ''' The three dictionaries must already exist. Add throws on a duplicate key, so calling this
    ''' twice fails. Numeric and letter codes map to the same text, so either form of a code
    ''' resolves.
    ''' </summary>
    Private Sub InitDescriptionDictionaries()
        With _glModeDictionary
            .Add("1", "E (Encumber on entry/Expense when picked)")
            .Add("2", "X (Expense immediately on entry)")
            .Add("E", "E (Encumber on entry/Expense when picked)")
            .Add("X", "X (Expense immediately on entry)")
        End With

        With _statusDictionary
            .Add("E", "Encumbered")
            .Add("X", "Expensed")
            .Add("1", "Encumbered")
            .Add("2", "Expensed")
        End With

        With _acctCtrlDictionary
            .Add("1", "1 (Collapse by acct)")
            .Add("2", "2 (1 acct per issue)")
            .Add("3", "3 (1 acct per item)")
        End With
    End Sub

    ''' <summary>
    ''' An unknown or Nothing code returns Nothing instead of throwing.
    ''' </summary>
    Private Function GetGLModeDescription(ByVal glmode As String) As String
        If glmode Is Nothing Then
            Return Nothing
        ElseIf _glModeDictionary.ContainsKey(glmode) Then
            Return _glModeDictionary(glmode)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Only "Y" is translated, to "P". Any other non-empty flag is shown as is.
    ''' </summary>
    Private Function GetApprovalFlagDisplayString(ByVal flag As String) As String
        If String.IsNullOrEmpty(flag) Then
            Return Nothing
        Else
            'Was just a Y.  If it is something else, leave it alone.
            Return IIf(flag = "Y", "P", flag)
        End If
    End Function

    'Overloaded to allow for explicit account security check.
    Private Function GetApprovalFlagDisplayString(ByVal flag As String, ByVal restricted As Boolean) As String
        If String.IsNullOrEmpty(flag) Then
            Return Nothing
        Else
            Dim checkRestrictedApprovals As Boolean = UserSecurityManager.USERSEC_ISUPDT.CheckApprovalForRestrictedAccounts

            ' when kiosk use the applicable approval privilege from UI to display Pending P
            'they do not have permission to approve this..  but can create a ReqApv
            'but approver permission is set so 
            Dim temp As String = flag
            ' restricted matters only for a "Y" flag. It shows "N" when the account is restricted
            ' and restricted-approval checking is on, otherwise "P".
            If flag = "Y" Then
                If restricted AndAlso checkRestrictedApprovals Then ' user not allowed to approve, show N
                    temp = "N"
                Else
                    temp = "P"       'user allowed to approve, show P
                End If
            End If

            Return temp
        End If
    End Function

    Private Function GetAcctCtrlDescription(ByVal code As String) As String
        If code Is Nothing Then
            Return Nothing
        ElseIf _acctCtrlDictionary.ContainsKey(code) Then
            Return _acctCtrlDictionary(code)
        Else
            Return Nothing
        End If
    End Function

    Private Function GetStatusDescription(ByVal status As String) As String
        If status Is Nothing Then
            Return Nothing
        ElseIf _statusDictionary.ContainsKey(status) Then
            Return _statusDictionary(status)
        Else
            Return Nothing
        End If
    End Function

#End Region

#Region " Line Entry "

    ''' <summary>
    ''' Compares SkNo exactly against every row, saved or new. When no row matches, the function
    ''' falls through to its default of False.
    ''' </summary>
    Private Function CheckDuplicateStockNumber(ByVal skNo As String) As Boolean
        If String.IsNullOrEmpty(skNo) Then
            Return False
        ElseIf Me.grdSearchResults.RowCount < 1 Then
            Return False
        Else
            Dim item As ISSUE_ITEMRecord = Nothing
            For Each row As DataGridViewRow In Me.grdSearchResults.Rows
                item = TryCast(row.Tag, ISSUE_ITEMRecord)
                If item IsNot Nothing AndAlso item.SkNo = skNo Then
                    Return True
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' This methods allows the caller to choose whether the head will be 
    ''' completely enabled/disabled (both keys and non-key values).
    ''' <param name="enable">If True the the fields will be enabled.
    ''' if false however, there is another parameter that determines 
    ''' whether or not the key fields will be disabled.</param>
    ''' <param name="allowEditsToNonKeyValues">When enable if False, this set
    ''' to True allows the Site Name and Issne Date changes.</param>
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub EnableDisableHeaderEntry(ByVal enable As Boolean, ByVal allowEditsToNonKeyValues As Boolean)
        Try
            ' Header fields are changed only in ADD mode; in other modes they keep their current
            ' state.
            If Me.Mode <> DATA_FORM_MODE.ADD_MODE Then Exit Sub

            'Only supporting the NoAuto and Blind.
            txtFY.Editable = enable
            txtFY.TabStop = enable
            txtWH.Editable = enable
            txtWH.TabStop = enable

            cmbSite.Editable = If(enable, True, allowEditsToNonKeyValues)
            cmbSite.TabStop = If(enable, True, allowEditsToNonKeyValues)

            qdtIssueDt.Editable = If(enable OrElse allowEditsToNonKeyValues, IsIssueDateChangeable, False)
            qdtIssueDt.maskedTB.TabStop = If(enable OrElse allowEditsToNonKeyValues, IsIssueDateChangeable, False)

            If AutoNumberingOn Then
                If CurrOdometersProgoptions IsNot Nothing Then
                    ' An auto-numbered issue shows "*AUTO*" and is never editable here. TabStop is
                    ' left as it was in this branch.
                    If CurrOdometersProgoptions.Prog_options(ODP_STORES.ISSUE).AutoNumber Then
                        txtIssueNo.Editable = False
                        txtIssueNo.Text = STR_AUTO
                    Else
                        txtIssueNo.Editable = If(enable, True, allowEditsToNonKeyValues)
                        txtIssueNo.TabStop = If(enable, True, allowEditsToNonKeyValues)
                    End If
                Else
                    txtIssueNo.Editable = If(enable, True, allowEditsToNonKeyValues)
                    txtIssueNo.TabStop = If(enable, True, allowEditsToNonKeyValues)
                End If
            Else
                txtIssueNo.Editable = If(enable, True, allowEditsToNonKeyValues)
                txtIssueNo.TabStop = If(enable, True, allowEditsToNonKeyValues)
            End If

            txtHeaderDesc.Editable = If(enable, True, allowEditsToNonKeyValues)
            txtHeaderDesc.TabStop = If(enable, True, allowEditsToNonKeyValues)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This method when in ADD Mode supports the enable/disable action
    ''' of entering a Stock Number to retrieve. Other code within 
    ''' this class will control the permission to edit or not.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <param name="enable"></param>
    ''' <remarks></remarks>
    Private Sub EnableDisableItemEntry(ByVal sender As Object, ByVal e As System.EventArgs, ByVal enable As Boolean)
        Try
            txtStockNo.Editable = enable
            ' Both lookup controls read back txtStockNo.Editable so all three stay in step.
            btnStockLookup.Enabled = txtStockNo.Editable
            tsmStockLookup.Enabled = txtStockNo.Editable
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " Combo Box Selection "

    ''' <summary>
    ''' This method is meant to aid in the manipulation of the Site Number from the SITEs table in
    ''' instances where the A/P part of the app is used outside of the scope of a normal
    ''' stores environment and the Liaison/AP is not running.
    ''' 
    ''' The cmbSite is used to display the SITE Number from the SITEs table to the user if it is
    ''' associated with the DI/WH in which the Contract Line Item belongs. In this location, the
    ''' Site Number is delivered in the expected form of NNNN - SiteName. This method will
    ''' extract the Site Number from the array and pass back just the Site Number.
    ''' 
    ''' The separator of ' - ' means that after the initial [NNNN], characters number 5,6, and 7 should
    ''' be ' - ' with the remaining character being the SiteName.
    ''' So to extract just the Site Number, extract characters 0 to 3. This method does this.
    ''' 
    ''' </summary>
    ''' <returns>The Site Number as a string in the form of NNNN.
    ''' String.Empty if not successful.</returns>
    ''' <remarks></remarks>
    Private Function GetSelectedSiteNumber() As String
        ' Takes the first four characters of the combo text: "0012 - Central" gives "0012". Text
        ' shorter than four characters throws, is caught, and yields String.Empty.
        Dim selectedSiteNumber As String = String.Empty
        Try
            Dim originalSite As String = cmbSite.Text
            If Not String.IsNullOrEmpty(originalSite) Then selectedSiteNumber = originalSite.Substring(0, 4)
        Catch ex As Exception
        End Try
        Return selectedSiteNumber
    End Function

    ''' <summary>
    ''' This method is meant to aid in the extraction of the Site Name from the SITEs table in
    ''' instances where the A/P part of the app is used outside of the scope of a normal
    ''' stores environment and the Liaison/AP is not running.
    ''' 
    ''' The cmbSite is used to display the SITE Name from the SITEs table to the user if it is
    ''' associated with the DI/WH in which the Contract Line Item belongs. In this location, the
    ''' Site Name is delivered in the expected form of NNNN - SiteName. This method will
    ''' extract the Site Name from the array and pass back just the Site Name.
    ''' 
    ''' The separator of ' - ' means that after the initial [NNNN], characters number 5,6, and 7 should
    ''' be ' - ' with the remaining character being the SiteName.
    ''' So to extract just the Site Name, extract characters 7 to end. This method does this.
    ''' 
    ''' </summary>
    ''' <returns>The Site Name as a string.
    ''' String.Empty if not successful.</returns>
    ''' <remarks></remarks>
    Private Function GetSelectedSiteName() As String
        ' Takes everything from index 7, after "NNNN - ". Text of exactly 7 characters gives an
        ' empty name. Shorter text throws, is caught, and yields String.Empty.
        Dim selectedSiteName As String = String.Empty
        Try
            Dim originalSite As String = cmbSite.Text
            If Not String.IsNullOrEmpty(originalSite) Then selectedSiteName = Trim(originalSite.Substring(7))
        Catch ex As Exception
        End Try
        Return selectedSiteName
    End Function

#End Region

#Region " Accounting "

    ''' <summary>
    ''' Sums TotalCost only over rows not yet on file. An empty grid or any failure returns 0 or the
    ''' partial sum so far.
    ''' </summary>
    Private Function GetEncumberedIssueAmount() As Double
        Dim tempTotal As Double = 0.0
        Try
            Dim qg As TELTANORGridNET = Me.grdSearchResults
            If qg.RowCount < 1 Then Exit Try
            Dim item As ISSUE_ITEMRecord
            For Each row As DataGridViewRow In qg.Rows
                item = TryCast(row.Tag, ISSUE_ITEMRecord)
                If item IsNot Nothing AndAlso Not item.ItemOnFile Then
                    tempTotal += item.TotalCost
                End If
            Next
        Catch ex As Exception
        End Try

        Return tempTotal
    End Function

    Private Function GetEncumberedIssueAmount(ByVal accountClassNumber As String) As Double
        Dim tempTotal As Double = 0.0
        Try
            Dim qg As TELTANORGridNET = Me.grdSearchResults
            If qg.RowCount < 1 Then Exit Try
            Dim item As ISSUE_ITEMRecord
            For Each row As DataGridViewRow In qg.Rows
                item = TryCast(row.Tag, ISSUE_ITEMRecord)
                If item IsNot Nothing AndAlso Not item.ItemOnFile Then
                    ' Both sides are trimmed so padding differences in the account class do not
                    ' exclude a row.
                    If Trim(item.UnformattedAcctClass) = Trim(accountClassNumber) Then tempTotal += item.TotalCost
                End If
            Next
        Catch ex As Exception
        End Try

        Return tempTotal
    End Function

#End Region

    ''' <summary>
    ''' Reuses a receipt entry form already loaded in ADD mode for this record, restoring it if
    ''' minimized. Otherwise it opens a new one. InstaOrderMode is set before the data is shown in
    ''' both paths.
    ''' </summary>
    Private Sub LaunchAddScreen(ByVal theOrderHeaderRecord As STORES_ORDERRecord)

        Dim theOrderLineItemRecord As STORES_ORDR_ITEMRecord

        Dim theReceiptRecord As New STORES_RECEIPTRecord

        theOrderLineItemRecord = frmReceiptsInfo.GenerateNewOrderItem(theOrderHeaderRecord, Nothing, True)

        theReceiptRecord.TheOrderItemRecord = theOrderLineItemRecord

        'Search for the Receipt Info Form to see if it is on.
        'If it is on, use it. If not on, open it.

        Dim theRecipt As frmMasterfileMaintenanceFormBase

        theRecipt = GetMaintenanceScreenLoadedForMasterfile(theReceiptRecord, DATA_FORM_MODE.ADD_MODE)
        Dim theReceiptData As frmReceiptsInfo = Nothing
        If theRecipt IsNot Nothing Then
            If theRecipt.WindowState = FormWindowState.Minimized Then theRecipt.WindowState = FormWindowState.Normal
            theReceiptData = TryCast(theRecipt, frmReceiptsInfo)
            If theReceiptData IsNot Nothing Then
                theReceiptData.InstaOrderMode = True
                theReceiptData.CurrMasterfileRecord = theReceiptRecord
                With theReceiptData
                    .DisplayData()
                    .Focus()
                End With
                ' Leaving here keeps a second receipt form from opening alongside the reused one.
                Exit Sub
            End If
        End If
        theReceiptData = New frmReceiptsInfo(EntryPoint._mainForm, theReceiptRecord)
        theReceiptData.InstaOrderMode = True
        theReceiptData.ShowForm(EntryPoint._mainForm, DATA_FORM_MODE.ADD_MODE)

    End Sub

    Private Sub RemoveLabelBorders()

        'Fix any current border settings that were set at design time.
        Try
            Dim theCntrl As Control
            For Each theCntrl In GroupBox2.Controls
                ' Exact type comparison: controls derived from Label are not changed.
                If theCntrl.GetType Is GetType(Label) Then
                    Dim theLabel As Label
                    theLabel = CType(theCntrl, Label)
                    If theLabel.BorderStyle = BorderStyle.FixedSingle Then
                        theLabel.BorderStyle = BorderStyle.None
                    End If
                End If
            Next
        Catch ex As Exception

        End Try


    End Sub

End Class 'frmISSUESInfo

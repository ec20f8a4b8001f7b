' Builds part of the issue maintenance form: its setup, the account-class handling, and a
' printable text snapshot of the current issue. Fields set up when the form is created hold the
' user's district and fiscal year, the auto-numbering and non-live flags, and a stock lookup
' callback. The master constructor runs the base constructor, then InitializeComponent, then
' control setup, then the startup chores, and then loads the account-class lists into both account
' controls. UpdateAccountClass queues UpdateClipText onto the form's message loop, which formats
' an account and records it in both account combos. GetInstaprintStringArray turns the working
' issue record into an array of report lines, or returns Nothing.
Imports System.Diagnostics.CodeAnalysis
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.WCFServices.Wrappers.MarshallerObjects
Imports TELTANORSystem.TELTANORNetBase.TELTANORStrings

Partial Public Class frmIssuesInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region " Class level fields "
    Private _currOneAccountPerIssue As Boolean = False

    ''' <summary>
    ''' Both values come from the signed-on user and are read once, when the form instance is
    ''' created.
    ''' </summary>
    Private _currDist As String = TELTANORClass.UserDiNo
    Private _currFY As New MasterfileBroker.FiscalYear(TELTANORClass.UserYear)

    ''' <summary>
    ''' Read from the user's security settings when the form instance is created; later changes to
    ''' those settings are not seen here.
    ''' </summary>
    Private _autoNumberingOn As Boolean = UserSecurityManager.USERSEC_ISUPDT.AutoNumbering

    Private _currRunningTotal As Double = 0

    Private _glModeDictionary As New Dictionary(Of String, String)
    Private _statusDictionary As New Dictionary(Of String, String)
    Private _acctCtrlDictionary As New Dictionary(Of String, String)

    Private ShouldUpdateIssueItemsInGrid As Boolean = False
    Private LastUsedDefaultAccountClass As String = String.Empty
    ''' <summary>
    ''' Worked out once for the user's year when the form instance is created.
    ''' </summary>
    Private IsNonLiveMode As Boolean = UserSecurityManager.USERSEC_ISYRXX.IsNonLiveMode(TELTANORClass.UserYear)

    Private ValidatingAccounts As Boolean = False
    Private AccountBalanceDictionary As New Dictionary(Of String, AccountBalanceInformation)
    Private saveInProgress As Boolean = False
    Private buHacct As String = String.Empty
    Private buIacct As String = String.Empty
    Private _issueItemValidating As Boolean = False
    Private validatingInput As Boolean = False
    ''' <summary>
    ''' Created once so every stock lookup dialog opened from this form reports back through
    ''' StockItemLookupCallback.
    ''' </summary>
    Private cb As New dlgStockLookup.StockLookupCallback(AddressOf StockItemLookupCallback)

#End Region

#Region " Class level UI controls (Designer) "

#End Region

    ''' <summary>
    ''' Matches the signature of UpdateClipText so that BeginInvoke can queue it with both
    ''' arguments.
    ''' </summary>
    Private Delegate Sub UpdateAcctClassClipText(ByVal acctClass As TELTANORSystem.GUI.Controls.TELTANORAccountClass, ByVal clipText As String)
    Private Sub UpdateAccountClass(ByVal acctClass As TELTANORSystem.GUI.Controls.TELTANORAccountClass, ByVal clipText As String)
        ' BeginInvoke posts UpdateClipText to this form's message queue and returns at once.
        ' DoEvents then pumps pending messages, which gives the queued update a chance to run
        ' before the caller continues.
        BeginInvoke(New UpdateAcctClassClipText(AddressOf UpdateClipText), acctClass, clipText)
        Application.DoEvents()
    End Sub

    Private Sub UpdateClipText(ByVal acctClass As TELTANORSystem.GUI.Controls.TELTANORAccountClass, ByVal clipText As String)
        Try
            ' FormatAcct turns the raw clip text into the control's display format before focus is
            ' moved.
            acctClass.FormattedText = acctClass.FormatAcct(clipText)
            ' Move the focus out of the clip text, so that the AddAccounttoAccountClass
            'routine does not pick up the GotFocus event from the account class control.
            acctClass.Focus()
            ' Only non-empty accounts are recorded. The same text is added to both the header
            ' combo (acctHAC) and the item combo (acctIAC), so the two lists stay in step. Any
            ' exception is swallowed, so a bad account never interrupts editing.
            If Not String.IsNullOrEmpty(acctClass.ClipText) Then
                Call modGlobal.AddAccountToAccountClassCombo(acctHAC, acctClass.Text, __GlobalDistrict.Value)
                Call modGlobal.AddAccountToAccountClassCombo(acctIAC, acctClass.Text, __GlobalDistrict.Value)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Master constructor for the frmIssuesInfo form, providing control over all configurable params.
    ''' </summary>
    ''' <param name="callingForm">Optional param exposing the calling form, when used makes the calling form modal to this form</param>
    ''' <param name="mfr">Set to reference a issue record for Edit mode, if Nothing or not set New mode is assumed</param>
    ''' <param name="mode">This parameter will define the initial mode of the form</param>
    ''' <remarks>Exposed parameters are used to provide constructor overloads for convenience of the callers</remarks>
    <SuppressMessage("Microsoft.Usage", "CA2214:DoNotCallOverridableMethodsInConstructors")>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase, ByVal mode As TELTANOREnumerations.DATA_FORM_MODE)

        ' The two shorter overloads pass Nothing for mode, which Visual Basic converts to the
        ' enum's zero value.
        MyBase.New(callingForm, mfr, mode)

        ' Must run before any control is touched below, because the controls are created here.
        Call InitializeComponent()

        ' Without the district object, later code such as the account recap title cannot work, so
        ' the user is told and CloseForm is called.
        If __GlobalDistrict Is Nothing Then
            Call MsgBox("Could not obtain GLDSYS.DISTRICT object.", MsgBoxStyle.Critical)
            Call CloseForm()
        End If

        ' Failures in this cosmetic control setup are ignored, so the startup chores and
        ' account-class loading below still run.
        Try
            ' __IsQDBI chooses fractional quantities (TDouble with 2 decimal places) over whole
            ' numbers (TNumeric with 0 places). Both quantity boxes get the same setting, so
            ' issued and back-issued quantities always agree in format.
            If __IsQDBI Then
                With txtQtyIssued
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TDouble
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With
                With txtQtyBI
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TDouble
                    .MoneyPrecision = 2
                    .TextAlign = HorizontalAlignment.Right
                End With
            Else
                With txtQtyIssued
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
                With txtQtyBI
                    .ContentSpec = TELTANOREnumerations.TELTANORTextSpec.TNumeric
                    .MoneyPrecision = 0
                    .TextAlign = HorizontalAlignment.Right
                End With
            End If

            ' collect up items in the header area
            HeaderAreaControls = New Control() {txtFY, txtWH, txtIssueNo, cmbSite, acctHAC}

            ' The icon is converted to a bitmap because the toolbar button takes an Image.
            Dim SelectStockIcon = TELTANORGlobal.GetTELTANORIcon("icoORDERDS24")
            tsbCopyIssueItemLine.Image = SelectStockIcon.ToBitmap

            ' The instaprint button, menu item and settings entries are shown and enabled on this
            ' form.
            tsbInstaPrint.Visible = True
            tsbInstaPrint.Enabled = True

            tsmInstaPrint.Visible = True
            tsmInstaPrint.Enabled = True
            tsmInstaprintSettings.Visible = True
            tsddInstaprintSettings.Visible = True

            tsmStockLookup.Visible = True

        Catch ex As Exception
        End Try

        ' call the common startup chores at this point (NOTE: virtual function call)
        Call PeformStartupChores()

        ' Runs after the startup chores, and any failure is swallowed inside LoadAccountClassMRU.
        Call LoadAccountClassMRU()

        ' Attachments opened from this form are filed under the issue document type.
        _CurrAttachmentDocType = AttachmentDocType.ISSUE
    End Sub

    ''' <summary>
    ''' Fills the header and item account-class controls through InitialLoadOfAccountClass. An
    ''' exception from either call is ignored; if the first call throws, the second one is skipped.
    ''' </summary>
    Private Sub LoadAccountClassMRU()
        Try
            Call InitialLoadOfAccountClass(acctHAC)
            Call InitialLoadOfAccountClass(acctIAC)
        Catch ex As Exception
            'in case crap happens
        End Try
    End Sub

    ''' <summary>
    ''' Overloaded constructor for the frmIssues form.
    ''' </summary>
    ''' <param name="callingForm">Optional param exposing the calling form, when used makes the calling form modal to this form</param>
    ''' <param name="mfr">Set to reference an issue record for Edit mode, if Nothing or not set New mode is assumed</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal callingForm As Form, ByVal mfr As MasterfileRecordBase)
        ' Nothing is passed as the mode, so the base form receives the enum's zero value.
        Me.New(callingForm, mfr, Nothing)
    End Sub

    ''' <summary>
    ''' Overloaded constructor for the frmIssues form, uses Nothing for the calling form reference.
    ''' </summary>
    ''' <param name="mfr">Set to reference an issue record for Edit mode, if Nothing or not set New mode is assumed</param>
    ''' <remarks></remarks>
    <SuppressMessage("Microsoft.Usage", "CA2214:DoNotCallOverridableMethodsInConstructors")>
    Public Sub New(ByVal mfr As MasterfileRecordBase)
        ' call Master constructor
        Me.New(Nothing, mfr, Nothing)
    End Sub

    ''' <summary>
    ''' Returns the instaprint report as an array of text lines, or Nothing when there is no record
    ''' or when any exception occurs, so callers must allow for Nothing. The array grows one slot at
    ''' a time with ReDim Preserve, and strCount always holds the next free index. The header lines
    ''' are padded to 80 columns. Each item takes two printed lines inside one array entry.
    ''' </summary>
    Private Function GetInstaprintStringArray() As String()
        Dim InstaPrintStrings() As String = Nothing

        Try
            ' we need a record to print out
            Dim currISSUERecord As MasterfileBroker.ISSUERecord
            ' The report works on a clone, so reassigning ItemRecords below changes the clone's
            ' property and not CurrClonedMasterfileRecord. If there is no working record, the
            ' exception is caught and the method returns Nothing.
            currISSUERecord = CType(CurrClonedMasterfileRecord.Clone(), MasterfileBroker.ISSUERecord)
            If currISSUERecord Is Nothing Then
                Return InstaPrintStrings
            End If

            ' The report width. PadRight only widens a line; a line longer than 80 characters is
            ' left as is.
            Dim lw As Integer = 80
            Dim strCount As Integer = 0

            ' The print time is taken as local time and formatted with CStr's current-culture
            ' rules.
            Dim instaprintDateTime As String = ("Screen printed: " & CStr(Date.Now.ToLocalTime())).PadRight(lw, " "c)

            ReDim Preserve InstaPrintStrings(strCount)
            InstaPrintStrings(strCount) = instaprintDateTime
            strCount += 1

            ' Any mode other than ADD is printed as "Extend Issue".
            Dim instaprintOperatingMode As String = ("Mode: " & CStr(IIf(Mode = TELTANOREnumerations.DATA_FORM_MODE.ADD, "Add Issue", "Extend Issue"))).PadRight(lw, " "c)

            ReDim Preserve InstaPrintStrings(strCount)
            InstaPrintStrings(strCount) = instaprintOperatingMode
            strCount += 1

            Dim instaprintKeyInfoLine1 As String

            instaprintKeyInfoLine1 = "Dist: "
            ' PadLeft only adds leading zeros and never shortens a value; for example, district
            ' "5" prints as "05".
            instaprintKeyInfoLine1 &= currISSUERecord.DiNo.PadLeft(2, "0"c)

            instaprintKeyInfoLine1 &= " FY: " & currISSUERecord.YrNo.PadLeft(2, "0"c)

            instaprintKeyInfoLine1 &= " WH: " & currISSUERecord.WhNo.PadLeft(2, "0"c)

            instaprintKeyInfoLine1 &= " Site: " & currISSUERecord.SiteNo.PadLeft(4, "0"c)
            ' In ADD mode the record may not yet hold a number, so the text typed in the issue
            ' number box is used instead. An empty box prints as "000000" after padding.
            Dim suggestedIssueNo As String = currISSUERecord.IssueNo
            If Mode = TELTANOREnumerations.DATA_FORM_MODE.ADD Then
                suggestedIssueNo = txtIssueNo.Text
                If String.IsNullOrEmpty(suggestedIssueNo) Then
                    suggestedIssueNo = String.Empty
                End If
            End If
            instaprintKeyInfoLine1 &= " Issue: " & suggestedIssueNo.PadLeft(6, "0"c)

            instaprintKeyInfoLine1 &= " Date: " & GetDateInStandardTELTANORFomat(currISSUERecord.DateStamp)

            ' Prints the first three positions of ApprovalStatus, one for each approval level.
            instaprintKeyInfoLine1 &= " App 1:" & currISSUERecord.ApprovalStatus(0) & _
                          " 2:" & currISSUERecord.ApprovalStatus(1) & " 3:" & currISSUERecord.ApprovalStatus(2)
            instaprintKeyInfoLine1 = instaprintKeyInfoLine1.PadRight(lw, " "c)

            ReDim Preserve InstaPrintStrings(strCount)
            InstaPrintStrings(strCount) = instaprintKeyInfoLine1
            strCount += 1

            Dim instaprintSiteInfoLine As String

            instaprintSiteInfoLine = "Site: " & currISSUERecord.SiteNo.PadLeft(4, "0"c)
            ' "<Not on File>" remains only when no site record is loaded and the form is not in
            ' ADD mode.
            Dim sitename As String = "<Not on File>"
            If currISSUERecord.TheSiteRecord IsNot Nothing Then
                sitename = Trim(currISSUERecord.TheSiteRecord.Name)
            Else
                If Mode = TELTANOREnumerations.DATA_FORM_MODE.ADD Then
                    sitename = cmbSite.Text
                    If Not String.IsNullOrEmpty(sitename) Then
                        ' sitename has the site number dash sitename format
                        ' find the first dash.
                        Dim dashPos As Integer = sitename.IndexOf("-")
                        ' The combo shows "number - name". Substring(dashPos + 2) skips the dash
                        ' and the space after it; for example, "0012 - MAIN" has its dash at index
                        ' 5, so the name starts at index 7 and gives "MAIN".
                        If dashPos >= 0 Then
                            sitename = Trim(sitename.Substring(dashPos + 2))
                        End If
                    End If
                End If
            End If
            ' The site name is padded to 30 so that "Desc:" lines up on every site line.
            instaprintSiteInfoLine &= " " & sitename.PadRight(30, " "c)
            instaprintSiteInfoLine &= " Desc: " & Trim(currISSUERecord.Desc)
            instaprintSiteInfoLine = instaprintSiteInfoLine.PadRight(lw, " "c)

            ReDim Preserve InstaPrintStrings(strCount)
            InstaPrintStrings(strCount) = instaprintSiteInfoLine
            strCount += 1

            Dim instaprintLineLength As Integer = 80

            ' get the issue item records stored with the record
            If Mode <> TELTANOREnumerations.DATA_FORM_MODE.ADD Then
                Dim currentItems = CurrMFRecord.ItemRecords
                Dim itemsFromTheGrid = CType(CurrClonedMasterfileRecord, MasterfileBroker.ISSUERecord).ItemRecords
                Dim allItems As MasterfileBroker.ISSUE_ITEMRecord() = Nothing

                If currentItems IsNot Nothing AndAlso itemsFromTheGrid IsNot Nothing Then
                    ReDim allItems(0 To currentItems.Length + itemsFromTheGrid.Length - 1)
                    Array.Copy(currentItems, allItems, currentItems.Length)
                    Array.Copy(itemsFromTheGrid, 0, allItems, currentItems.Length, itemsFromTheGrid.Length)
                    currISSUERecord.ItemRecords = allItems

                ElseIf currentItems IsNot Nothing Then
                    currISSUERecord.ItemRecords = currentItems
                Else
                    currISSUERecord.ItemRecords = itemsFromTheGrid
                End If
            Else
                ' In ADD mode there are no stored items, so only the grid items are printed.
                currISSUERecord.ItemRecords = CType(CurrClonedMasterfileRecord, MasterfileBroker.ISSUERecord).ItemRecords
            End If
            ' With no items, the report ends after the four header lines.
            If currISSUERecord.ItemRecords Is Nothing Then
                'No items, nothing more to print
            Else
                ' Three spaces separate the columns; an item that is not on file gives up one of
                ' them to a marker.
                Dim paddingLeft As Integer = 3
                Dim lineSpace As String = Space(paddingLeft)

                Dim summaryLine As String = New String("-"c, instaprintLineLength)

                Dim instaprintGridLabels() As String = {"Ln#", "Stock#", "Wh Loc", "Unit/Iss", "Qty", "Price", "Cost", "Ac#"}
                ' The widths match the labels by index. They sum to 59, and adding the 7
                ' three-space gaps gives exactly 80 columns.
                Dim instaprintGridCellWidth() As Integer = {4, 6, 8, 8, 10, 10, 10, 3}
                ' The column widths of each item's second line, by index: blank, description,
                ' surcharge label, surcharge value, back-issue label, and back-issued quantity.
                Dim gridCellSpacing() As Integer = {7, 34, 7, 13, 4, 9}

                ' Indexes 1, 3 and 5 are filled in for each item; the fixed labels stay in place.
                Dim miscLineElements() As String = {String.Empty, String.Empty, "Surchg:", String.Empty, "BI:", String.Empty}
                Dim controlsLine() As Integer = {58, 16, 8}

                ' The widths 21 + 6 + 53 make 80, and the last column carries the district's
                ' account title.
                Dim accountRecap() As String = {"Account recap:", "Ac#", Trim(__GlobalDistrict.Value.AcctTitle)}
                Dim accountRecapSpacing() As Integer = {21, 6, 53}

                Dim acctTableLineElements() As String = {String.Empty, String.Empty, String.Empty}
                ' Each recap row has its number right-aligned in 25 columns, a 2-column gap, and
                ' the account in 53 columns, for 80 in all.
                Dim acctTableSpacing() As Integer = {25, 2, 53}

                Dim acctAndTotalLine() As String = {"ISSUE TOTAL:", String.Empty, String.Empty}

                Dim instaprintLine As String
                instaprintLine = summaryLine
                ReDim Preserve InstaPrintStrings(strCount)
                InstaPrintStrings(strCount) = instaprintLine
                strCount += 1

                instaprintLine = String.Empty

                Dim labelindex As Integer = 0
                ' Label itself is not used; labelindex picks the label and its width. The first
                ' four columns are left-aligned and the numeric columns are right-aligned, with no
                ' gap after the last one.
                For Each Label As String In instaprintGridLabels
                    If labelindex < 4 Then
                        instaprintLine &= instaprintGridLabels(labelindex).PadRight(instaprintGridCellWidth(labelindex), " "c)
                    Else
                        instaprintLine &= instaprintGridLabels(labelindex).PadLeft(instaprintGridCellWidth(labelindex), " "c)
                    End If

                    If labelindex < instaprintGridLabels.Length - 1 Then
                        instaprintLine &= lineSpace
                    End If

                    labelindex += 1
                Next

                ReDim Preserve InstaPrintStrings(strCount)
                InstaPrintStrings(strCount) = instaprintLine
                strCount += 1

                'Line for under the labels
                instaprintLine = summaryLine
                ReDim Preserve InstaPrintStrings(strCount)
                InstaPrintStrings(strCount) = instaprintLine
                strCount += 1

                ' ITEM LINES
                labelindex = 0
                ' labelindex is reset here and then, inside the item loop, indexes ItemRecords in
                ' step with Item.
                instaprintLine = String.Empty
                Dim gridDataLine, iaIdentifier As String

                ' Collects each distinct formatted account class in the order it is first seen;
                ' its position plus 1 is the Ac# printed on item lines and in the recap.
                Dim accountNumberList() As String = Nothing
                ' Decimal keeps the money total from gathering binary rounding error over many
                ' lines.
                Dim runningtotal As Decimal = 0

                For Each Item As MasterfileBroker.ISSUE_ITEMRecord In currISSUERecord.ItemRecords
                    ' Items not on file get a "*" right after the line number, which takes one of
                    ' the three gap spaces so the columns stay aligned.
                    If Item.ItemOnFile Then
                        instaprintLine = Item.LineNo.PadRight(instaprintGridCellWidth(0), " "c) & lineSpace
                    Else
                        instaprintLine = Item.LineNo.PadRight(instaprintGridCellWidth(0), " "c) & "*" & Space(paddingLeft - 1)
                    End If
                    instaprintLine &= Item.SkNo.PadLeft(instaprintGridCellWidth(1), " "c) & lineSpace

                    ' Blank defaults: if the stock lookup below fails or finds nothing, the
                    ' locator column stays empty.
                    gridDataLine = Space(instaprintGridCellWidth(2)) & lineSpace
                    ' Cleared for each item so that a failed lookup does not repeat the previous
                    ' item's description.
                    miscLineElements(1) = String.Empty
                    Try
                        ' The stock record attached to the item is used first. If there is none,
                        ' it is fetched from the server by district, warehouse, year and stock
                        ' number. Any failure is swallowed, and the line prints without locator or
                        ' description.
                        Dim currItem As MasterfileBroker.STOCKRecord = currISSUERecord.ItemRecords(labelindex).TheStockRecord
                        labelindex += 1

                        If currItem Is Nothing Then
                            currItem = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, _
                                 New MasterfileBroker.MasterfileGetParms.STOCKGetParms(
                                 __GlobalDistrict.DistNo, Item.WhNo, Item.YrNo, Item.SkNo))

                        End If

                        If currItem IsNot Nothing Then
                            If Not String.IsNullOrEmpty(currItem.WHLocatorPrimary) Then
                                gridDataLine = currItem.WHLocatorPrimary.PadRight(instaprintGridCellWidth(2), " "c) & lineSpace
                            Else
                                gridDataLine = Space(instaprintGridCellWidth(2)) & lineSpace
                            End If
                            miscLineElements(1) = Trim(currItem.ShortDesc)

                            ' A missing unit of issue is filled in from the stock record by
                            ' writing to the item itself, before it is printed below.
                            If String.IsNullOrEmpty(Item.UnitOfIssue) Then
                                Item.UnitOfIssue = currItem.UnitOfIssue
                            End If
                        End If
                    Catch ex As Exception
                        'Don't do anything here
                    End Try
                    'add the line
                    instaprintLine &= gridDataLine

                    If Not String.IsNullOrEmpty(Item.UnitOfIssue) Then
                        instaprintLine &= Item.UnitOfIssue.PadRight(instaprintGridCellWidth(3), " "c) & lineSpace
                    Else
                        instaprintLine &= Space(instaprintGridCellWidth(3)) & lineSpace
                    End If
                    ' The quantity uses the system decimal precision __DecPrec, so fractional
                    ' quantities print with their decimals.
                    Dim quantity_string As String = GetFormattedNumericValue(Item.OrderAmt, __DecPrec, 9, True)
                    instaprintLine &= quantity_string.PadLeft(instaprintGridCellWidth(4), " "c) & lineSpace

                    quantity_string = FormatNumericString(Item.UnitPrice, "#0.0000")
                    instaprintLine &= quantity_string.PadLeft(instaprintGridCellWidth(5), " "c) & lineSpace

                    'Add the unit cost to the overall cost
                    runningtotal = CDec(runningtotal + Item.TotalCost)

                    quantity_string = FormatNumericString(Item.TotalCost, "#,##0.00")
                    instaprintLine &= quantity_string.PadLeft(instaprintGridCellWidth(6), " "c) & lineSpace

                    ' For example, items with accounts A, B and A get Ac# 1, 2 and 1, and the list
                    ' ends as [A, B].
                    Dim numericIdentifier, count As Integer
                    count = 0
                    If accountNumberList IsNot Nothing Then
                        count = accountNumberList.Length
                    End If
                    numericIdentifier = 0
                    ' Formatting through the item account control means that the same account,
                    ' typed two ways, compares as equal.
                    iaIdentifier = acctIAC.FormatAcct(Item.AcctClass)
                    If accountNumberList Is Nothing OrElse Array.IndexOf(accountNumberList, iaIdentifier) < 0 Then
                        ReDim Preserve accountNumberList(count)
                        accountNumberList(count) = iaIdentifier
                        numericIdentifier = count + 1
                    Else
                        numericIdentifier = Array.IndexOf(accountNumberList, iaIdentifier) + 1
                    End If

                    instaprintLine &= numericIdentifier.ToString().PadLeft(instaprintGridCellWidth(7), " "c) & lineSpace
                    ' The embedded line break makes each array entry two printed lines: the grid
                    ' row and then the description, surcharge and back-issue row.
                    instaprintLine &= vbCrLf
                    miscLineElements(3) = FormatNumericString(Item.Surcharge, "#0.0000")
                    miscLineElements(5) = GetFormattedNumericValue(Item.QtyBackIssued, __DecPrec, 9, True)
                    Dim miscLineElementsIndex As Integer = 0
                    ' Indexes 0 and 1 are left-aligned. Index 2, the "Surchg:" label, is blanked
                    ' when the surcharge is 0, and so is index 3, the right-aligned surcharge
                    ' value. Indexes 4 ("BI:") and 5 are both governed by QtyBackIssued. A blank
                    ' is padded to the same width, so later columns do not shift.
                    For Each miscLineElement As String In miscLineElements
                        Dim setMiscElement As String = miscLineElement
                        If miscLineElementsIndex >= 3 Then
                            If miscLineElementsIndex = 3 Then
                                If Item.Surcharge = 0 Then
                                    setMiscElement = Space(1).PadLeft(gridCellSpacing(miscLineElementsIndex), " "c)
                                Else
                                    setMiscElement = miscLineElement.PadLeft(gridCellSpacing(miscLineElementsIndex), " "c)
                                End If
                            Else
                                If Item.QtyBackIssued = 0 Then
                                    setMiscElement = Space(1).PadLeft(gridCellSpacing(miscLineElementsIndex), " "c)
                                Else
                                    setMiscElement = miscLineElement.PadLeft(gridCellSpacing(miscLineElementsIndex), " "c)
                                End If
                            End If

                        ElseIf miscLineElementsIndex < 2 Then
                            setMiscElement = miscLineElement.PadRight(gridCellSpacing(miscLineElementsIndex), " "c)
                        Else
                            If Item.Surcharge = 0 Then
                                setMiscElement = Space(1).PadRight(gridCellSpacing(miscLineElementsIndex), " "c)
                            Else
                                setMiscElement = miscLineElement.PadRight(gridCellSpacing(miscLineElementsIndex), " "c)
                            End If
                        End If
                        miscLineElementsIndex += 1
                        instaprintLine &= setMiscElement
                    Next
                    ' Each item gets one entry in the report; the loop adds nothing else for an
                    ' item.
                    ReDim Preserve InstaPrintStrings(strCount)
                    InstaPrintStrings(strCount) = instaprintLine
                    strCount += 1

                Next

                ' A line of its own holding only a line break, which separates the item grid from
                ' the account recap.
                instaprintLine = vbCrLf
                ReDim Preserve InstaPrintStrings(strCount)
                InstaPrintStrings(strCount) = instaprintLine
                strCount += 1

                'AccountInfo
                labelindex = 0
                instaprintLine = String.Empty

                ' The recap heading uses the district account title set up earlier, padded to the
                ' recap widths.
                For Each item As String In accountRecap
                    instaprintLine &= item.PadRight(accountRecapSpacing(labelindex), " "c)
                    labelindex += 1
                Next

                ReDim Preserve InstaPrintStrings(strCount)
                InstaPrintStrings(strCount) = instaprintLine
                strCount += 1

                ' accountNumberList is Nothing only when the item list was empty, and in that case
                ' no recap rows are printed.
                If accountNumberList IsNot Nothing Then

                    For i As Integer = 0 To accountNumberList.Length - 1
                        labelindex = 0
                        instaprintLine = String.Empty

                        ' The recap number matches the Ac# shown on the item lines; for example, i
                        ' = 0 prints as "1.".
                        acctTableLineElements(0) = (i + 1).ToString() & "."

                        acctTableLineElements(2) = accountNumberList(i)
                        For Each data As String In acctTableLineElements
                            If labelindex = 0 Then
                                instaprintLine &= data.PadLeft(acctTableSpacing(labelindex), " "c)
                            Else
                                instaprintLine &= data.PadRight(acctTableSpacing(labelindex), " "c)
                            End If
                            labelindex += 1
                        Next

                        ReDim Preserve InstaPrintStrings(strCount)
                        InstaPrintStrings(strCount) = instaprintLine
                        strCount += 1

                    Next

                End If

                labelindex = 0
                instaprintLine = String.Empty
                ' The total is formatted with thousands separators; for example, 1234.5 prints as
                ' "$1,234.50". Every element, including the blank third one, is right-aligned to
                ' its width in controlsLine.
                acctAndTotalLine(1) = "$" & FormatNumericString(CDbl(runningtotal), "#,##0.00")
                For Each data As String In acctAndTotalLine
                    instaprintLine &= data.PadLeft(controlsLine(labelindex), " "c)
                    labelindex += 1
                Next

                ReDim Preserve InstaPrintStrings(strCount)
                InstaPrintStrings(strCount) = instaprintLine
                strCount += 1

            End If

        Catch ex As Exception
            ' Any failure throws away the partly built lines, so callers get either a complete
            ' report or Nothing.
            InstaPrintStrings = Nothing
        End Try

        Return InstaPrintStrings

    End Function

End Class

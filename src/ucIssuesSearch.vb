' Looks up one stock issue by fiscal year, warehouse and issue number, shows its header details
' and item lines in a grid, and starts follow-up actions on it. The validation handlers on the
' three text boxes feed PerformSearch and HandleIssueNoValidation. Those reload CurrIssueRecord
' from the server and repaint the labels and the grid, and each grid row keeps its
' ISSUE_ITEMRecord in its Tag for the context-menu actions. Delete, extend and cancel run a chain
' of security, FY-control and warehouse-parameter checks before calling the server, then refresh
' by searching again. lblWHName.Tag, which holds the resolved warehouse record, is the shared
' signal that the entered warehouse exists, and GetInstaprintStringArray renders the loaded issue
' as fixed-width text lines.
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.Text

Public Class ucIssuesSearch

#Region "Fields"
    ''' <summary>
    ''' Upper bound on items per issue: LaunchExtendScreen refuses to open the extend form once
    ''' ItemRecords.Length reaches this value, so an issue that already has 500 items cannot be
    ''' extended.
    ''' </summary>
    Public Const MAX_ITEMS As Integer = 500

    'Tells who's focused on this form
    Private _currWH As String = __GlobalWarehouse.Key
    Private _currDist As String = TELTANORNetBase.TELTANORClass.UserDiNo
    Private _currFY As String = TELTANORNetBase.TELTANORClass.UserYear
    ''' <summary>
    ''' Tree node that opened this control; the CallingNode setter copies its text into the caption
    ''' label, and HandleFYValidation reuses it when the FY changes.
    ''' </summary>
    Private _callingNode As LinkNode


    ''' <summary>
    ''' Item record for the selected grid row, taken from the row Tag by ShowSelectedRecord and
    ''' LaunchCancelIssueItemDialog.
    ''' </summary>
    Private _currRecord As MasterfileBroker.ISSUE_ITEMRecord
    ''' <summary>
    ''' Issue header of the last successful lookup. HandleIssueNoValidation sets it to Nothing
    ''' before every lookup, and the delete and extend actions compare its IssueNo with the text box
    ''' to decide whether to search again first.
    ''' </summary>
    Private _currIssueRecord As MasterfileBroker.ISSUERecord

    ''' <summary>
    ''' Stock record read by GetDefaultHTMLContent to build its page; nothing in this class assigns
    ''' it except through the CurrStockItem property.
    ''' </summary>
    Private _currStockItem As MasterfileBroker.STOCKRecord = Nothing

    ''' <summary>
    ''' Shared icons are loaded once for all instances when the class is first used, while
    ''' _ImageAccess is loaded separately for each instance.
    ''' </summary>
    Private Shared _imageInspectStock As Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoBINOCULRGO124").ToBitmap
    Private Shared _imageTrackStock As Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap
    Private _ImageAccess As Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDOCOPTIONS24").ToBitmap
    Private Shared _ImageNoAccess As Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDOCNOACCESS24").ToBitmap
    Private Shared _imageCancel As Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

    ''' <summary>
    ''' Holds no images unless something assigns the array; Nothing is its starting value.
    ''' </summary>
    Private _ImageToBeLoaded() As Image = Nothing
    Private _browserForm As frmBrowser = New frmBrowser
    ''' <summary>
    ''' The three lookup tables translate stored one-character codes into display text.
    ''' InitDescriptionDictionaries fills them once, because Dictionary.Add throws on a key that is
    ''' already present.
    ''' </summary>
    Private _glModeDictionary As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Private _statusDictionary As Dictionary(Of String, String) = New Dictionary(Of String, String)
    Private _acctCtrlDictionary As Dictionary(Of String, String) = New Dictionary(Of String, String)
    ''' <summary>
    ''' Guards InitDescriptionDictionaries so that a second call skips the Add calls instead of
    ''' failing on duplicate keys.
    ''' </summary>
    Private _DictionariesInited As Boolean = False

    ''' <summary>
    ''' Starts from the user's logged-in year and is recomputed by HandleFYValidation whenever the
    ''' FY box is validated. Both the CallingNode setter and that handler use it to append the
    ''' non-live suffix to the caption.
    ''' </summary>
    Private IsNonLiveMode As Boolean = UserSecurityManager.USERSEC_ISYRXX.IsNonLiveMode(TELTANORNetBase.TELTANORClass.UserYear)
#End Region

    ''' <summary>
    ''' InitializeComponent must run first because everything after it touches designer-created
    ''' controls, and PerformStartupChores runs last so that the images and the account formatter
    ''' are in place before the first clear and lookup.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Setting Dock can fail if the control is not yet in a suitable state; any error is
        ' ignored and construction continues.
        Try
            Me.Dock = DockStyle.Fill
        Catch ex As Exception
        End Try

        ' acctDummy is used only as a formatter through FormatAcct, so its interactive lookup is
        ' turned off.
        acctDummy.AllowLookUp = False
        tsmInspectStock.Image = _imageInspectStock
        tsmTrackStock.Image = _imageTrackStock
        tsmCancelItem.Image = _imageCancel

        ' Startup also clears the panel, which resolves the warehouse label and may call the
        ' server through the validation handlers.
        PerformStartupChores()
    End Sub

#Region "Auto Implemented Properties"
    ''' <summary>
    ''' The host uses this to decide which control gets focus first; here it is the issue-number
    ''' box.
    ''' </summary>
    Public ReadOnly Property StartUpControl() As Control
        Get
            Return txtIssueNo
        End Get
    End Property

    ''' <summary>
    ''' Setting the node also rewrites the caption. A Nothing value leaves the caption as it was,
    ''' and any error while writing it is ignored.
    ''' </summary>
    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(ByVal value As LinkNode)
            _callingNode = value

            Try


                If value IsNot Nothing Then
                    If IsNonLiveMode Then
                        ' For a node whose text is "Issues " in non-live mode, the caption becomes
                        ' "Issues (Non-live)".
                        lblCaption.Text = Trim(value.Text) & " (Non-live)"
                    Else
                        lblCaption.Text = Trim(value.Text)
                    End If

                End If
            Catch
            End Try

        End Set

    End Property

    Public Property CurrIssueRecord() As MasterfileBroker.ISSUERecord
        Get
            Return _currIssueRecord
        End Get
        Set(ByVal value As MasterfileBroker.ISSUERecord)
            _currIssueRecord = value
        End Set
    End Property

    Public Property CurrStockItem() As MasterfileBroker.STOCKRecord
        Get
            Return _currStockItem
        End Get
        Set(ByVal arg As MasterfileBroker.STOCKRecord)
            _currStockItem = arg
        End Set
    End Property

    'Returns the warehouse selected in Warehouses
    Public Property CurrWH() As String
        Get
            Return _currWH
        End Get
        Set(ByVal value As String)
            _currWH = value
        End Set
    End Property

    'Returns the district selected in Warehouses
    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(ByVal value As String)
            _currDist = value
        End Set
    End Property

    'Returns the FY selected in Warehouses
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property

    Public Property CurrRecord() As MasterfileBroker.ISSUE_ITEMRecord
        Get
            Return _currRecord
        End Get
        Set(ByVal value As MasterfileBroker.ISSUE_ITEMRecord)
            _currRecord = value
        End Set
    End Property
#End Region

#Region "Function Procedures"

#Region "Matched Contents Functions"
    ''' <summary>
    ''' Each lookup returns Nothing for a Nothing or unknown key, so the caller appends nothing to
    ''' its label prefix. For example, "E" gives "E(Encumber on entry/Expense when picked)" and "Q"
    ''' gives Nothing.
    ''' </summary>
    Private Function GetGLModeDescription(ByVal glmode As String) As String
        If glmode Is Nothing Then Return Nothing
        If _glModeDictionary.ContainsKey(glmode) Then Return _glModeDictionary(glmode)
        Return Nothing
    End Function

    ''' <summary>
    ''' HandleIssueNoValidation passes only the first character of the account-control field, so "2"
    ''' maps to "2(1 acct per issue)".
    ''' </summary>
    Private Function GetAcctCtrlDescription(ByVal code As String) As String
        If code Is Nothing Then Return Nothing
        If _acctCtrlDictionary.ContainsKey(code) Then Return _acctCtrlDictionary(code)
        Return Nothing
    End Function

    ''' <summary>
    ''' Used for the grid's status column, where a status of "X" displays as "Expensed".
    ''' </summary>
    Friend Function GetStatusDescription(ByVal status As String) As String
        If status Is Nothing Then Return Nothing
        If _statusDictionary.ContainsKey(status) Then Return _statusDictionary(status)
        Return Nothing
    End Function
#End Region

    ''' <summary>
    ''' Checks the search inputs in a fixed order: FY present, FY accessible, warehouse present,
    ''' warehouse resolved, warehouse accessible, issue number present. The first failure posts a
    ''' status message, focuses the offending box (except for an undefined warehouse, which only
    ''' posts the message) and returns False. Every search path calls this before
    ''' HandleIssueNoValidation.
    ''' </summary>
    Private Function ValidateSearchParms() As Boolean
        'Trigger numeric value storing in pointed TELTANORNumericObjects
        FormatNumericFields()

        'Validate FY parameter
        If String.IsNullOrEmpty(Trim(txtFY.Text)) Then
            DisplayStatusInMainForm("Please enter the " & "FY")
            txtFY.Focus()
            Return False
        End If

        'Make sure the FY access is valid
        Dim FY As String = Trim(txtFY.Text)
        ' The FY is trimmed before the access check, whereas the warehouse access check below is
        ' passed the raw text box value.
        If Not GlobalServerCalls.IsFYAccessible(FY) Then
            DisplayStatusInMainForm("You do not have access to FY: " & FY)
            txtFY.Focus()
            Return False
        End If

        'Validate WH parameter
        If String.IsNullOrEmpty(Trim(txtWH.Text)) Then
            DisplayStatusInMainForm("Please enter the warehouse number")
            txtWH.Focus()
            Return False
        End If


        ' lblWHName.Tag is filled by the warehouse validation handlers, and FormatNumericFields at
        ' the top of this method has just rerun that lookup, so the tag reflects the current text.
        If lblWHName.Tag Is Nothing Then
            DisplayStatusInMainForm("This warehouse is not defined.")
            Return False
        End If

        'Make sure the WH access is valid

        If Not GlobalServerCalls.IsWarehouseAccessible(txtWH.Text) Then
            DisplayStatusInMainForm("You do not have access to WH: " & txtWH.Text)
            txtWH.Focus()
            Return False
        End If

        ' The issue number is checked last, so an empty issue box with a bad warehouse reports the
        ' warehouse problem first.
        If String.IsNullOrEmpty(Trim(txtIssueNo.Text)) Then
            DisplayStatusInMainForm("Please enter the Issue No")
            txtIssueNo.Focus()
            Return False
        End If

        ' All six checks passed; the caller may now run the server lookup.
        Return True
    End Function

#End Region

#Region "Subs"
    ''' <summary>
    ''' Forwards a message to the main form's status area. Callers pass Nothing to clear it.
    ''' </summary>
    Private Sub DisplayStatusInMainForm(ByVal msg As String)
        EntryPoint._mainForm.DisplayStatus(msg)
    End Sub

#Region "Field Specific Subs"
    ''' <summary>
    '''     Default startup method
    ''' </summary>
    Sub PerformStartupChores()
        ' Column 16 is the account-class column filled by HandleIssueNoValidation, so its header
        ' takes the district's account title. SetUpAccountClass prepares acctDummy so that
        ' FormatAcct formats account classes for that district. Both the outer and inner Try
        ' blocks swallow any failure.
        Try

            grdSearchResults.Columns(16).HeaderText = Trim(__GlobalDistrict.Value.AcctTitle)
            grdSearchResults.Columns(16).HeaderCell.Style.WrapMode = DataGridViewTriState.[False]
            grdSearchResults.Columns(16).DefaultCellStyle.WrapMode = DataGridViewTriState.[False]
            SetUpAccountClass(acctDummy, __GlobalDistrict.Value)

            InitDescriptionDictionaries()
            'Cache currently selected warehouse
            CurrWH = __GlobalWarehouse.Key
            CurrDist = TELTANORClass.UserDiNo
            ' The cancel menu item is disabled only when security disallows cancels entirely. The
            ' approved-issue restriction is checked later in LaunchCancelIssueItemDialog.
            tsmCancelItem.Enabled = UserSecurityManager.USERSEC_ISUPDT.AllowCancel <> UserSecurityManager.USERSEC_ISUPDT.CancelOptions.DisallowCancel

            ' ClearAll resets the search boxes to the global FY and warehouse and empties the
            ' labels and grid.
            Try
                'Clear all
                ClearAll()

                'Set the focus on the issue number field
                txtIssueNo.Focus()
            Catch Ex As Exception

            End Try
        Catch Ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the three code-to-text tables the first time only. The keys match the codes compared
    ''' elsewhere, such as GL mode "E" and "X".
    ''' </summary>
    Private Sub InitDescriptionDictionaries()
        If _DictionariesInited = False Then
            With _glModeDictionary
                .Add("E", "E(Encumber on entry/Expense when picked)")
                .Add("X", "X(Expense immediately on entry)")
            End With
            With _statusDictionary
                .Add("E", "Encumbered")
                .Add("X", "Expensed")

            End With
            With _acctCtrlDictionary
                .Add("1", "1(Collapse by acct)")
                .Add("2", "2(1 acct per issue)")
                .Add("3", "3(1 acct per item)")
            End With
            _DictionariesInited = True
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Renders the loaded issue as an array of fixed-width text lines: four header lines, then an
    ''' item table, an account recap and a total. The array grows by one slot per line through ReDim
    ''' Preserve. It returns Nothing when no issue is loaded or when any step throws. Each item
    ''' entry holds two physical lines joined by vbCrLf.
    ''' </summary>
    Public Function GetInstaprintStringArray() As String()
        Dim retArray() As String = Nothing
        Dim padStr As String
        Dim line As String
        Dim i As Integer

        Try
            If CurrIssueRecord Is Nothing Then Return retArray

            ' Target line width. Header lines are right-padded to 80, and the item column widths
            ' plus separators add up to the same 80.
            Dim maxStrLen As Integer = 80
            Dim arrayIndex As Integer = 0

            'Add print time line
            padStr = ("Screen printed: " & CStr(Date.Now.ToLocalTime())).PadRight(maxStrLen, " "c)
            ReDim Preserve retArray(arrayIndex)
            retArray(arrayIndex) = padStr
            arrayIndex += 1


            'Add mode line
            padStr = ("Mode: " & "Saved Issue").PadRight(maxStrLen, " "c)
            ReDim Preserve retArray(arrayIndex)
            retArray(arrayIndex) = padStr
            arrayIndex += 1

            'Add selection criteria line
            line = "Dist: "
            ' Keys are zero-padded to fixed widths: a district "5" prints as "05" and an issue
            ' "123" as "000123". PadLeft never truncates, so longer values widen the line.
            line &= CurrIssueRecord.DiNo.PadLeft(2, "0"c)
            line &= " FY: " & CurrIssueRecord.YrNo.PadLeft(2, "0"c)
            line &= " WH: " & CurrIssueRecord.WhNo.PadLeft(2, "0"c)
            line &= " Site: " & CurrIssueRecord.SiteNo.PadLeft(4, "0"c)
            line &= " Issue: " & CurrIssueRecord.IssueNo.PadLeft(6, "0"c)
            line &= " Date: " & GetDateInStandardTELTANORFomat(CurrIssueRecord.DateStamp)
            ' Prints the three approval-level status codes from ApprovalStatus indexes 0, 1 and 2.
            line &= " App 1:" & CurrIssueRecord.ApprovalStatus(0) & " 2:" & CurrIssueRecord.ApprovalStatus(1) & " 3:" & CurrIssueRecord.ApprovalStatus(2)
            line = line.PadRight(maxStrLen, " "c)
            ReDim Preserve retArray(arrayIndex)
            retArray(arrayIndex) = line
            arrayIndex += 1

            'Add site line
            line = "Site: "
            line &= CurrIssueRecord.SiteNo.PadLeft(4, "0"c)
            ' A site with no loaded record prints as "<Not on File>", padded like a real name to
            ' 30 characters.
            Dim strSiteName As String = "<Not on File>"
            If CurrIssueRecord.TheSiteRecord IsNot Nothing Then
                strSiteName = Trim(CurrIssueRecord.TheSiteRecord.Name)
            End If
            line &= " " & strSiteName.PadRight(30, " "c)

            line &= " Desc: " & Trim(CurrIssueRecord.Desc)

            line = line.PadRight(maxStrLen, " "c)
            ReDim Preserve retArray(arrayIndex)
            retArray(arrayIndex) = line
            arrayIndex += 1

            ' Only used as the length of the dashed underline, which therefore matches the
            ' 80-character line width.
            Dim startAcctPos As Integer = 80

            'add items
            If CurrIssueRecord.ItemRecords Is Nothing Then
                ' Without item records the result is just the four header lines, because the jump
                ' skips the table, recap and total.
                GoTo ExitHandler
            Else
                Dim separator As String = Space(3)
                Dim underLine As String = New String("-"c, startAcctPos)
                ' headers and fieldLens pair by index. The widths 4+6+8+8+10+10+10+3 = 59 plus
                ' seven 3-space separators give 80 characters.
                Dim headers() As String = {"Ln#", "Stock#", "Wh Loc", "Unit/Iss", "Qty", "Price", "Cost", "Ac#"}
                Dim fieldLens() As Integer = {4, 6, 8, 8, 10, 10, 10, 3}
                ' qtyLens pairs by index with detailLines; the six widths add up to 74 characters
                ' for the second physical line of each item.
                Dim qtyLens() As Integer = {7, 34, 7, 13, 4, 9}

                ' Detail slots: 0 is blank, 1 receives the stock short description, 2 and 3 hold
                ' the surcharge label and value, and 4 and 5 hold the back-issued label and
                ' quantity.
                Dim detailLines() As String = {String.Empty, String.Empty, "Surchg:", String.Empty, "BI:", String.Empty}

                ' totalLens pairs with totalLines, and recapLens and recapDetailLens each add up
                ' to 80 for the recap lines.
                Dim totalLens() As Integer = {58, 16, 8}
                Dim recapLines() As String = {"Account recap:", "Ac#", Trim(__GlobalDistrict.Value.AcctTitle)}
                Dim recapLens() As Integer = {21, 6, 53}
                Dim recapDetailLines() As String = {String.Empty, String.Empty, String.Empty}
                Dim recapDetailLens() As Integer = {25, 2, 53}
                Dim totalLines() As String = {"ISSUE TOTAL:", String.Empty, String.Empty}
                Dim fldCtr As Integer

                'add underline
                line = underLine
                ReDim Preserve retArray(arrayIndex)
                retArray(arrayIndex) = line
                arrayIndex += 1

                'Add column headers
                line = String.Empty
                i = 0
                ' The first four headers are text columns and are left-aligned; the last four are
                ' numeric and right-aligned. A separator goes between headers but not after the
                ' last one.
                For Each s As String In headers
                    If i < 4 Then
                        line &= headers(i).PadRight(fieldLens(i), " "c)
                    Else
                        line &= headers(i).PadLeft(fieldLens(i), " "c)
                    End If
                    If i < headers.Length - 1 Then line &= separator
                    i += 1
                Next
                ReDim Preserve retArray(arrayIndex)
                retArray(arrayIndex) = line
                arrayIndex += 1

                'Add underline
                line = underLine
                ReDim Preserve retArray(arrayIndex)
                retArray(arrayIndex) = line
                arrayIndex += 1

                'Add data fields
                i = 0
                line = String.Empty
                ' acct collects the distinct formatted account classes in the order they first
                ' appear, for numbering items and for the recap.
                Dim acct() As String = Nothing
                Dim issueTotal As Decimal = 0.0
                For Each itemRec As MasterfileBroker.ISSUE_ITEMRecord In CurrIssueRecord.ItemRecords
                    'set line from, lineno, stock no, and stock description
                    line = itemRec.LineNo.PadRight(fieldLens(0), " "c) & separator
                    line &= itemRec.SkNo.PadLeft(fieldLens(1), " "c) & separator

                    Dim wHLocator As String = Space(fieldLens(2)) & separator
                    Dim formattedNumber As String

                    ' If reading the locator or description throws, the blank locator set above is
                    ' used and the error is ignored.
                    Try
                        If Not String.IsNullOrEmpty(itemRec.StockPrimaryWHLocator) Then
                            wHLocator = itemRec.StockPrimaryWHLocator.PadRight(fieldLens(2), " "c) & separator
                        Else
                            wHLocator = Space(fieldLens(2)) & separator
                        End If
                        detailLines(1) = Trim(itemRec.StockShortDesc)
                    Catch ex As Exception

                    End Try
                    line &= wHLocator

                    'set unit of issue
                    If Not String.IsNullOrEmpty(itemRec.UnitOfIssue) Then
                        line &= itemRec.UnitOfIssue.PadRight(fieldLens(3), " "c) & separator
                    Else
                        line &= Space(fieldLens(3)) & separator
                    End If

                    'Set qty, price, and cost
                    formattedNumber = GetFormattedNumericValue(itemRec.OrderAmt, __DecPrec, 9, True)
                    line &= formattedNumber.PadLeft(fieldLens(4), " "c) & separator
                    formattedNumber = FormatNumericString(itemRec.UnitPrice, "#0.0000")
                    line &= formattedNumber.PadLeft(fieldLens(5), " "c) & separator
                    issueTotal += itemRec.TotalCost
                    formattedNumber = FormatNumericString(itemRec.TotalCost, "#,##0.00")
                    line &= formattedNumber.PadLeft(fieldLens(6), " "c) & separator

                    'Find account index associated with acctclass
                    Dim acctIdx As Integer = 0
                    If acct IsNot Nothing Then acctIdx = acct.Length
                    Dim acctPos As Integer = 0
                    Dim acctClass As String = acctDummy.FormatAcct(itemRec.AcctClass)
                    If acct Is Nothing OrElse Array.IndexOf(acct, acctClass) < 0 Then
                        ReDim Preserve acct(acctIdx)
                        acct(acctIdx) = acctClass
                        acctPos = acctIdx + 1
                    Else
                        acctPos = Array.IndexOf(acct, acctClass) + 1
                    End If
                    line &= CStr(acctPos).PadLeft(fieldLens(7), " "c) & separator
                    line &= vbCrLf

                    'Do detail lines
                    detailLines(3) = FormatNumericString(itemRec.Surcharge, "#0.0000")
                    detailLines(5) = GetFormattedNumericValue(itemRec.QtyBackIssued, __DecPrec, 9, True)
                    ' Slots 0 and 1 are right-padded. Slot 2, the "Surchg:" label, and slot 3 are
                    ' blanked when the surcharge is zero. Slots 4 and 5 both depend on the
                    ' back-issued quantity, so "BI:" and its value appear or vanish together;
                    ' "BI:" padded left to 4 prints as " BI:".
                    fldCtr = 0
                    For Each s As String In detailLines
                        Dim fullS As String = s
                        If fldCtr >= 3 Then
                            If fldCtr = 3 Then
                                If itemRec.Surcharge = 0.0 Then
                                    ' Space(1) padded to the slot width yields a run of spaces
                                    ' exactly that wide, keeping later slots aligned.
                                    fullS = Space(1).PadLeft(qtyLens(fldCtr), " "c)
                                Else
                                    fullS = s.PadLeft(qtyLens(fldCtr), " "c)
                                End If
                            Else
                                If itemRec.QtyBackIssued = 0.0 Then
                                    fullS = Space(1).PadLeft(qtyLens(fldCtr), " "c)
                                Else
                                    fullS = s.PadLeft(qtyLens(fldCtr), " "c)
                                End If
                            End If
                        Else
                            If fldCtr < 2 Then
                                fullS = s.PadRight(qtyLens(fldCtr), " "c)
                            Else
                                If itemRec.Surcharge = 0.0 Then
                                    fullS = Space(1).PadRight(qtyLens(fldCtr), " "c)
                                Else
                                    fullS = s.PadRight(qtyLens(fldCtr), " "c)
                                End If
                            End If
                        End If

                        fldCtr += 1
                        line &= fullS
                    Next
                    ReDim Preserve retArray(arrayIndex)
                    retArray(arrayIndex) = line
                    arrayIndex += 1
                Next itemRec
                ' A line holding only vbCrLf separates the item table from the recap.
                line = vbCrLf
                ReDim Preserve retArray(arrayIndex)
                retArray(arrayIndex) = line
                arrayIndex += 1

                'Add account headers
                fldCtr = 0
                line = String.Empty
                ' The recap header is "Account recap:" in 21 characters, "Ac#" in 6, then the
                ' district account title in 53, for 80 in total.
                For Each s As String In recapLines
                    line &= s.PadRight(recapLens(fldCtr), " "c)
                    fldCtr += 1
                Next
                ReDim Preserve retArray(arrayIndex)
                retArray(arrayIndex) = line
                arrayIndex += 1


                If acct IsNot Nothing Then
                    'Add all accounts
                    For i = 0 To acct.Length - 1
                        fldCtr = 0
                        line = String.Empty
                        recapDetailLines(0) = (i + 1).ToString & "."
                        recapDetailLines(2) = acct(i)

                        For Each s As String In recapDetailLines
                            If fldCtr = 0 Then
                                line &= s.PadLeft(recapDetailLens(fldCtr), " "c)
                            Else
                                line &= s.PadRight(recapDetailLens(fldCtr), " "c)
                            End If
                            fldCtr += 1
                        Next s

                        ReDim Preserve retArray(arrayIndex)
                        retArray(arrayIndex) = line
                        arrayIndex += 1
                    Next i
                End If

                fldCtr = 0
                line = String.Empty
                ' The total line right-aligns "ISSUE TOTAL:" in 58 characters and the amount in
                ' 16. An issueTotal of 1234.5 prints as "$1,234.50".
                totalLines(1) = "$" & FormatNumericString(issueTotal, "#,##0.00")
                For Each s As String In totalLines
                    line &= s.PadLeft(totalLens(fldCtr), " "c)
                    fldCtr += 1
                Next
                ReDim Preserve retArray(arrayIndex)
                retArray(arrayIndex) = line
                arrayIndex += 1

            End If

        Catch ex As Exception
            ' Any failure discards every line built so far rather than returning a partial report.
            retArray = Nothing
        End Try
' Target of the no-items jump; the four header lines built so far are returned.
ExitHandler:
        Return retArray

    End Function

    ''' <summary>
    ''' Keeps the results panel clear of the main form's lower status strip: once its height exceeds
    ''' the room above the strip minus 100 pixels, it is set to that room minus 84. For example,
    ''' with the strip top at 700 and the panel top at 100, a height of 550 becomes 516.
    ''' </summary>
    Public Sub ResizeSearchResultsPanel(ByVal sender As Object, ByVal e As EventArgs)
        Try


            If pnlSearchResults.Height > EntryPoint._mainForm.SSManager.LowerStatusStrip.Top - pnlSearchResults.Top - 100 Then pnlSearchResults.Height = EntryPoint._mainForm.SSManager.LowerStatusStrip.Top - pnlSearchResults.Top - 84
        Catch
        End Try

    End Sub

    Public Sub ExpandCollapseSearchPanel()

    End Sub

    ''' <summary>
    ''' Runs the Validating handler directly for the three boxes with fresh CancelEventArgs, so
    ''' numeric formatting and the warehouse-label lookup happen even when focus never left a box.
    ''' Any cancel request in those args is ignored.
    ''' </summary>
    Public Sub FormatNumericFields()
        HandleNumericFieldsValidating(txtFY, New System.ComponentModel.CancelEventArgs())
        HandleNumericFieldsValidating(txtWH, New System.ComponentModel.CancelEventArgs())
        HandleNumericFieldsValidating(txtIssueNo, New System.ComponentModel.CancelEventArgs())
    End Sub

#Region "Dataview Support Subs"
    ''' <summary>
    ''' Columns 0 to 7 (the header fields and line number repeated on every row) are normally
    ''' hidden. They are shown only while the grid is output and hidden again afterwards; "1 = 1"
    ''' evaluates to True and "1 = 2" to False.
    ''' </summary>
    Public Sub OutputGrid()
        grdSearchResults.Columns(0).Visible = 1 = 1
        grdSearchResults.Columns(1).Visible = 1 = 1
        grdSearchResults.Columns(2).Visible = 1 = 1
        grdSearchResults.Columns(3).Visible = 1 = 1
        grdSearchResults.Columns(4).Visible = 1 = 1
        grdSearchResults.Columns(5).Visible = 1 = 1
        grdSearchResults.Columns(6).Visible = 1 = 1
        grdSearchResults.Columns(7).Visible = 1 = 1
        grdSearchResults.OutputGrid()

        grdSearchResults.Columns(0).Visible = 1 = 2
        grdSearchResults.Columns(1).Visible = 1 = 2
        grdSearchResults.Columns(2).Visible = 1 = 2
        grdSearchResults.Columns(3).Visible = 1 = 2
        grdSearchResults.Columns(4).Visible = 1 = 2
        grdSearchResults.Columns(5).Visible = 1 = 2
        grdSearchResults.Columns(6).Visible = 1 = 2
        grdSearchResults.Columns(7).Visible = 1 = 2

    End Sub

#End Region

#Region "Nav Subs"
    Public Sub ShowFirst(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

    End Sub
    Public Sub ShowPrevious(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

    End Sub
    Public Sub ShowNext(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

    End Sub
    Public Sub ShowLast(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

    End Sub
#End Region


#Region "Issue Record Subs"
    ''' <summary>
    ''' Deletes the issue matching the typed number. It searches again when nothing is loaded or the
    ''' loaded issue differs from the text box, then checks the FY-control date range, the approval
    ''' rules and the picklist state, and asks for confirmation. Only then does it send the delete
    ''' request, and it searches again afterwards to refresh the display.
    ''' </summary>
    Public Sub DeleteCurrentIssueRecord(ByVal sender As Object, ByVal e As EventArgs)
        If CurrIssueRecord Is Nothing Then
            If String.IsNullOrEmpty(Trim(txtIssueNo.Text)) Then
                DisplayStatusInMainForm("Please enter the issue number to delete")
                Return
            Else
                PerformSearch()
            End If
        ElseIf CurrIssueRecord.IssueNo <> txtIssueNo.Text Then
            ' A loaded issue whose number differs from the typed text is replaced by a new search,
            ' so the delete never acts on a stale record.
            PerformSearch()
        End If

        ' The search can fail validation or find nothing, leaving no record to delete.
        If CurrIssueRecord Is Nothing Then
            DisplayStatusInMainForm("Please enter the issue number to delete")
            Return
        End If

        'Check fy control record
        'Get the date range allowed for transactions from FY control record and compare
        If Not UserSecurityManager.USERSEC_ISUPDT.OverrideFY Then
            ' The FY-control record is keyed by the issue's own district, warehouse and year.
            ' Today's date must fall inside its stores transaction range unless the user's
            ' security allows overriding the FY.
            Dim FYControlParms As New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(CurrIssueRecord.DiNo, CurrIssueRecord.WhNo, CurrIssueRecord.YrNo)
            Dim fyControlRec As MasterfileBroker.FY_CONTROLRecord = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, FYControlParms), MasterfileBroker.FY_CONTROLRecord)
            If fyControlRec Is Nothing Then
                MsgBox("The FY control record for this FY was not found. Can't validate date.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "FY Control Check")
                Return
            Else

                If Not fyControlRec.ValidateDateForTransaction(Date.Today, DATE_MODULE.DTE_Stores) Then
                    Dim msgStr As String = fyControlRec.GetDateRangeStringForTransaction(DATE_MODULE.DTE_Stores)
                    MsgBox("Issues can't be deleted beyond the transaction date range defined in the FY control record. (" & msgStr & ")", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "FY Control Check")
                    Return
                End If
            End If
        End If

        ' Approved issues are blocked only under the DisallowIfApproved delete option; other
        ' delete settings let an approved issue through this check.
        If CurrIssueRecord.IsApproved AndAlso UserSecurityManager.USERSEC_ISUPDT.AllowDelete = UserSecurityManager.USERSEC_ISUPDT.DeleteOptions.DisallowIfApproved Then
            DisplayStatusInMainForm("Your security settings prohibit deletion of approved issues")
            Return
        End If

        If CurrIssueRecord.IsOneOrMoreIssueItemsPicklisted Then
            DisplayStatusInMainForm("One or more of the issue items have been picklisted. Can't delete this issue")
            Return
        End If

        If MsgBox("Are you sure you want to delete this issue record?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' The delete request identifies the issue by district, warehouse, year and issue
            ' number, all taken from the loaded record rather than the text boxes.
            Dim delReq As MasterfileBroker.DeleteIssueRequestParms = New MasterfileBroker.DeleteIssueRequestParms(CurrIssueRecord.DiNo, CurrIssueRecord.WhNo, CurrIssueRecord.YrNo, CurrIssueRecord.IssueNo)

            Dim reqResult As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.DeleteIssueRecord(EntryPoint._MySocketProxy, delReq)

            Dim msgStr As String

            ' On success the same number is searched again so the panel shows the server's state
            ' after the delete. On failure a message box appears only when the server sent text,
            ' and the status line is always updated.
            If reqResult.IsSuccessful Then
                MsgBox("Issue record deleted successfully", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Issue deleted")
                PerformSearch()
            Else
                msgStr = "Failed to delete issue record"
                If Not String.IsNullOrEmpty(Trim(reqResult.ServerMessage)) Then
                    msgStr &= vbCrLf & "Msg from server: " & Trim(reqResult.ServerMessage)
                    MsgBox(msgStr, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Delete issue failed")
                End If
                DisplayStatusInMainForm("Failed to delete issue record")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The module-level flag is reset before the dialog opens, so only a value set while the copy
    ''' dialog is open leads on to the add screen.
    ''' </summary>
    Public Sub LaunchCopyScreen()
        Dim copyFrm As New frmCopyIssue
        __MakeACopy = False 'Module level field
        copyFrm.ShowDialog()
        If __MakeACopy Then LaunchAddScreen()
    End Sub

    ''' <summary>
    ''' Starts adding a new issue. When the user can reach only one FY, non-live mode requires the
    ''' stores system record's GL mode to be "E". An add form that is already open blocks a second
    ''' one. Otherwise a fresh ISSUERecord becomes the current issue and opens in add mode.
    ''' </summary>
    Public Sub LaunchAddScreen()
        Dim FormToShow As frmMasterfileMaintenanceFormBase
        If GlobalServerCalls.IsJustOneFYAccessible() Then
            Dim stParams As New MasterfileBroker.MasterfileGetParms.STORES_SYSTEMGetParms(TELTANORNetBase.TELTANORClass.UserDiNo, __GlobalWarehouse.WhNo, TELTANORNetBase.TELTANORClass.UserYear)
            Dim SysRec As MasterfileBroker.STORES_SYSTEMRecord = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, stParams), MasterfileBroker.STORES_SYSTEMRecord)

            If SysRec IsNot Nothing Then
                ' The check runs only when a stores system record was found; a missing record lets
                ' the add continue.
                If UserSecurityManager.USERSEC_ISYRXX.IsNonLiveMode(TELTANORNetBase.TELTANORClass.UserYear) AndAlso (Trim(SysRec.GLMode) <> "E") Then
                    DisplayStatusInMainForm("Issues can't be added in non-live mode for FY: " & TELTANORNetBase.TELTANORClass.UserYear & ", because the GL Mode in your Stores System record is set to 'Expense Immediately")

                    Return
                End If
            End If

        End If

        ' A non-Nothing result for a blank add-mode issue record is treated as an add already in
        ' progress.
        FormToShow = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(New MasterfileBroker.ISSUERecord, DATA_FORM_MODE.FORM_ADD)

        If FormToShow IsNot Nothing Then
            MsgBox("You are already in the process of adding a issue.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Add Issue in progress")
            Return
        End If

        CurrIssueRecord = New MasterfileBroker.ISSUERecord

        ' If a maintenance form is found for the new record, it is restored, given the record and
        ' refocused; otherwise a new issue form is opened in add mode, owned by this control's
        ' form.
        FormToShow = frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(CurrIssueRecord, DATA_FORM_MODE.FORM_ADD)
        If FormToShow IsNot Nothing Then
            If FormToShow.WindowState = FormWindowState.Minimized Then FormToShow.WindowState = FormWindowState.Normal
            FormToShow.CurrMasterfileRecord = CurrIssueRecord
            FormToShow.DisplayData()
            FormToShow.Focus()
        Else
            Dim issuesInfoForm As frmIssuesInfo = New frmIssuesInfo(Me.FindForm(), CurrIssueRecord)
            issuesInfoForm.ShowForm(Me.FindForm(), DATA_FORM_MODE.FORM_ADD)
        End If


    End Sub

    ''' <summary>
    ''' Opens the current issue in edit mode to add items. Unlike delete, an empty issue box does
    ''' not trigger a search. Each check below returns early with a message and refocuses the issue
    ''' box: warehouse parameters, site access, picklisting, approval, GL mode in non-live mode, the
    ''' extension-day limit, the item cap and any open add or edit form.
    ''' </summary>
    Public Sub LaunchExtendScreen(ByVal sender As Object, ByVal e As EventArgs)

        If CurrIssueRecord Is Nothing Then
            If Not String.IsNullOrEmpty(txtIssueNo.Text) Then
                PerformSearch()
            End If
        ElseIf CurrIssueRecord.IssueNo <> txtIssueNo.Text Then
            PerformSearch()
        End If
        If CurrIssueRecord Is Nothing Then
            DisplayStatusInMainForm("Please select an issue to extend")
            Try
                'Set the focus on the issue number field
                txtIssueNo.Focus()
            Catch ex As Exception

            End Try
            Return
        Else
            'Check validity of parms
            Try
                Dim warehouse As String = CurrIssueRecord.WhNo
                ' Errors raised while validating the warehouse parameters are swallowed, and the
                ' extend continues to the next check.
                Dim result As MasterfileBroker.ValidateWHParmsResult = MasterfileBroker.GetWHParmsValidationResult(sender, e, warehouse)
                If result Is Nothing OrElse result.IsAllValid = False Then
                    MasterfileBroker.ShowWHParmsValidationDialog(sender, e, result)
                    Return
                End If


            Catch ex As Exception
            End Try

            If Not GlobalServerCalls.IsSiteAccessible(CurrIssueRecord.SiteNo) Then
                DisplayStatusInMainForm("You do not have access to this issue's site")
                Try
                    'Set the focus on the issue number field
                    txtIssueNo.Focus()
                Catch ex As Exception

                End Try
                Return
            End If

            ' Picklisting blocks only under the DisallowExtendIfPicked option. A PLNo that is
            ' blank or not numeric parses to 0 and counts as not picked, while "  12" trims and
            ' parses to 12 and blocks.
            If UserSecurityManager.USERSEC_ISUPDT.AllowExtend = UserSecurityManager.USERSEC_ISUPDT.ExtendOptions.DisallowExtendIfPicked Then
                If CurrIssueRecord.ItemRecords IsNot Nothing Then
                    For Each itemRec As MasterfileBroker.ISSUE_ITEMRecord In CurrIssueRecord.ItemRecords
                        Dim plNo As Integer = 0
                        Integer.TryParse(Trim(itemRec.PLNo), plNo)
                        If plNo > 0 Then
                            DisplayStatusInMainForm("One or more of the issue items have been picklisted. Can't extend this issue with your security.")
                            Try
                                'Set the focus on the issue number field
                                txtIssueNo.Focus()
                            Catch ex As Exception

                            End Try
                            Return
                        End If
                    Next
                End If
            End If

            ' Approved issues can be extended only when ExtendAfterApproval is set.
            If UserSecurityManager.USERSEC_ISUPDT.ExtendAfterApproval = False Then
                If CurrIssueRecord.IsApproved Then
                    DisplayStatusInMainForm("Issue approved. Can't extend this issue.")
                    Try
                        'Set the focus on the issue number field
                        txtIssueNo.Focus()
                    Catch ex As Exception

                    End Try
                    Return
                End If
            End If

            Dim lwhParms As MasterfileBroker.MasterfileGetParms.STORES_SYSTEMGetParms = New MasterfileBroker.MasterfileGetParms.STORES_SYSTEMGetParms(CurrIssueRecord.DiNo, CurrIssueRecord.WhNo, CurrIssueRecord.YrNo)

            Dim WHParmRec As MasterfileBroker.STORES_SYSTEMRecord = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, lwhParms), MasterfileBroker.STORES_SYSTEMRecord)

            If WHParmRec IsNot Nothing Then
                ' In non-live mode for the issue's year, the extend is allowed only when the
                ' stores system GL mode is "E", the same rule LaunchAddScreen applies.
                If UserSecurityManager.USERSEC_ISYRXX.IsNonLiveMode(CurrIssueRecord.YrNo) AndAlso (Trim(WHParmRec.GLMode) <> "E") Then
                    DisplayStatusInMainForm("This issue can't be extended in non-live mode, because the GL Mode in your Stores System record is set to 'Expense Immediately")

                    Return
                Else

                    ' IssExtDays caps how many days after the issue date it may be extended, and 0
                    ' or an unparsable value means no cap. With a limit of 30, an issue dated 40
                    ' days ago gives a diff of 40 and is blocked, while one exactly 30 days old
                    ' passes.
                    Dim limit As Integer = 0
                    Integer.TryParse(WHParmRec.IssExtDays, limit)
                    If limit > 0 Then
                        Dim diff As Long = DateDiff(DateInterval.Day, CurrIssueRecord.DateStamp, Date.Today)
                        If diff > limit Then
                            DisplayStatusInMainForm("You can't extend an issue after " & limit.ToString & " day(s). " & diff.ToString & " day(s) have elapsed.")
                            Try
                                'Set the focus on the issue number field
                                txtIssueNo.Focus()
                            Catch ex As Exception

                            End Try
                            Return
                        End If
                    End If

                End If
            Else
                DisplayStatusInMainForm("Couldn't resolve WH parms record. Can't continue extending this issue.")
                Try
                    'Set the focus on the issue number field
                    txtIssueNo.Focus()
                Catch ex As Exception

                End Try
                Return
            End If

            If CurrIssueRecord.ItemRecords IsNot Nothing Then
                ' Issues with no item records skip the cap check.
                If CurrIssueRecord.ItemRecords.Length >= MAX_ITEMS Then
                    DisplayStatusInMainForm("No more issue items can be added to this order.")
                    Try
                        'Set the focus on the issue number field
                        txtIssueNo.Focus()
                    Catch ex As Exception

                    End Try
                    Return
                End If
            End If

            ' An open add form for issues blocks extending as well as adding.
            If frmMasterfileMaintenanceFormBase.GetMaintenanceScreenLoadedForMasterfile(New MasterfileBroker.ISSUERecord, DATA_FORM_MODE.FORM_ADD) IsNot Nothing Then
                MsgBox("You are already in the process of adding issue items", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Add issue items in progress")
                Return

            End If
            ' Only one edit-mode issue form may be open at a time.
            If frmMasterfileMaintenanceFormBase.IsMaintenanceScreenLoadedForMasterfile(New MasterfileBroker.ISSUERecord, DATA_FORM_MODE.FORM_EDIT) Then
                MsgBox("You are already in the process of extending an issue", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Extend issue items in progress")
                Return

            End If
            ' The edit form is owned by the main form and receives the current issue record.
            Dim issueInfoForm As New frmIssuesInfo(EntryPoint._mainForm, CurrIssueRecord)
            issueInfoForm.ShowForm(EntryPoint._mainForm, DATA_FORM_MODE.FORM_EDIT)

        End If


    End Sub

    ''' <summary>
    ''' Cancels part of one issue item. The item comes from the selected row's Tag, and any failure
    ''' reading it exits silently. After the warehouse, access, site, GL-mode, approval and
    ''' available-quantity checks, the dialog collects a quantity. An OK result sends the cancel
    ''' request dated with the server's software date, and the panel refreshes by searching again on
    ''' success.
    ''' </summary>
    Public Sub LaunchCancelIssueItemDialog(sender As Object, e As EventArgs)
        Try
            CurrRecord = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag, MasterfileBroker.ISSUE_ITEMRecord)
        Catch
            Return
        End Try

        If CurrRecord Is Nothing Then Exit Sub

        'Check validity of parms
        Try
            Dim warehouse As String = CurrRecord.WhNo

            ' Warehouse-parameter errors are swallowed just as in LaunchExtendScreen, so the
            ' remaining checks still run.
            Dim result As MasterfileBroker.ValidateWHParmsResult = MasterfileBroker.GetWHParmsValidationResult(sender, e, warehouse)
            If result Is Nothing OrElse result.IsAllValid = False Then
                MasterfileBroker.ShowWHParmsValidationDialog(sender, e, result)
                Return
            End If

        Catch ex As Exception
        End Try

        ' Inspect access on the item is checked before site access; either failure ends the action
        ' with a status message.
        If Not CurrRecord.Access.InspectAccess Then
            DisplayStatusInMainForm("You do not have access to this record")
            Exit Sub
        ElseIf Not GlobalServerCalls.IsSiteAccessible(CurrRecord.SiteNo) Then
            DisplayStatusInMainForm("You do not have access to this record's site")
            Exit Sub
        End If

        ' GL mode and approval come from the loaded issue header rather than the row's item
        ' record. Issues with GL mode "X" are expensed immediately, so they are refused here and
        ' the message points to a credit instead.
        If CurrIssueRecord.GLMode = "X" Then
            DisplayStatusInMainForm("Issue is expended immediately, must do a credit")
            Exit Sub
        Else
            If UserSecurityManager.USERSEC_ISUPDT.AllowCancel = UserSecurityManager.USERSEC_ISUPDT.CancelOptions.DisallowCancelIfApproved AndAlso CurrIssueRecord.IsApproved = True Then
                DisplayStatusInMainForm("Issue is approved - No cancels with your security")
                Exit Sub
            End If
        End If


        ' Zero or negative available quantity ends the action before the dialog opens.
        If CurrRecord.QtyAvailableForCancel <= 0.0 Then
            DisplayStatusInMainForm("There is no quantity available to cancel")
            Exit Sub
        End If

        'Show dialog
        With dlgCancelIssueItem

            'Show current issue item record
            .DisplayIssueItem(CurrRecord)

            'Now show it
            .ShowDialog()

            If .DialogResult = DialogResult.OK Then
                ' The dialog's CancelledQty is read only after an OK result.
                Dim CancelledQty As Double = .CancelledQty

                Try

                    'Get sw date
                    Dim swDate As Date = GlobalServerCalls.GetSoftwareDate(CurrRecord.YrNo).SoftwareDate
                    ' The district is the global one, while the warehouse, FY, issue number and
                    ' line number come from the item record.
                    Dim delReq As MasterfileBroker.CancelIssueItemRequestParms = New MasterfileBroker.CancelIssueItemRequestParms(__GlobalDistrict.DistNo, CurrRecord.WhNo, CurrRecord.YrNo, CurrRecord.TheIssueRecord.IssueNo, CurrRecord.LineNo, swDate, CancelledQty)
                    Dim reqResult As MasterfileBroker.MasterfileAddChangeDeleteResult = MasterfileBroker.CancelIssueItemRecord(EntryPoint._MySocketProxy, delReq)
                    ' A Nothing result produces no message at all; exceptions are reported with
                    ' their text in the catch below.
                    If reqResult IsNot Nothing Then
                        If reqResult.IsSuccessful Then
                            PerformSearch()
                            DisplayStatusInMainForm("The cancel request has been processed successfully")
                        Else
                            DisplayStatusInMainForm("The cancel request could not be completed. Msg from server: " & Trim(reqResult.ServerMessage))
                        End If
                    End If


                Catch ex As Exception
                    DisplayStatusInMainForm("The cancel request could not be completed. " & ex.Message)
                End Try

            End If
        End With
    End Sub
#End Region
    ''' <summary>
    '''     Dealing with the issues
    ''' </summary>
    Public Sub ShowSelectedRecord(ByVal mode As DATA_FORM_MODE, ByVal showOnlyIfSummaryFormIsAlreadyVisible As Boolean)
        ' For every mode except add, the current row's Tag replaces CurrRecord, and a missing row
        ' exits quietly. Add mode keeps whatever CurrRecord already holds. The only visible effect
        ' is the no-access message.
        If mode <> DATA_FORM_MODE.FORM_ADD Then
            Try
                CurrRecord = CType(grdSearchResults.Rows(grdSearchResults.GetCurrentRow).Tag, MasterfileBroker.ISSUE_ITEMRecord)
            Catch
                Exit Sub
            End Try
        End If

        If CurrRecord IsNot Nothing AndAlso Not CurrRecord.Access.InspectAccess Then
            DisplayStatusInMainForm("You do not have access to this record")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    '''     Searching the grid table based the provided parameters
    ''' </summary>
    Public Sub PerformSearch()

        ' Clears any earlier status first, so a successful search leaves the status empty unless a
        ' later step posts a message.
        DisplayStatusInMainForm(Nothing) 'clear status
        'First, make sure we have the fields needed to make a valid search
        If Not ValidateSearchParms() Then Return

        ' Passing Me rather than txtIssueNo bypasses the Tab gate in HandleIssueNoValidation and
        ' suppresses its issue-box-specific status messages.
        HandleIssueNoValidation(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Builds a small HTML page from CurrStockItem's number, short description, key and display
    ''' description, with the number as a link whose href is "inspect". CurrStockItem must be set
    ''' before calling, since its fields are read directly.
    ''' </summary>
    Private Function GetDefaultHTMLContent() As String
        Dim sb As StringBuilder = New StringBuilder

        sb.AppendLine("<html>")
        sb.AppendLine("<head>")
        sb.AppendLine("<title>")
        sb.AppendLine("Stock Tracking Info")
        sb.AppendLine("</title>")
        sb.AppendLine("</head>")
        sb.AppendLine("<body>")
        sb.AppendLine("<h2>Stock Item Info:</h2><br>")
        sb.AppendLine("<b>No: </b><a href=""inspect"">" & CurrStockItem.SkNo & "</a><hr>")
        sb.AppendLine("<b>Description: </b> " & CurrStockItem.ShortDesc & "<br>")
        sb.AppendLine("<b>ID: </b> " & CurrStockItem.Key & "<br>")
        sb.AppendLine("<b>Internal Desc: </b> " & CurrStockItem.DisplayDesc & "<br><hr>")
        sb.AppendLine("</body>")
        sb.AppendLine("</html>")

        Return sb.ToString

    End Function
    ''' <summary>
    '''     Displaying the search result in the grid
    ''' </summary>
    Friend Sub DisplaySearchResults(ByVal searchResults() As MasterfileRecordBase)


    End Sub


    Public Sub UpdateRecordOnGrid(ByVal rec As MasterfileRecordBase)

    End Sub

    Public Sub RemoveRecordFromGrid(ByVal rec As MasterfileRecordBase)

    End Sub


    ''' <summary>
    '''     Doing the database search tasks
    ''' </summary>
    Friend Function GetRecords(ByVal parms As MasterfileBroker.GenericMasterfileSearchParms) As MasterfileRecordBase()
        ' Forwards the search parameters to the broker over the main socket proxy, together with a
        ' new STOCK_SITERecord.
        Return MasterfileBroker.SearchMasterfileRecord(EntryPoint._MySocketProxy, parms, New MasterfileBroker.STOCK_SITERecord)
    End Function


#Region "Field Specific Subs"
    ''' <summary>
    '''     Clearing the search fields
    ''' </summary>
    Friend Sub ClearSearchPanel()
        ' Resets the search boxes to the global selection: the FY box takes characters 2 and 3 of
        ' the global FY, so "2024" becomes "24". Clearing the issue box and then validating with
        ' Me as sender clears the results and shows "<ISSUE NOT ON FILE>" without a status
        ' message. Any error is ignored.
        Try
            txtFY.Text = __GlobalFY.FY.Substring(2, 2)
            txtWH.Text = __GlobalWarehouse.Key
            FormatNumericFields()
            txtIssueNo.Clear()
            HandleIssueNoValidation(Me, EventArgs.Empty)
            DisplayStatusInMainForm(Nothing)
            txtIssueNo.Focus()
        Catch
        End Try
    End Sub

    ''' <summary>
    '''     Clearing the data from the grid
    ''' </summary>
    Friend Sub ClearResultsGrid()
        ' Each label's Tag holds its caption prefix, and HandleIssueNoValidation appends values to
        ' that prefix. Resetting Text to Tag therefore removes the previous issue's values while
        ' keeping the captions.
        grdSearchResults.ClearGrid()


        lblOrderDate.Text = CStr(lblOrderDate.Tag)
        lblGLMode.Text = CStr(lblGLMode.Tag)
        lblAcctCtrl.Text = CStr(lblAcctCtrl.Tag)
        lblOrderDescription.Text = Nothing
        lblSiteNo.Text = CStr(lblSiteNo.Tag)
        lblSiteName.Text = CStr(lblSiteName.Tag)

        lblApprovalStatus_1.Text = CStr(lblApprovalStatus_1.Tag)
        lblApprovalDate_1.Text = CStr(lblApprovalDate_1.Tag)
        lblApprovalTime_1.Text = CStr(lblApprovalTime_1.Tag)

        lblApprovalStatus_2.Text = CStr(lblApprovalStatus_2.Tag)
        lblApprovalDate_2.Text = CStr(lblApprovalDate_2.Tag)
        lblApprovalTime_2.Text = CStr(lblApprovalTime_2.Tag)

        lblApprovalStatus_3.Text = CStr(lblApprovalStatus_3.Tag)
        lblApprovalDate_3.Text = CStr(lblApprovalDate_3.Tag)
        lblApprovalTime_3.Text = CStr(lblApprovalTime_3.Tag)

        lblApprover_1.Text = CStr(lblApprover_1.Tag)
        lblApprover_2.Text = CStr(lblApprover_2.Tag)
        lblApprover_3.Text = CStr(lblApprover_3.Tag)

        lblAddedBy.Text = CStr(lblAddedBy.Tag)
        lblLastChangedBy.Text = CStr(lblLastChangedBy.Tag)

    End Sub
    ''' <summary>
    '''     Clearing all the data information in the form
    ''' </summary>
    Sub ClearAll()
        ' ClearSearchPanel already clears the grid through HandleIssueNoValidation;
        ' ClearResultsGrid then resets the grid and labels again.
        ClearSearchPanel()
        ClearResultsGrid()
    End Sub


    ''' <summary>
    ''' Opens stock tracking for the selected item. The stock record is fetched on first use, keyed
    ''' by the global district and the item's warehouse, FY and stock number. It is cached on the
    ''' item record so later track or inspect actions on the same row skip the server call.
    ''' </summary>
    Public Sub TrackStockItem(ByVal sender As Object, ByVal e As EventArgs)
        Dim row As DataGridViewRow = Nothing
        Try
            row = grdSearchResults.CurrentRow
        Catch
        End Try

        If row IsNot Nothing Then
            Dim srec As MasterfileBroker.ISSUE_ITEMRecord = Nothing
            Try
                srec = TryCast(row.Tag, MasterfileBroker.ISSUE_ITEMRecord)
            Catch
            End Try
            If srec IsNot Nothing Then
                If srec.TheStockRecord Is Nothing Then
                    srec.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, srec.WhNo, srec.YrNo, srec.SkNo))
                End If

                GlobalServerCalls.LaunchStockTracking(srec.TheStockRecord)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Same lazy stock lookup and caching as TrackStockItem, but opens the inspect view with this
    ''' control passed as the first argument.
    ''' </summary>
    Public Sub InspectStockItem(ByVal sender As Object, ByVal e As EventArgs)
        Dim row As DataGridViewRow = Nothing
        Try
            row = grdSearchResults.CurrentRow
        Catch
        End Try

        If row IsNot Nothing Then
            Dim srec As MasterfileBroker.ISSUE_ITEMRecord = Nothing
            Try
                srec = TryCast(row.Tag, MasterfileBroker.ISSUE_ITEMRecord)
            Catch
            End Try

            If srec IsNot Nothing Then
                If srec.TheStockRecord Is Nothing Then
                    srec.TheStockRecord = MasterfileBroker.GetStockRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.STOCKGetParms(__GlobalDistrict.DistNo, srec.WhNo, srec.YrNo, srec.SkNo))
                End If


                GlobalServerCalls.LaunchStockInspect(Me, srec.TheStockRecord)
            End If
        End If

    End Sub

#End Region

#End Region

#Region "Event Procedures"


#Region "Main Menu Handlers"

#End Region

#Region "Context Menu Handlers"
    ''' <summary>
    ''' Context-menu inspect entry; delegates to InspectStockItem with the original sender and event
    ''' args.
    ''' </summary>
    Private Sub tsmViewStock_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmInspectStock.Click
        InspectStockItem(sender, e)
    End Sub

    ''' <summary>
    ''' Context-menu track entry; delegates to TrackStockItem.
    ''' </summary>
    Private Sub tsmTrack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmTrackStock.Click
        TrackStockItem(sender, e)
    End Sub

    ''' <summary>
    '''     This event is triggered when entered key is pressed within the grid
    ''' </summary>
    Private Sub grdSearchResults_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSearchResults.KeyDown
        ' Enter on a non-empty grid with a current row is routed to the double-click handler with
        ' the current cell. Setting Handled stops the grid's own Enter handling.
        If e.KeyCode = Keys.Enter Then
            Try
                'Do nothing if the grid is blank
                If grdSearchResults.RowCount <= 0 Then Return

                'Do nothing if there's no row selected
                If grdSearchResults.GetCurrentRow < 0 Then Return

                grdSearchResults_CellDoubleClick(sender, New DataGridViewCellEventArgs(grdSearchResults.GetCurrentColumn, grdSearchResults.GetCurrentRow))
                e.Handled = True
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    '''     This event is triggered by mouse up activity
    ''' </summary>
    Private Sub grdSearchResults_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseUp
        ' The context menu opens only when the right-click lands on a data cell, not on headers or
        ' empty space.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ht As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            If ht.Type = DataGridViewHitTestType.Cell AndAlso ht.RowIndex >= 0 Then
                cmsContext1.Show(grdSearchResults, New Point(e.X, e.Y))
            End If
        End If
    End Sub

    ''' <summary>
    ''' MouseDown fires before MouseUp, so the clicked row is selected before the context menu
    ''' appears, and its actions then use that row's Tag.
    ''' </summary>
    Private Sub grdSearchResults_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdSearchResults.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ht As DataGridView.HitTestInfo = grdSearchResults.HitTest(e.X, e.Y)
            If ht.Type = DataGridViewHitTestType.Cell AndAlso ht.RowIndex >= 0 Then
                Try
                    grdSearchResults.GoToRow(ht.RowIndex)
                Catch
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    '''     This events handles grid cell double click
    ''' </summary>
    Private Sub grdSearchResults_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdSearchResults.CellDoubleClick
        ' A row index of -1 is the column header, which is ignored.
        If e.RowIndex <> -1 Then ShowSelectedRecord(TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.FORM_VIEW, False)
    End Sub


#End Region

#Region "Misc Control Handlers"

#Region "Field Specific Handlers"
    ''' <summary>
    ''' Set when Tab is pressed in the issue box and cleared by HandleIssueNoValidation. A lookup
    ''' from txtIssueNo.Validated therefore runs only when focus left through Tab; Enter searches
    ''' through txtIssueNo_KeyDown instead.
    ''' </summary>
    Private TabPressedOnIssueNo As Boolean

    ''' <summary>
    '''     This event monitors the tab keys
    ''' </summary>
    Private Sub txtIssueNo_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtIssueNo.PreviewKeyDown
        If e.KeyData = Keys.Tab Then
            TabPressedOnIssueNo = True
        End If
    End Sub

    ''' <summary>
    '''     Handles the numeric values and formats them properly
    ''' </summary>
    Private Sub HandleNumericFieldsValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _
        txtFY.Validating, _
        txtWH.Validating, _
        txtIssueNo.Validating

        ' Shared Validating handler for the three boxes. After numeric formatting, a warehouse box
        ' also resolves its record: the label gets the abbreviated name and the record in its Tag,
        ' or the marker text and a Nothing Tag when the box is empty or the warehouse is not
        ' found.
        If sender Is Nothing Then Exit Sub

        'process all numeric values
        VirtualReportForm.ValidateNumericValues(sender, e)

        If sender Is txtWH Then
            Dim goodColor As Color = Color.Blue
            Dim badColor As Color = Color.Maroon
            Dim WH As String = txtWH.Text
            If Not String.IsNullOrEmpty(WH) Then

                ' The warehouse is looked up in the global district using the text as formatted by
                ' ValidateNumericValues.
                Dim whRecord As MasterfileBroker.WAREHOUSERecord = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, WH)), MasterfileBroker.WAREHOUSERecord)
                If whRecord IsNot Nothing Then

                    With Me.lblWHName
                        .ForeColor = goodColor
                        .Text = Trim(CType(whRecord.Value, TELTANORSystem.Databases.STRSYS.WAREHOUSE).NameAbbr)
                        .Tag = whRecord
                    End With
                Else
                    With lblWHName
                        .ForeColor = badColor
                        .Text = "<WH NOT DEFINED>"
                        .Tag = Nothing
                    End With
                End If
            Else
                With lblWHName
                    .ForeColor = badColor
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                End With
            End If
        End If
    End Sub

    ''' <summary>
    '''     Validating FY
    ''' </summary>
    Private Sub HandleFYValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFY.Validated
        'Validate FY parameter
        Try
            ' An empty FY turns non-live mode off; otherwise the flag follows the security setting
            ' for that year, and the caption is rewritten to match. When the inputs pass
            ' validation, the issue is reloaded with the box as sender. Any error is swallowed.
            Dim FY As String = txtFY.Text
            If String.IsNullOrEmpty(FY) Then
                IsNonLiveMode = False
            Else
                IsNonLiveMode = UserSecurityManager.USERSEC_ISYRXX.IsNonLiveMode(FY)
            End If


            If CallingNode IsNot Nothing Then
                If IsNonLiveMode Then
                    lblCaption.Text = Trim(CallingNode.Text) & " (Non-Live)"
                Else
                    lblCaption.Text = Trim(CallingNode.Text)
                End If

            End If

            If Not ValidateSearchParms() Then Return

            HandleIssueNoValidation(sender, e)

        Catch
        End Try
    End Sub

    ''' <summary>
    '''     Validating the warehouse
    ''' </summary>
    Private Sub HandleWarehouseValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWH.Validated
        ' Repeats the warehouse lookup done in the Validating handler, then reloads the issue when
        ' all search inputs pass validation. ValidateSearchParms reruns FormatNumericFields, so
        ' the label is resolved again before the access checks.
        Dim WH As String = txtWH.Text
        Dim goodColor As Color = Color.Blue
        Dim badColor As Color = Color.Maroon

        If Not String.IsNullOrEmpty(WH) Then
            Dim whRecord As MasterfileBroker.WAREHOUSERecord = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.WAREHOUSEGetParms(__GlobalDistrict.DistNo, WH)), MasterfileBroker.WAREHOUSERecord)
            If whRecord IsNot Nothing Then

                With Me.lblWHName
                    .ForeColor = goodColor
                    .Text = Trim(CType(whRecord.Value, TELTANORSystem.Databases.STRSYS.WAREHOUSE).NameAbbr)
                    .Tag = whRecord
                End With
            Else
                With lblWHName
                    .ForeColor = badColor
                    .Text = "<WH NOT DEFINED>"
                    .Tag = Nothing
                End With
            End If
        Else
            With lblWHName
                .ForeColor = badColor
                .Text = "<WH NOT DEFINED>"
                .Tag = Nothing
            End With
        End If
        If ValidateSearchParms() = True Then HandleIssueNoValidation(sender, e)
    End Sub

    ''' <summary>
    '''     Handles validations based on the issue number
    ''' </summary>
    Public Sub HandleIssueNoValidation(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIssueNo.Validated
        ' Loads the issue for the entered district, warehouse, FY and number, then fills the
        ' header labels and the item grid. When the sender is txtIssueNo, it runs only after a
        ' Tab, and the flag is reset on every path through the gate.
        Try


            If sender Is txtIssueNo AndAlso TabPressedOnIssueNo = False Then
                Return
            Else
                TabPressedOnIssueNo = False
            End If
        Catch ex As Exception

        End Try


        ' Approval and audit values appear in black, while the "<ISSUE NOT ON FILE>" marker
        ' appears in bold maroon.
        Dim goodColor As Color = Color.Black
        Dim badColor As Color = Color.Maroon
        Dim eFont As Font = lblSiteNo.Font
        Dim eFont2 As Font = lblWHName.Font

        'First disable and clear report-specific controls
        ClearResultsGrid()
        ' Clearing first means every early return below leaves an empty grid and no current issue.
        CurrIssueRecord = Nothing

        'First do we have a WH name? If not, no sense in going on
        If lblWHName.Tag Is Nothing Then
            ' Without a resolved warehouse, the lookup is skipped and the description shows the
            ' not-on-file marker.
            With lblOrderDescription
                .ForeColor = badColor
                .Font = New Font(.Font, FontStyle.Bold)
                .Text = "<ISSUE NOT ON FILE>"
                .Tag = Nothing
            End With
            Return
        End If

        'If not, do we have a valid issue number?
        Dim WH As String = txtWH.Text
        Dim FY As String = txtFY.Text

        Dim IssueNo As String = txtIssueNo.Text
        'First do we have an FY? If not, no sense in going on (the searches below only work if we search by FY)
        If String.IsNullOrEmpty(FY) Then
            With lblOrderDescription
                .ForeColor = badColor
                .Font = New Font(.Font, FontStyle.Bold)
                .Text = "<ISSUE NOT ON FILE>"
                .Tag = Nothing
            End With
            Return
        End If

        'Searching
        If Not String.IsNullOrEmpty(IssueNo) Then
            ' The same parameter object drives both the header lookup and the item lookup below.
            Dim parms As MasterfileBroker.MasterfileGetParms.IssueHeaderAndDetailGetParms = New MasterfileBroker.MasterfileGetParms.IssueHeaderAndDetailGetParms(__GlobalDistrict.DistNo, WH, FY, IssueNo)
            Dim recs() As MasterfileBroker.ISSUERecord = MasterfileBroker.GetIssueHeaderRecords(EntryPoint._MySocketProxy, parms)
            If recs IsNot Nothing Then
                ' Only the first returned header is used.
                CurrIssueRecord = recs(0)
                If CurrIssueRecord Is Nothing Then
                    DisplayStatusInMainForm("Issue No not on file")
                    Return
                End If

                ' The site is fetched by the issue's district and site number, and the warehouse
                ' record is reused from the label Tag instead of being fetched again.
                CurrIssueRecord.TheSiteRecord = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, New MasterfileBroker.MasterfileGetParms.SITEGetParms(CurrIssueRecord.DiNo, CurrIssueRecord.SiteNo)), MasterfileBroker.SITERecord)
                CurrIssueRecord.TheWHRecord = TryCast(lblWHName.Tag, MasterfileBroker.WAREHOUSERecord)
                CurrIssueRecord.ItemRecords = MasterfileBroker.GetIssueItemRecords(EntryPoint._MySocketProxy, parms)

                'Assign control values
                Dim issue As TELTANORSystem.Databases.STRSYS.ISSUE = CType(CurrIssueRecord.Value, TELTANORSystem.Databases.STRSYS.ISSUE)
                Dim theSite As TELTANORSystem.Databases.STRSYS.SITE = Nothing
                If CurrIssueRecord.TheSiteRecord IsNot Nothing Then theSite = CType(CurrIssueRecord.TheSiteRecord.Value, TELTANORSystem.Databases.STRSYS.SITE)

                With lblOrderDescription
                    .ForeColor = goodColor
                    .Font = New Font(.Font, FontStyle.Regular)
                    .Text = Trim(issue.Desc)
                    .Tag = CurrIssueRecord

                End With

                ' Each label shows its Tag prefix followed by the value, which ClearResultsGrid
                ' later strips back to the prefix.
                lblOrderDate.Text = CStr(lblOrderDate.Tag) & GetDateInStandardTELTANORFomat(issue.DateStamp)
                lblGLMode.Text = CStr(lblGLMode.Tag) & GetGLModeDescription(Trim(issue.GlMode))
                Dim acctCtrl As String = Nothing
                Try
                    ' Only the first character of the account-control field is looked up. An empty
                    ' value makes Substring throw; the error is caught and leaves Nothing, so no
                    ' description is appended.
                    If issue.AcctControl IsNot Nothing Then acctCtrl = issue.AcctControl.Substring(0, 1)
                Catch
                End Try
                lblAcctCtrl.Text = CStr(lblAcctCtrl.Tag) & GetAcctCtrlDescription(acctCtrl)
                lblSiteNo.Text = CStr(lblSiteNo.Tag) & issue.SiteNo
                lblSiteName.Text = CStr(lblSiteName.Tag) & Trim(theSite.Name)

                Dim ApprovalStatus As String
                ' Each of the three approval levels shows its date, time and approver only when
                ' its status is "A"; any other status resets those labels to their bare prefixes.
                ApprovalStatus = Trim(CurrIssueRecord.ApprovalStatus(0))
                lblApprovalStatus_1.Text = CStr(lblApprovalStatus_1.Tag) & ApprovalStatus
                If ApprovalStatus = "A" Then
                    lblApprovalDate_1.Text = CStr(lblApprovalDate_1.Tag) & GetDateInStandardTELTANORFomat(CurrIssueRecord.ApprovalDate(0))
                    lblApprovalTime_1.Text = CStr(lblApprovalTime_1.Tag) & MakeTime(CurrIssueRecord.ApprovalTime(0))
                    lblApprover_1.Text = CStr(lblApprover_1.Tag) & Trim(CurrIssueRecord.ApprOprId(0))
                Else
                    lblApprovalDate_1.Text = CStr(lblApprovalDate_1.Tag)
                    lblApprovalTime_1.Text = CStr(lblApprovalTime_1.Tag)
                    lblApprover_1.Text = CStr(lblApprover_1.Tag)
                End If

                ApprovalStatus = Trim(CurrIssueRecord.ApprovalStatus(1))
                lblApprovalStatus_2.Text = CStr(lblApprovalStatus_2.Tag) & ApprovalStatus
                If ApprovalStatus = "A" Then
                    lblApprovalDate_2.Text = CStr(lblApprovalDate_2.Tag) & GetDateInStandardTELTANORFomat(CurrIssueRecord.ApprovalDate(1))
                    lblApprovalTime_2.Text = CStr(lblApprovalTime_2.Tag) & MakeTime(CurrIssueRecord.ApprovalTime(1))
                    lblApprover_2.Text = CStr(lblApprover_2.Tag) & Trim(CurrIssueRecord.ApprOprId(1))
                Else
                    lblApprovalDate_2.Text = CStr(lblApprovalDate_2.Tag)
                    lblApprovalTime_2.Text = CStr(lblApprovalTime_2.Tag)
                    lblApprover_2.Text = CStr(lblApprover_2.Tag)
                End If

                ApprovalStatus = Trim(CurrIssueRecord.ApprovalStatus(2))
                lblApprovalStatus_3.Text = CStr(lblApprovalStatus_3.Tag) & ApprovalStatus
                If ApprovalStatus = "A" Then
                    lblApprovalDate_3.Text = CStr(lblApprovalDate_3.Tag) & GetDateInStandardTELTANORFomat(CurrIssueRecord.ApprovalDate(2))
                    lblApprovalTime_3.Text = CStr(lblApprovalTime_3.Tag) & MakeTime(CurrIssueRecord.ApprovalTime(2))
                    lblApprover_3.Text = CStr(lblApprover_3.Tag) & Trim(CurrIssueRecord.ApprOprId(2))
                Else
                    lblApprovalDate_3.Text = CStr(lblApprovalDate_3.Tag)
                    lblApprovalTime_3.Text = CStr(lblApprovalTime_3.Tag)
                    lblApprover_3.Text = CStr(lblApprover_3.Tag)
                End If

                ' Quantities in the grid use 2 decimals when __IsQDBI is set and 0 otherwise,
                ' whereas the printout formats quantities with __DecPrec.
                Dim issuePrec As Integer = CInt(IIf(__IsQDBI, 2, 0))

                Dim totalAddtlCost As Decimal
                totalAddtlCost = CurrIssueRecord.TotalAddtlCost
                Dim totalOrderCost As Decimal
                totalOrderCost = CurrIssueRecord.TotalOrderCost

                Dim dteAdd As Date = New Date()
                Dim dteChg As Date = New Date()
                Dim strAdd As String = Nothing
                Dim strChg As String = Nothing
                Dim sAdd As String = Nothing
                Dim sChg As String = Nothing
                Dim sTime As String = Nothing
                strAdd = Nothing
                strChg = Nothing
                sAdd = Nothing
                sChg = Nothing

                'Audit info
                strAdd = Trim(issue.OprIdAdd)
                strChg = Trim(issue.OprIdChg)
                dteAdd = issue.DateAdded
                dteChg = issue.DateChged
                ' A zero date shows as "??/??/????" instead of a formatted date.
                sAdd = CType(IIf(isZeroDate(dteAdd), "??/??/????", GetDateInStandardTELTANORFomat(dteAdd)), String)
                sChg = CType(IIf(isZeroDate(dteChg), "??/??/????", GetDateInStandardTELTANORFomat(dteChg)), String)
                sTime = MakeTime(issue.TimeStamp)
                ' There is only one time stamp. It goes on the added-by line when the issue was
                ' never changed, and on the changed-by line otherwise.
                If isZeroDate(dteChg) Then
                    Me.lblAddedBy.Text = "Added by: " & strAdd & " on: " & sAdd & " at: " & sTime
                    Me.lblLastChangedBy.Text = Nothing
                Else
                    Me.lblAddedBy.Text = "Added by: " & strAdd & " on: " & sAdd
                    Me.lblLastChangedBy.Text = "Changed by: " & strChg & " on: " & sChg & " at: " & sTime
                End If

                If CurrIssueRecord.ItemRecords IsNot Nothing Then
                    Dim i As Integer = 0

                    With grdSearchResults
                        'Add rows to grid (saving record in grid row Tag so we can display its details on the record form)
                        For Each itemRec As MasterfileBroker.ISSUE_ITEMRecord In CurrIssueRecord.ItemRecords
                            'Add a row
                            .AddRow()

                            'Add fields
                            .SetCellValue(0, i, issue.WhNo)
                            ' Columns 0 to 6 repeat header and site fields on every row, while
                            ' columns 7 to 26 hold the item's own values; OutputGrid shows columns
                            ' 0 to 7 only during output.
                            .SetCellValue(1, i, issue.YrNo)
                            .SetCellValue(2, i, issue.No)

                            ' Zero dates leave their cells empty, here and in the two audit-date
                            ' columns below.
                            Dim orderDate As Date = issue.DateStamp
                            If Not isZeroDate(orderDate) Then
                                .SetCellValue(3, i, GetDateInStandardTELTANORFomat(orderDate))
                            End If

                            .SetCellValue(4, i, Trim(issue.Desc))

                            .SetCellValue(5, i, theSite.No)
                            .SetCellValue(6, i, Trim(theSite.Name))

                            .SetCellValue(7, i, itemRec.LineNo)
                            .SetCellValue(8, i, itemRec.SkNo)
                            .SetCellValue(9, i, itemRec.StockLongDescription)

                            .SetCellValue(10, i, FormatNumericString(itemRec.UnitPrice, "#0.0000"))
                            .SetCellValue(11, i, GetFormattedNumericValue(itemRec.OrderAmt, issuePrec, 9, True))

                            .SetCellValue(12, i, FormatNumericString(itemRec.TotalCost, "#,##0.00"))

                            .SetCellValue(13, i, itemRec.UnitOfIssue)

                            .SetCellValue(14, i, GetStatusDescription(Trim(itemRec.Status)))

                            ' The picklist column is filled only for a positive number; a blank or
                            ' non-numeric PLNo leaves it empty.
                            Dim picListNo As String = Trim(itemRec.PLNo)
                            Dim plNo As Integer = 0
                            Integer.TryParse(picListNo, plNo)
                            If plNo > 0 Then .SetCellValue(15, i, itemRec.PLNo)

                            ' The account class is formatted through acctDummy, matching the
                            ' district account title used as the column 16 header.
                            Dim acctClass As String = acctDummy.FormatAcct(itemRec.AcctClass)
                            .SetCellValue(16, i, acctClass)

                            .SetCellValue(17, i, GetFormattedNumericValue(itemRec.QtyBackIssued, issuePrec, 9, True))
                            .SetCellValue(18, i, GetFormattedNumericValue(itemRec.QtyBIRecvd, issuePrec, 9, True))
                            .SetCellValue(19, i, GetFormattedNumericValue(itemRec.CancelAmt, issuePrec, 9, True))
                            .SetCellValue(20, i, GetFormattedNumericValue(itemRec.IssueCredits, issuePrec, 9, True))
                            .SetCellValue(21, i, GetFormattedNumericValue(itemRec.NetQtyIssued, issuePrec, 9, True))

                            'Audit info
                            .SetCellValue(22, i, Trim(itemRec.AddedBy))
                            dteAdd = itemRec.DateAdded
                            If Not isZeroDate(dteAdd) Then
                                .SetCellValue(23, i, GetDateInStandardTELTANORFomat(dteAdd))
                            End If

                            .SetCellValue(24, i, Trim(itemRec.ChangedBy))
                            dteChg = itemRec.DateChanged
                            If Not isZeroDate(dteChg) Then
                                .SetCellValue(25, i, GetDateInStandardTELTANORFomat(dteChg))
                            End If

                            'Audit info
                            .SetCellValue(26, i, MakeTime(itemRec.TimeStamp))

                            ' i tracks the row just added, so each row's Tag holds its item record
                            ' for the context-menu and double-click actions.
                            .Rows(i).Tag = itemRec
                            i += 1
                        Next itemRec

                        'Sort by line#
                        If .RowCount > 1 Then .Sort(.Columns(7), System.ComponentModel.ListSortDirection.Ascending)

                        ' Sorting happens after every row carries its Tag, so each record stays
                        ' with its row. The first row is then selected so row-based actions have a
                        ' target.
                        If .RowCount > 0 Then .GoToRow(0)

                    End With
                End If

            Else
                ' The header lookup returned Nothing, so the panel shows the not-on-file marker.
                With lblOrderDescription
                    .ForeColor = badColor
                    .Font = New Font(.Font, FontStyle.Bold)
                    .Text = "<ISSUE NOT ON FILE>"
                    .Tag = Nothing
                End With

                ' The not-on-file status is posted only when the lookup came from the issue box
                ' itself.
                If sender Is txtIssueNo Then DisplayStatusInMainForm("Issue No not on file")
                Return
            End If
        Else
            With lblOrderDescription
                .ForeColor = badColor
                .Font = New Font(.Font, FontStyle.Bold)
                .Text = "<ISSUE NOT ON FILE>"
                .Tag = Nothing
            End With

            ' An empty issue number shows the marker; the prompt appears only when the issue box
            ' triggered the lookup.
            If sender Is txtIssueNo Then DisplayStatusInMainForm("Please enter the issue number to search")
            Return
        End If
    End Sub

    ''' <summary>
    ''' Keys.Return and Keys.Enter are the same key code. Either one runs the full PerformSearch
    ''' path, which validates FY and warehouse before loading.
    ''' </summary>
    Private Sub txtIssueNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtIssueNo.KeyDown
        Try

            If e.KeyCode = Keys.Return OrElse e.KeyCode = Keys.Enter Then
                Me.PerformSearch()
            End If
        Catch
        End Try

    End Sub

#End Region
    ''' <summary>
    ''' Context-menu cancel entry; it is enabled or disabled once at startup according to the cancel
    ''' security setting.
    ''' </summary>
    Private Sub tsmCancelItem_Click(sender As Object, e As EventArgs) Handles tsmCancelItem.Click
        LaunchCancelIssueItemDialog(sender, e)
    End Sub

#End Region
#End Region
End Class

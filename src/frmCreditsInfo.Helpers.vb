' Holds the constructors and helper routines for the credits form, which records a credit against
' one issue's item lines. The constructor sets the credit box to money or whole-number entry using
' the same __IsQDBI flag that later sets the grid's quantity decimals. PopulateIssueItems fills
' the grid from CurrIssueRecord and stores each item record in its row's Tag, which
' SelectIssueItemOnGrid and CheckDuplicateStockNumber then read back. UpdateCurrFYControl caches a
' fiscal-year control record, and ValidateCreditDate relies on that record unless the user may
' override the fiscal year. Grid column order from column 7 onward is saved to and restored from a
' '#'-separated settings string.
Imports System.Runtime.InteropServices
Imports TELTANORSystem.WCFServices.Wrappers.MarshallerObjects
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases.STRSYS
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORException
Imports TELTANORSystem.WCFServices.Wrappers
Imports TELTANORSystem.TELTANORNetBase
Imports System.ComponentModel
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORNetBase.UI2UI.UIObjectMarshaller

Partial Public Class frmCreditsInfo
    Inherits frmMasterfileMaintenanceFormBase

#Region "  Data Members  "
#End Region
#Region "  CTOR Area   "

    ''' <summary>
    ''' Main constructor; the two shorter overloads below forward here with
    ''' DATA_FORM_MODE.INVALID_MODE.
    ''' </summary>
    Public Sub New(
                  ByVal callingForm As System.Windows.Forms.Form,
                  ByVal mfr As MasterfileRecordBase,
                  ByVal mode As DATA_FORM_MODE
                  )

        MyBase.New(callingForm, mfr, mode)

        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        '

        'Add any initialization after the InitializeComponent() call.

        If __GlobalDistrict Is Nothing Then
            ' Nothing in this branch returns, so the rest of the constructor's setup still runs
            ' after CloseForm is called.
            MsgBox("Could not obtain GLDSYS.DISTRICT object.", MsgBoxStyle.Critical)
            Me.CloseForm()
        End If

        Try
            csmInspectStock.Image = _imageInspectStock
            csmTrackStock.Image = _imageTrackStock

            ' With __IsQDBI the credit accepts money with two decimals; otherwise it takes whole
            ' numbers only. PopulateIssueItems applies the same 2-or-0 choice to the grid
            ' quantities.
            If __IsQDBI Then
                With txtCredit
                    .ContentSpec = TELTANORTextSpec.NUMERIC_MONEY_SYMBOL_ALLOWED
                    .MoneyPrecision = 2
                    .TextAlign = System.Windows.Forms.HorizontalAlignment.Right
                End With

            Else
                With txtCredit
                    .ContentSpec = TELTANORTextSpec.INTEGER_ONLY
                    .MoneyPrecision = 0
                    .TextAlign = System.Windows.Forms.HorizontalAlignment.Right
                End With

            End If

        Catch ex As Exception
            'ignore
        End Try
        '

        Me._CurrAttachmentDocType = AttachmentDocType.Issue_Credit
        ' The attachment document type is assigned before PeformStartupChores is called.
        Me.PeformStartupChores()

    End Sub

    Public Sub New(ByVal callingForm As System.Windows.Forms.Form, ByVal mfr As MasterfileRecordBase)

        Me.New(callingForm, mfr, DATA_FORM_MODE.INVALID_MODE)

    End Sub

    Public Sub New(ByVal mfr As MasterfileRecordBase)

        ' Used when there is no calling form; Nothing is passed in its place.
        Me.New(Nothing, mfr, DATA_FORM_MODE.INVALID_MODE)

    End Sub

#End Region
#Region "  Private Methods Area  "
    ''' <summary>
    ''' Restores the display order saved by SaveGridDisplayOrder. Only the item columns, index 7
    ''' onward, are reordered, and the issue header columns 0 to 6 are left alone.
    ''' </summary>
    Private Sub LoadGridDisplayOrder()

        Try
            Dim settingsString As String = __SettingsCreditsGridDisplayIndexOrder
            If String.IsNullOrEmpty(Trim(settingsString)) Then
                Exit Sub

            End If

            Dim displayIndexList() As String = Split(settingsString, "#")
            If displayIndexList Is Nothing Then Exit Sub

            ' A 27-column grid needs at least 20 saved entries. The saved "a#b#...#" string splits
            ' into 21 pieces, the last one empty, so it passes, and the empty tail is never read.
            If displayIndexList.Length < grdSearchResults.ColumnCount - 7 Then Exit Sub

            Dim displayIndex As Integer
            For ndx As Integer = 7 To grdSearchResults.ColumnCount - 1

                ' Grid column ndx takes saved entry ndx-7, converted implicitly from String. A
                ' non-numeric entry throws and is swallowed, and columns already moved keep their
                ' new positions.
                displayIndex = displayIndexList(ndx - 7)
                grdSearchResults.Columns(ndx).DisplayIndex = displayIndex

            Next

        Catch ex As Exception
            'ignore
        End Try

    End Sub

    ''' <summary>
    ''' Writes one DisplayIndex per item column, each followed by "#". For example, columns 7 to 9
    ''' showing at positions 9, 7 and 8 give "9#7#8#".
    ''' </summary>
    Private Sub SaveGridDisplayOrder()

        Try
            ' Starts as Nothing. VB's & treats Nothing as an empty string, and if the grid has 7
            ' columns or fewer the loop never runs and Nothing is stored.
            Dim sttngs As String = Nothing
            For ndx As Integer = 7 To grdSearchResults.ColumnCount - 1

                sttngs = sttngs & grdSearchResults.Columns(ndx).DisplayIndex.ToString & "#"

            Next

            __SettingsCreditsGridDisplayIndexOrder = sttngs

        Catch ex As Exception
            'ignore
        End Try

    End Sub

    ''' <summary>
    ''' Event handler that keeps CurrFYControlRecord in step with the warehouse and fiscal-year
    ''' boxes. It clears the record when either selection is missing or inaccessible, and queries
    ''' the broker only when the box values differ from the cached record.
    ''' </summary>
    Private Sub UpdateCurrFYControl(sender As Object, e As System.EventArgs)

        Try
            If CurrWH Is Nothing OrElse Not CurrWH.IsAccessible Then
                CurrFYControlRecord = Nothing
                Exit Sub
            End If

            If CurrFY Is Nothing OrElse Not CurrFY.IsAccessible Then
                CurrFYControlRecord = Nothing
                Exit Sub
            End If
            Dim distNo As String = __GlobalDistrict.DistNo
            Dim fy As String = txtFY.Text
            Dim wh As String = txtWH.Text

            If CurrFYControlRecord IsNot Nothing Then
                With CurrFYControlRecord
                    ' The cache key is the text in txtWH and txtFY, not the CurrWH or CurrFY
                    ' objects, so matching text skips the fetch.
                    If .WHNo = wh AndAlso .YrNo = fy Then
                        Exit Sub

                    End If

                End With

            End If
            '

            Dim args As New MasterfileBroker.MasterfileGetParms.FY_CONTROLGetParms(distNo, wh, fy)
            ' If the fetch throws, the exception is swallowed and the previous record stays in
            ' place.
            CurrFYControlRecord = CType(MasterfileBroker.GetMasterfileRecord(EntryPoint._MySocketProxy, args), MasterfileBroker.FY_CONTROLRecord)

        Catch ex As Exception
            'ignore
        End Try

    End Sub

    Private Sub PopulateCreditDescriptionEx(ByRef cr As MasterfileBroker.CREDITRecord)
        '

        '
        cr.Description = {"", "", ""}
        ' May return txtReason.Lines instead, so the split follows hard line breaks rather than
        ' the control's wrapped lines.
        Dim lineList() As String = SplitMultilineText()
        '

        '
        Dim ndx As Integer = 0
        If lineList IsNot Nothing Then
            ndx = 0
            For Each line In lineList
                If ndx > 2 Then Exit For
                cr.Description(ndx) = line
                ndx += 1
            Next
        End If
        '

    End Sub

    ''' <summary>
    ''' Asks the native multiline edit control for its lines. With word wrap on, EM_GETLINECOUNT and
    ''' EM_GETLINE count and return the wrapped display lines, so one long typed paragraph can come
    ''' back as several entries.
    ''' </summary>
    Private Function SplitMultilineText() As String()
        '

        '
        Dim nLines As Integer = SendMessageINT(txtReason.Handle, EM_GETLINECOUNT, 0, IntPtr.Zero)
        ' Where the edit control does not answer its messages (Mono), the box's own lines stand in.
        If nLines = 0 Then Return txtReason.Lines
        Dim i As Integer = 0
        Dim ndx As Integer = 0
        Dim nr As Integer = 0
        Dim tmp As String = ""
        Dim p As IntPtr
        ' Sized from the line count the control reports, one slot per line.
        Dim s(nLines - 1) As String
        '

        '

        '
        For i = 0 To nLines - 1
            ' Get index of i-th line
            ndx = SendMessageINT(txtReason.Handle, EM_LINEINDEX, i, IntPtr.Zero)
            ' Get length of the i-th line
            nr = SendMessageINT(txtReason.Handle, EM_LINELENGTH, ndx, IntPtr.Zero)

            ' Declare a string of the right size
            tmp = New String("0"c, nr + 2)
            ' Set the initial size in chars
            Mid(tmp, 1, 1) = Chr(nr And 255)
            ' LSB
            Mid(tmp, 2, 1) = Chr(nr \ 256)
            ' MSB
            ' Create a pointer to a string buffer
            p = Marshal.StringToHGlobalAnsi(tmp)
            ' Fetch the line
            SendMessageINT(txtReason.Handle, EM_GETLINE, i, p)
            ' Get the string back as a VB string
            tmp = Marshal.PtrToStringAnsi(p)
            ' Cut off the additional chars
            tmp = tmp.Substring(0, nr)

            ' Add the line to the collection
            s(i) = tmp
            ' Each line's unmanaged buffer is freed inside the loop, so only one buffer is
            ' allocated at a time.
            Marshal.FreeHGlobal(p)
            p = IntPtr.Zero

        Next
        '

        '
        SplitMultilineText = s
        '

    End Function

    ''' <summary>
    ''' Rebuilds the grid for the current issue. The caption is reset from GroupBox3.Tag and the
    ''' credit fields are cleared before any rows are added. Any exception ends the fill silently,
    ''' leaving whatever rows were already added.
    ''' </summary>
    Private Sub PopulateIssueItems(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            grdSearchResults.ClearGrid()
            Me.GroupBox3.Text = CStr(Me.GroupBox3.Tag)
            Me.ClearCreditInformation(sender, e, False)

            If CurrIssueRecord.ItemRecords Is Nothing Then Exit Sub

            Dim r As ISSUE = CType(CurrIssueRecord.Value, ISSUE)
            Dim s As SITE = Nothing

            If CurrIssueRecord.TheSiteRecord Is Nothing Then
            Else
                s = CType(CurrIssueRecord.TheSiteRecord.Value, SITE)

            End If

            Dim numDecPlaces As Integer = IIf(__IsQDBI, 2, 0)
            Dim currRow As Integer = 0
            With grdSearchResults

                For Each ir As MasterfileBroker.ISSUE_ITEMRecord In CurrIssueRecord.ItemRecords
                    ' A line is listed if it still allows credits, or if the user's credit-update
                    ' security lets them see fully received lines. Encumbered lines are skipped in
                    ' either case.
                    If ir.CreditsAllowed OrElse
                            UserSecurityManager.USERSEC_CRUPDT.ShowFullyReceivedLines Then

                        '

                        'THERE HAS TO BE SOME VALID DATA HERE
                        If ir.IsEncumbered Then Continue For
                        '

                        '

                        .AddRow()
                        ' Columns 0 to 6 repeat the issue header and site on every row. Columns 7
                        ' to 26 hold the item's own values.
                        .SetCellValue(0, currRow, r.WhNo)
                        .SetCellValue(1, currRow, r.YrNo)
                        .SetCellValue(2, currRow, r.No)

                        Dim dt As Date = r.DateStamp

                        If Not isZeroDate(dt) Then .SetCellValue(3, currRow, GetDateInStandardTELTANORFomat(dt))

                        .SetCellValue(4, currRow, Trim(r.Desc))
                        .SetCellValue(5, currRow, s.No)
                        .SetCellValue(6, currRow, Trim(s.Name))

                        '
                        .SetCellValue(7, currRow, ir.LineNo)
                        .SetCellValue(8, currRow, ir.SkNo)
                        .SetCellValue(9, currRow, ir.StockLongDescription)
                        .SetCellValue(10, currRow, FormatNumericString(ir.UnitPrice, "#0.0000"))
                        .SetCellValue(11, currRow, GetFormattedNumericValue(ir.OrderAmt, numDecPlaces, 9, True))
                        .SetCellValue(12, currRow, FormatNumericString(ir.TotalCost, "#,##0.00"))
                        .SetCellValue(13, currRow, ir.UnitOfIssue)
                        .SetCellValue(14, currRow, Me.GetStatusDescription(Trim(ir.Status)))
                        .SetCellValue(15, currRow, ir.PLNo)
                        .SetCellValue(16, currRow, acctDummy.FormatAcct(ir.AcctClass))
                        .SetCellValue(17, currRow, GetFormattedNumericValue(ir.QtyBackIssued, numDecPlaces, 9, True))
                        .SetCellValue(18, currRow, GetFormattedNumericValue(ir.QtyBIRecvd, numDecPlaces, 9, True))
                        .SetCellValue(19, currRow, GetFormattedNumericValue(ir.CancelAmt, numDecPlaces, 9, True))
                        .SetCellValue(20, currRow, GetFormattedNumericValue(ir.IssueCredits, numDecPlaces, 9, True))
                        .SetCellValue(21, currRow, GetFormattedNumericValue(ir.NetQtyIssued, numDecPlaces, 9, True))

                        .SetCellValue(22, currRow, Trim(ir.AddedBy))
                        dt = ir.DateAdded
                        If Not isZeroDate(dt) Then .SetCellValue(23, currRow, GetDateInStandardTELTANORFomat(dt))
                        .SetCellValue(24, currRow, Trim(ir.ChangedBy))
                        dt = ir.DateChanged
                        If Not isZeroDate(dt) Then .SetCellValue(25, currRow, GetDateInStandardTELTANORFomat(dt))
                        .SetCellValue(26, currRow, MakeTime(ir.TimeStamp))
                        '

                        .Rows(currRow).Tag = ir
                        currRow += 1

                    End If
                Next
                '
                If .RowCount > 0 Then
                    ' After rows are sorted by line number, a row-enter for row 0 is raised only
                    ' when no item is current yet, so the first line becomes the selection.
                    .Sort(.Columns(7), ListSortDirection.Ascending)
                    If CurrIssueItemRecord Is Nothing Then
                        grdSearchResults_RowEnter(grdSearchResults, New System.Windows.Forms.DataGridViewCellEventArgs(10, 0))

                    End If
                    ' Line and stock entry, the stock toolbar buttons and navigation are enabled
                    ' only when at least one row was added.
                    txtLineNo.Editable = True
                    txtStockNo.Editable = True
                    Me.tsbTrackStock.Enabled = True
                    Me.tsbInspectStock.Enabled = True
                    Me.EnableDisableNavigationButtons(True)

                End If
                '

            End With

        Catch ex As Exception
            'ignore
        End Try

    End Sub

    ''' <summary>
    ''' Moves the grid to the row whose item has the same LineNo and returns True. A null item, an
    ''' empty grid or no match moves to row 0 and returns False, as does a swallowed exception,
    ''' since False is the function's default return.
    ''' </summary>
    Private Function SelectIssueItemOnGrid(ByVal issueItem As MasterfileBroker.ISSUE_ITEMRecord) As Boolean

        Dim rowNdx As Integer = -1
        Try
            '

            '
            If issueItem Is Nothing Then
                '
                rowNdx = 0
                grdSearchResults.GoToRow(rowNdx)
                Return False
                '

            End If
            '

            '
            If grdSearchResults.RowCount < 1 Then
                '
                rowNdx = 0
                grdSearchResults.GoToRow(rowNdx)
                Return False
                '

            End If
            '

            '
            For Each row As DataGridViewRow In grdSearchResults.Rows

                Dim ir As MasterfileBroker.ISSUE_ITEMRecord = TryCast(row.Tag, MasterfileBroker.ISSUE_ITEMRecord)
                If ir Is Nothing Then Continue For

                If ir.LineNo = issueItem.LineNo Then
                    rowNdx = row.Index
                    grdSearchResults.GoToRow(rowNdx)
                    Return True

                End If

            Next
            '

            '
            rowNdx = 0
            grdSearchResults.GoToRow(rowNdx)
            Return False
            '

        Catch ex As Exception
            'ignore
        End Try
        '

    End Function

    ''' <summary>
    ''' Maps codes to display text. Both the letter codes and their numeric forms ("1" = E, "2" = X)
    ''' map to the same description. Dictionary.Add throws on a repeated key, so this must run only
    ''' once per form.
    ''' </summary>
    Private Sub InitDescriptionDictionaries()

        With _glModeDictionary
            .Add("E", "E (Encumber on entry/Expense when picked)")
            .Add("X", "X (Expense immediately on entry)")
            '
            ' convert numeric values to the corresponding description
            '
            ' 1 = E
            .Add("1", "E (Encumber on entry/Expense when picked)")

            ' 2 = X
            .Add("2", "X (Expense immediately on entry)")

        End With

        With _statusDictionary
            .Add("E", "Encumbered")
            .Add("X", "Expensed")
            '
            ' convert numeric values to the corresponding description
            '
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
    ''' Unknown or null codes return Nothing, so the caller shows nothing.
    ''' </summary>
    Private Function GetGLModeDescription(ByVal glmode As String) As String

        If glmode Is Nothing Then Return Nothing
        If _glModeDictionary.ContainsKey(glmode) Then
            Return _glModeDictionary.Item(glmode)

        Else
            Return Nothing

        End If

    End Function

    ''' <summary>
    ''' Shows "Y" as "P" and passes any other non-empty flag through unchanged. A null or empty flag
    ''' gives Nothing.
    ''' </summary>
    Private Function GetApprovalFlagDisplayString(ByVal flag As String) As String

        '
        If String.IsNullOrEmpty(flag) Then Return Nothing
        Return CStr(IIf(flag = "Y", "P", flag))
        '

    End Function

    Private Function GetAcctCtrlDescription(ByVal code As String) As String

        If code Is Nothing Then Return Nothing
        If _acctCtrlDictionary.ContainsKey(code) Then
            Return _acctCtrlDictionary.Item(code)

        Else
            Return Nothing

        End If

    End Function

    ''' <summary>
    ''' Grid column 14 uses this, so an unknown status leaves that cell blank.
    ''' </summary>
    Private Function GetStatusDescription(ByVal status As String) As String

        If status Is Nothing Then Return Nothing
        If _statusDictionary.ContainsKey(status) Then
            Return _statusDictionary.Item(status)

        Else
            Return Nothing

        End If

    End Function

    ''' <summary>
    ''' Reports whether any listed item already carries this stock number. The comparison is exact,
    ''' so it is case-sensitive and does not trim. Rows without an item record in Tag are ignored.
    ''' </summary>
    Private Function CheckDuplicateStockNumber(ByVal skNo As String) As Boolean

        '
        If String.IsNullOrEmpty(skNo) Then Return False
        If grdSearchResults.RowCount < 1 Then Return False
        '

        '
        Dim ir As MasterfileBroker.ISSUE_ITEMRecord = Nothing
        '

        With grdSearchResults

            For Each row As System.Windows.Forms.DataGridViewRow In .Rows
                '

                '
                ir = TryCast(row.Tag, MasterfileBroker.ISSUE_ITEMRecord)
                '

                '
                If (ir Is Nothing) Then Continue For

                If ir.SkNo = skNo Then Return True

                '

            Next

        End With

        Return False

    End Function

    Private Sub RemoveLabelBorders()

        '
        Try
            For Each ctrl As Control In Me.GroupBox2.Controls

                ' Only the exact Label type matches, so classes derived from Label keep their
                ' borders. Labels nested in inner containers are not reached either.
                If ctrl.GetType Is GetType(Label) Then
                    '
                    With DirectCast(ctrl, Label)
                        If .BorderStyle = BorderStyle.FixedSingle Then
                            .BorderStyle = BorderStyle.None

                        End If

                    End With
                    '

                End If

            Next

        Catch ex As Exception
            'ignore
        End Try
        '

    End Sub
#End Region
#Region "ValidationSection"
    Private WithEvents _maskedTB As MaskedTextBox = Nothing

    ''' <summary>
    ''' Checks in this order: warehouse parameters, fiscal year present and accessible, a non-zero
    ''' date, the FY control transaction range (unless overridden), and the date falling in the
    ''' fiscal year. The first failure returns False.
    ''' </summary>
    Private Function ValidateCreditDate(ByVal sender As Object, ByVal e As System.EventArgs, ByVal showErrorMessages As Boolean, ByVal moveFocusToErringField As Boolean) As Boolean
        '

        '
        If sender Is Me.qdtCreditDate.MaskedTB AndAlso Me.qdtCreditDate.Editable Then

            showErrorMessages = True
            moveFocusToErringField = True

        End If

        '
        If CurrWHParmRecord Is Nothing Then
            If showErrorMessages Then
                Me.DisplayStatus("Could not resolve warehouse parameters information. Can't validate date.")

            End If

            If moveFocusToErringField Then
                Me.txtWH.Focus()

            End If

            Return False

        ElseIf CurrFY Is Nothing Then
            If showErrorMessages Then
                Me.DisplayStatus("FY no specified. Can't validate date.")

            End If

            If moveFocusToErringField Then
                Me.txtWH.Focus()

            End If

            Return False

        ElseIf Not CurrFY.IsAccessible Then
            If showErrorMessages Then
                Me.DisplayStatus("You are not allowed to work on this FY. Can't validate date.")

            End If

            If moveFocusToErringField Then
                Me.txtWH.Focus()

            End If

            Return False

        End If

        '

        '

        '
        Dim validatedValue As Date = Me.qdtCreditDate.DateOnScreen

        '
        If isZeroDate(validatedValue) Then
            If showErrorMessages Then
                Me.DisplayStatus("Please specify the credit date")
            End If
            If moveFocusToErringField Then qdtCreditDate.MaskedTB.Focus()
            Return False

        End If
        '

        '
        If Not UserSecurityManager.USERSEC_CRUPDT.OverrideFY Then
            '
            If Me.CurrFYControlRecord Is Nothing Then
                If showErrorMessages Then
                    Me.DisplayStatus("Could not resolve FY control information. Can't validate date.")
                End If
                If moveFocusToErringField Then txtFY.Focus()
                Return False

            End If

            '
            If Not Me.CurrFYControlRecord.ValidateDateForTransaction(Date.Today, MasterfileBroker.FY_CONTROLRecord.TransactionType.CREDITS) Then
                If showErrorMessages Then
                    Dim vdt As String = Me.CurrFYControlRecord.GetDateRangeStringForTransaction(MasterfileBroker.FY_CONTROLRecord.TransactionType.CREDITS)
                    Me.DisplayStatus("Credit records must be added within the transaction date range defined in the FY control record. (" & vdt & ")")

                End If
                If moveFocusToErringField Then Me.qdtCreditDate.MaskedTB.Focus()
                Return False

            End If

        End If

        If Not IsDateInFiscalYear(Me.CurrFY.FY, validatedValue) Then
            If showErrorMessages Then
                Me.DisplayStatus("Credit date must be within the current FY")
            End If
            If moveFocusToErringField Then Me.qdtCreditDate.MaskedTB.Focus()
            Return False

        End If
        '

        '
        DisplayStatus(Nothing)
        Return True
        '

    End Function
#End Region
End Class

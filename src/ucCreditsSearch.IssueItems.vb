' Lists the items of one issue in a results grid and, in a second grid, the credits taken against
' issue items. Calling code sets CurrIssueRecord, and PopulateIssueItems then clears and refills
' grdSearchResults from that record's item list. It applies the display filter, skips encumbered
' items and styles each row by its credit state. Once rows exist, it sorts them, selects the top
' row and calls grdSearchResults_CellDoubleClick as if that row had been double-clicked.
' DisplayCreditRecords fills grdCredits from an array of credit records and reads
' grdSearchResults.CurrentRow, so it relies on the search grid having a current row. Shared state
' sits in the Curr* properties, whose setters only store values and trigger no reload.
Imports System.ComponentModel
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Forms
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases

Partial Public Class ucCreditsSearch
    Inherits System.Windows.Forms.UserControl

#Region "Form Controls/Variables"

#End Region

#Region "Class Member Declarations"

    ''' <summary>
    ''' These three defaults are read from global values once, when the control is created, so later
    ''' changes to those globals reach this control only through the CurrWH, CurrDist and CurrFY
    ''' setters.
    ''' </summary>
    Private _currWH As String = __GlobalWarehouse.Key                        '  The current warehouse
    Private _currDist As String = TELTANORClass.UserDiNo                          '  Currently selected district
    Private _currFY As String = TELTANORClass.UserYear                            '  currently selected fiscal year

    'Form-Level UI control-related variables
    Private ReadOnly _ImageAccess As Bitmap = TELTANORGlobal.GetTELTANORIcon("icoDOCOPTIONS24").ToBitmap()
    Private ReadOnly _ImageNoAccess As Bitmap = TELTANORGlobal.GetTELTANORIcon("icoDOCNOACCESS24").ToBitmap()
    ''' <summary>
    ''' ReadOnly fixes only the dictionary references; entries can still be added or removed.
    ''' </summary>
    Private ReadOnly _glModeDictionary As New Dictionary(Of String, String)
    Private ReadOnly _statusDictionary As New Dictionary(Of String, String)
    Private ReadOnly _acctCtrlDictionary As New Dictionary(Of String, String)
    Private _respondToIssueItemSelectionOnGrid As Boolean = False '  Enabled only after the item selections are loaded
#End Region

#Region "Constructor"
    ''' <summary>
    ''' Default Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ' Any exception from docking is swallowed so construction carries on.
            Me.Dock = DockStyle.Fill
        Catch ex As Exception
            'do nothing
        End Try
        ' acctDummy serves below only to format account class strings through FormatAcct, with its
        ' lookup switched off here.
        acctDummy.AllowLookUp = False
        tsmInspectStock.Image = _imageInspectStock
        tsmTrackStock.Image = _imageTrackStock
        ' Startup chores run last, after the designer controls exist and the menu images and
        ' acctDummy settings are in place.
        Me.PerformStartupChores()
    End Sub
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' The control that receives focus when this control starts up
    ''' </summary>
    Public ReadOnly Property StartUpControl() As Control
        Get
            ' Always the issue number text box, whatever the control's current state.
            Return txtIssueNo
        End Get
    End Property

    ''' <summary>
    ''' Property used to store a reference to the Link Node from which this control is launched
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property CallingNode() As LinkNode
        Get
            Return _callingNode
        End Get
        Set(ByVal Value As LinkNode)
            ' The node is stored before the caption update, so a failing caption update still
            ' leaves the reference set.
            _callingNode = Value
            Try
                ' A Nothing node leaves the previous caption text unchanged.
                If (Not (Value Is Nothing)) Then
                    lblCaption.Text = Trim(Value.Text)
                End If
            Catch ex As Exception
                'do nothing
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Setting this does not refresh the grid; PopulateIssueItems must be called afterwards to show
    ''' the new issue's items.
    ''' </summary>
    Public Property CurrIssueRecord() As MasterfileBroker.ISSUERecord
        Get
            Return _currIssueRecord
        End Get
        Set(ByVal Value As MasterfileBroker.ISSUERecord)
            _currIssueRecord = Value
        End Set
    End Property
    Public Property CurrStockItem() As MasterfileBroker.STOCKRecord
        Get
            Return _currStockItem
        End Get
        Set(ByVal Value As MasterfileBroker.STOCKRecord)
            _currStockItem = Value
        End Set
    End Property
    ''' <summary>
    ''' Overwrites the default taken from the global warehouse at construction, with no validation.
    ''' </summary>
    Public Property CurrWH() As String
        Get
            Return _currWH
        End Get
        Set(ByVal Value As String)
            _currWH = Value
        End Set
    End Property
    Public Property CurrDist() As String
        Get
            Return _currDist
        End Get
        Set(ByVal Value As String)
            _currDist = Value
        End Set

    End Property
    Public Property CurrFY() As String
        Get
            Return _currFY
        End Get
        Set(ByVal Value As String)
            _currFY = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds a single issue item record; nothing in these methods reads or writes it.
    ''' </summary>
    Public Property CurrRecord() As MasterfileBroker.ISSUE_ITEMRecord
        Get
            Return _currRecord
        End Get
        Set(ByVal Value As MasterfileBroker.ISSUE_ITEMRecord)
            _currRecord = Value
        End Set
    End Property
#End Region

#Region "Interface Logic"

    ''' <summary>
    ''' Displays the credits taken against an issue item
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <param name="recs"></param>
    ''' <remarks></remarks>
    Private Sub DisplayCreditRecords(ByVal sender As Object, ByVal e As System.EventArgs, ByVal recs() As MasterfileBroker.CREDITRecord)
        Try

            ' The grid is cleared before the Nothing check, so a Nothing array leaves grdCredits
            ' empty rather than showing stale credits.
            grdCredits.ClearGrid()
            If recs Is Nothing Then Exit Sub

            ' IIf returns Object, hence the CType; quantities get 2 decimal places when __IsQDBI
            ' is True and 0 otherwise.
            Dim decPlaces As Integer = CType(IIf(__IsQDBI, 2, 0), Integer)
            Dim counter As Integer = 0
            ' If the search grid has no current row, CurrentRow is Nothing and this line throws;
            ' the outer Catch then ends the method with grdCredits still empty.
            Dim currRow As Integer = grdSearchResults.CurrentRow.Index
            Dim TheIssueRecord As MasterfileBroker.ISSUERecord = Nothing
            Dim TheIssueItemRecord As MasterfileBroker.ISSUE_ITEMRecord = Nothing
            ' Each credit becomes one row, and counter tracks its index; columns 0 to 21 follow a
            ' fixed layout shared with the grid's design.
            For Each rec As MasterfileBroker.CREDITRecord In recs
                ' Each credit carries its own issue and item records, so rows in this grid can
                ' come from different issues.
                TheIssueRecord = rec.TheIssueRecord
                TheIssueItemRecord = rec.TheIssueItemRecord
                With grdCredits
                    .AddRow()
                    .SetCellValue(0, counter, TheIssueRecord.WhNo)
                    .SetCellValue(1, counter, TheIssueRecord.YrNo)
                    .SetCellValue(2, counter, TheIssueRecord.IssueNo)
                    Dim aDate As Date = TheIssueRecord.DateStamp
                    ' A zero date leaves the cell blank instead of writing a placeholder date.
                    If Not isZeroDate(aDate) Then .SetCellValue(3, counter, GetDateInStandardTELTANORFomat(aDate))
                    .SetCellValue(4, counter, Trim(TheIssueRecord.Desc))
                    ' Without a site record, the site number and name columns stay blank.
                    If Not (TheIssueRecord.TheSiteRecord Is Nothing) Then
                        .SetCellValue(5, counter, TheIssueRecord.TheSiteRecord.No)
                        .SetCellValue(6, counter, Trim(TheIssueRecord.TheSiteRecord.Name))
                    End If
                    .SetCellValue(7, counter, rec.LineNo)
                    .SetCellValue(8, counter, rec.SkNo)
                    .SetCellValue(9, counter, TheIssueItemRecord.StockLongDescription)
                    aDate = rec.CreditDate
                    If Not isZeroDate(aDate) Then .SetCellValue(10, counter, GetDateInStandardTELTANORFomat(aDate))
                    .SetCellValue(11, counter, GetFormattedNumericValue(rec.QtyOrdered, decPlaces, 9, True))
                    .SetCellValue(12, counter, FormatNumericString(rec.UnitPrice, "#0.0000"))
                    .SetCellValue(13, counter, rec.DisplayableDescription)
                    ' The stored unformatted account class is passed through acctDummy so it
                    ' appears in the same form as in the items grid.
                    Dim acctClass As String = acctDummy.FormatAcct(rec.UnformattedAcctClass)
                    .SetCellValue(14, counter, acctClass)
                    .SetCellValue(15, counter, BooleanToHPYesNo(rec.RestockingFlag, False))
                    .SetCellValue(16, counter, FormatNumericString(rec.RestockingFee, "#,##0.00"))
                    .SetCellValue(17, counter, BooleanToHPYesNo(rec.SurchargeFlag, False))
                    .SetCellValue(18, counter, FormatNumericString(rec.Surcharge, "#0.0000"))
                    .SetCellValue(19, counter, Trim(rec.AuditID))
                    aDate = rec.AuditDate
                    If Not isZeroDate(aDate) Then .SetCellValue(20, counter, GetDateInStandardTELTANORFomat(aDate))
                    .SetCellValue(21, counter, MakeTime(rec.AuditTime))
                    ' Keeping the record in the row's Tag lets later handlers recover the full
                    ' credit from a selected row, even after sorting reorders the rows.
                    .Rows(counter).Tag = rec
                    counter += 1
                End With

            Next
            ' Sorting and resizing happen only with two or more rows; a single row is left as
            ' added and its columns are not auto-sized.
            If grdCredits.RowCount > 1 Then
                grdCredits.Sort(grdCredits.Columns(10), ListSortDirection.Ascending)

                grdCredits.AutoResizeColumns()
            End If
        Catch ex As Exception  'do nothing
        End Try
    End Sub
    ''' <summary>
    ''' Populates the gridview with the issue items in the current issue.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PopulateIssueItems(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Clearing first means that a Nothing issue or a Nothing item list both leave an empty
            ' grid.
            grdSearchResults.ClearGrid()
            If CurrIssueRecord Is Nothing Then
                Exit Sub
            End If
            If CurrIssueRecord.ItemRecords Is Nothing Then 'added on Oct/15/2010 to account for the case when no items have been added yet
                Exit Sub
            End If
            ' Issue and site values are read once and repeated on every row, because all items
            ' belong to this one issue.
            Dim theIssue As STRSYS.ISSUE = CurrIssueRecord.Value
            Dim theSite As STRSYS.SITE = Nothing
            If Not (CurrIssueRecord.TheSiteRecord Is Nothing) Then
                theSite = CurrIssueRecord.TheSiteRecord.Value
            End If


            Dim decPlaces As Integer = CType(IIf(__IsQDBI, 2, 0), Integer)
            Dim counter As Integer = 0       'row pointer into results grid
            ' Index 1 shows only items with credits and index 2 only items without; any other
            ' index, including -1 for no selection, leaves isToBeShown True and shows everything.
            Dim selectedFilterValue As Integer = cmbDisplayFilter.SelectedIndex
            Dim isToBeShown As Boolean = True
            With grdSearchResults

                For Each issueItemx As MasterfileBroker.ISSUE_ITEMRecord In CurrIssueRecord.ItemRecords

                    If selectedFilterValue = 1 Then  'Filtering by 'Items with credits'
                        ' For example, with filter 1 an item with IssueCredits of 3 is shown and
                        ' one with 0 is hidden.
                        isToBeShown = (issueItemx.IssueCredits > 0)
                    ElseIf selectedFilterValue = 2 Then  'Filtering by 'Items without credits'
                        isToBeShown = (issueItemx.IssueCredits = 0)
                    End If
                    If isToBeShown Then
                        ' Encumbered items never reach the grid, whatever the filter, so counter
                        ' counts only the rows actually added.
                        If Not issueItemx.IsEncumbered Then
                            .AddRow()
                            ' Styling goes on the row just added (RowCount - 1, equal to counter
                            ' here). Credited items that allow credits get bold text in the
                            ' default colour, credited items that do not get red italics, and
                            ' uncredited items get regular text.
                            If issueItemx.IssueCredits > 0 Then
                                'current item has credits against it
                                If issueItemx.CreditsAllowed Then
                                    'credits-to-be expended on this item are allowed
                                    .Rows(.RowCount - 1).DefaultCellStyle.Font = New System.Drawing.Font(.DefaultCellStyle.Font, FontStyle.Bold)
                                    .Rows(.RowCount - 1).DefaultCellStyle.ForeColor = .DefaultCellStyle.ForeColor
                                Else
                                    'credits-to-be expended on this item are not permitted
                                    .Rows(.RowCount - 1).DefaultCellStyle.Font = New System.Drawing.Font(.DefaultCellStyle.Font, FontStyle.Italic)
                                    .Rows(.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
                                End If
                            Else
                                ' item has no credit against it
                                .Rows(.RowCount - 1).DefaultCellStyle.Font = New System.Drawing.Font(.DefaultCellStyle.Font, FontStyle.Regular)
                                ' Font and colour are set on every row explicitly, rather than
                                ' relying on whatever the row style already held.
                                .Rows(.RowCount - 1).DefaultCellStyle.ForeColor = .DefaultCellStyle.ForeColor
                            End If

                            .SetCellValue(0, counter, theIssue.WhNo)
                            .SetCellValue(1, counter, theIssue.YrNo)
                            .SetCellValue(2, counter, theIssue.No)
                            Dim aDate As Date = theIssue.DateStamp
                            If Not isZeroDate(aDate) Then .SetCellValue(3, counter, GetDateInStandardTELTANORFomat(aDate))
                            .SetCellValue(4, counter, Trim(theIssue.Desc))
                            .SetCellValue(5, counter, theSite.No)
                            .SetCellValue(6, counter, Trim(theSite.Name))
                            .SetCellValue(7, counter, issueItemx.LineNo)
                            .SetCellValue(8, counter, issueItemx.SkNo)
                            .SetCellValue(9, counter, issueItemx.StockLongDescription)
                            .SetCellValue(10, counter, FormatNumericString(issueItemx.UnitPrice, "#0.0000"))
                            .SetCellValue(11, counter, GetFormattedNumericValue(issueItemx.OrderAmt, decPlaces, 9, True))
                            .SetCellValue(12, counter, FormatNumericString(issueItemx.TotalCost, "#,##0.00"))
                            .SetCellValue(13, counter, issueItemx.UnitOfIssue)
                            ' Status codes are trimmed before lookup, so padded codes still match
                            ' their descriptions.
                            .SetCellValue(14, counter, GetStatusDescription(Trim(issueItemx.Status)))
                            .SetCellValue(15, counter, issueItemx.PLNo)
                            Dim acctClass As String = acctDummy.FormatAcct(issueItemx.AcctClass)
                            .SetCellValue(16, counter, acctClass)
                            .SetCellValue(17, counter, GetFormattedNumericValue(issueItemx.QtyBackIssued, decPlaces, 9, True))
                            .SetCellValue(18, counter, GetFormattedNumericValue(issueItemx.QtyBIRecvd, decPlaces, 9, True))
                            .SetCellValue(19, counter, GetFormattedNumericValue(issueItemx.CancelAmt, decPlaces, 9, True))
                            .SetCellValue(20, counter, GetFormattedNumericValue(issueItemx.IssueCredits, decPlaces, 9, True))
                            .SetCellValue(21, counter, GetFormattedNumericValue(issueItemx.NetQtyIssued, decPlaces, 9, True))
                            .SetCellValue(22, counter, Trim(issueItemx.AddedBy))
                            aDate = issueItemx.DateAdded
                            If Not isZeroDate(aDate) Then .SetCellValue(23, counter, GetDateInStandardTELTANORFomat(aDate))
                            .SetCellValue(24, counter, Trim(issueItemx.ChangedBy))
                            aDate = issueItemx.DateChanged
                            If Not isZeroDate(aDate) Then .SetCellValue(25, counter, GetDateInStandardTELTANORFomat(aDate))
                            .SetCellValue(26, counter, MakeTime(issueItemx.TimeStamp))
                            ' The item record rides in the row's Tag, so it stays with its row
                            ' when the grid is sorted by line number below.
                            .Rows(counter).Tag = issueItemx
                            counter += 1
                        End If
                    End If
                Next
                ' With no rows, nothing is selected and the double-click handler is not called.
                If (.RowCount > 0) Then
                    .Sort(.Columns(7), ListSortDirection.Ascending)
                    .GoToRow(0) ' Select top row
                    ' Selecting row 0 and calling the double-click handler with column 10, row 0
                    ' makes the first item by line number act as if the user had double-clicked
                    ' it, without any user action.
                    grdSearchResults_CellDoubleClick(Me, New DataGridViewCellEventArgs(10, 0))
                End If
            End With
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Checks to see whether all the items in the current issue have been encumbered or not
    ''' </summary>
    ''' <param name="issue">the current issue being browsed</param>
    ''' <returns>True/False</returns>
    ''' <remarks></remarks>
    Private Function AreAllIssueItemsEncumbered(ByVal issue As MasterfileBroker.ISSUERecord) As Boolean
        ' A missing issue or item list counts as all encumbered, the same answer an empty item
        ' list gives, since PopulateIssueItems would show no rows for any of them.
        If issue Is Nothing Then Return True
        If issue.ItemRecords Is Nothing Then Return True
        ' Items are checked in list order and the first unencumbered item ends the scan; for items
        ' [encumbered, not encumbered], False is returned on the second.
        For Each itemRecord As MasterfileBroker.ISSUE_ITEMRecord In issue.ItemRecords
            If (Not itemRecord.IsEncumbered) Then
                'if this particular item is not encumbered, then return false
                Return False
            End If
        Next
        ' Reached only when no unencumbered item was found, meaning PopulateIssueItems would add
        ' no rows for this issue.
        Return True
    End Function

#End Region

End Class

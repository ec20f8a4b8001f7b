' Stand-in for the maker's framework: QSSSystem.GUI.Controls.QSSGridNET and its newer name
' TELTANORSystem.GUI.Controls.TELTANORGridNET, the data grid of the framework's forms.

Imports System.IO
Imports System.Text

Namespace QSSSystem.GUI.Controls

    ''' <summary>
    ''' A DataGridView with cell helpers (SetCellValue, GoToRow, ...), tab handling among the cells,
    ''' grid and header fonts, and OutputGrid, which writes the grid out as a CSV file.
    ''' </summary>
    Public Class QSSGridNET
        Inherits DataGridView

        ''' <summary>The kind of columns the grid is set up for.</summary>
        Public Enum GridColumnType
            [Default] = 0
            AllColumnCharacterType
            DataGridText
            DataGridViewColumn
            gridDefaultCell
        End Enum

        Private _gridFont As Font
        Private _gridBold As Boolean
        Private _headerFont As Font
        Private _headerBold As Boolean
        Private _rowHeight As Integer
        Private _wordWrap As Boolean
        Private _interceptTabs As Boolean = True
        Private _columnType As GridColumnType = GridColumnType.Default
        Private _editable As Boolean = True

#Region "Settings"
        Public Property ColumnType() As GridColumnType
            Get
                Return _columnType
            End Get
            Set(ByVal value As GridColumnType)
                _columnType = value
            End Set
        End Property

        ''' <summary>
        ''' False keeps the user from typing into the cells; check boxes stay tickable where their own
        ''' cell or column is not read-only (the forms mark each column read-only themselves).
        ''' </summary>
        Public Property Editable() As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                _editable = value
            End Set
        End Property

        Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
            If Not _editable AndAlso e.ColumnIndex >= 0 AndAlso Not TypeOf Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then e.Cancel = True
            MyBase.OnCellBeginEdit(e)
        End Sub

        Private _inCellValidated As Boolean

        ''' <summary>
        ''' Mono raises CellValidated again from an EndEdit called inside a CellValidated handler
        ''' (Windows does not), which would recurse without end: the inner one is not raised.
        ''' </summary>
        Protected Overrides Sub OnCellValidated(ByVal e As DataGridViewCellEventArgs)
            If _inCellValidated Then Exit Sub
            _inCellValidated = True
            Try
                MyBase.OnCellValidated(e)
            Finally
                _inCellValidated = False
            End Try
        End Sub

        ''' <summary>Lets the user add rows (the new-row line at the bottom).</summary>
        Public Property AllowAddNew() As Boolean
            Get
                Return AllowUserToAddRows
            End Get
            Set(ByVal value As Boolean)
                AllowUserToAddRows = value
            End Set
        End Property

        ''' <summary>Font of the cells (bold when GridBold).</summary>
        Public Property GridFont() As Font
            Get
                Return _gridFont
            End Get
            Set(ByVal value As Font)
                _gridFont = value
                ApplyFonts()
            End Set
        End Property

        Public Property GridBold() As Boolean
            Get
                Return _gridBold
            End Get
            Set(ByVal value As Boolean)
                _gridBold = value
                ApplyFonts()
            End Set
        End Property

        ''' <summary>Font of the column headers (bold when HeaderBold).</summary>
        Public Property HeaderFont() As Font
            Get
                Return _headerFont
            End Get
            Set(ByVal value As Font)
                _headerFont = value
                ApplyFonts()
            End Set
        End Property

        Public Property HeaderBold() As Boolean
            Get
                Return _headerBold
            End Get
            Set(ByVal value As Boolean)
                _headerBold = value
                ApplyFonts()
            End Set
        End Property

        Private Sub ApplyFonts()
            If _gridFont IsNot Nothing Then
                DefaultCellStyle.Font = If(_gridBold, New Font(_gridFont, _gridFont.Style Or FontStyle.Bold), _gridFont)
            End If
            If _headerFont IsNot Nothing Then
                ColumnHeadersDefaultCellStyle.Font = If(_headerBold, New Font(_headerFont, _headerFont.Style Or FontStyle.Bold), _headerFont)
            End If
        End Sub

        ''' <summary>Height of the rows, in pixels (0 leaves the default).</summary>
        Public Property RowHeight() As Integer
            Get
                Return _rowHeight
            End Get
            Set(ByVal value As Integer)
                _rowHeight = value
                If value > 0 Then
                    RowTemplate.Height = value
                    For Each r As DataGridViewRow In Rows
                        r.Height = value
                    Next
                End If
            End Set
        End Property

        ''' <summary>Wraps long cell text onto more lines.</summary>
        Public Property WordWrap() As Boolean
            Get
                Return _wordWrap
            End Get
            Set(ByVal value As Boolean)
                _wordWrap = value
                DefaultCellStyle.WrapMode = If(value, DataGridViewTriState.True, DataGridViewTriState.False)
            End Set
        End Property

        ''' <summary>Tab moves from cell to cell (True) or out of the grid (False).</summary>
        Public Property InterceptTabs() As Boolean
            Get
                Return _interceptTabs
            End Get
            Set(ByVal value As Boolean)
                _interceptTabs = value
                StandardTab = Not value
            End Set
        End Property

        ''' <summary>Tabbing passes over read-only cells.</summary>
        Public Property AutoTabInReadOnlyCell() As Boolean

        ''' <summary>Shift+Tab goes through the grid's own tab handling too (else the DataGridView's).</summary>
        Public Property ProcessBackTabKeyPressed() As Boolean = True

        ''' <summary>A right click makes the cell under the mouse the current cell.</summary>
        Public Property ChangeCellOnRightClick() As Boolean

        ''' <summary>Folder OutputGrid writes to; empty asks the user for a file.</summary>
        Public Property FileSaveLocation() As String

        ''' <summary>Combo-box cells widen their list to the widest item.</summary>
        Public Property GrowingCombo() As Boolean

        ''' <summary>Combo-box cells complete what is typed from their items.</summary>
        Public Property SmartCombo() As Boolean

        ''' <summary>The district whose account layout account cells are to use (the forms set none).</summary>
        Public Property GlobalGLDSYSDistrict() As Object

        ''' <summary>Whether a new account-class cell is to start filled with wildcards (the forms leave it off).</summary>
        Public Property PresetNewAccountClassColumnWithWildCards() As Boolean

        ''' <summary>Whether printing is only to count the pages (the forms leave it off).</summary>
        Public Property JustCalculateNoOfPages() As Boolean

        ''' <summary>Whether the grid is to keep the user's column layout (the forms leave it off).</summary>
        Public Property Persistence() As Boolean

        ' Settings of the grid's import of a file into its rows (the program starts no import).
        Public Property ImportColumns() As Integer
        Public Property ImportMaximumRows() As Integer
        Public Property ImportBypassRowsWithDuplicateData() As Boolean
        Public Property ImportProcessEveryAcctLine() As Boolean
        Public Property ImportAppendData() As Boolean
        Public Property ImportFileLocation() As String
        Public Property ImportRemoveHeader() As Boolean
        Public Property ImportAllowFixedLengthFile() As Boolean
        Public Property ImportFixedLengthFileFilter() As String
        Public Property ImportFixedLengthFileFilterCol() As Integer
        Public Property ImportReturnFixedLengthFileRow() As Boolean
#End Region

#Region "Cells and rows"
        Private ReadOnly Property DataRowCount() As Integer
            Get
                Return RowCount - If(AllowUserToAddRows AndAlso RowCount > 0, 1, 0)
            End Get
        End Property

        ''' <summary>Puts value in the cell at column col, row row (adding rows up to it if needed).</summary>
        Public Sub SetCellValue(ByVal col As Integer, ByVal row As Integer, ByVal value As Object)
            While row >= DataRowCount
                Rows.Add()
            End While
            Dim cell As DataGridViewCell = Rows(row).Cells(col)
            cell.Value = value
            ' Mono's EndEdit commits the edited value of the cell in edit mode: it takes the new one.
            If cell Is CurrentCell AndAlso IsCurrentCellInEditMode AndAlso TypeOf cell Is IDataGridViewEditingCell Then CType(cell, IDataGridViewEditingCell).EditingCellFormattedValue = cell.FormattedValue
        End Sub

        ''' <summary>The value of the cell at column col, row row.</summary>
        Public Function GetCellValue(ByVal col As Integer, ByVal row As Integer) As Object
            Return Rows(row).Cells(col).Value
        End Function

        ''' <summary>Adds an empty row at the end; returns its index.</summary>
        Public Function AddRow() As Integer
            Return Rows.Add()
        End Function

        ''' <summary>Removes the row at index.</summary>
        Public Sub RemoveRow(ByVal index As Integer)
            If index >= 0 AndAlso index < RowCount AndAlso Not Rows(index).IsNewRow Then
                Rows.RemoveAt(index)
            End If
        End Sub

        ''' <summary>Removes this row.</summary>
        Public Sub RemoveRow(ByVal row As DataGridViewRow)
            If row IsNot Nothing AndAlso row.DataGridView Is Me Then RemoveRow(row.Index)
        End Sub

        ''' <summary>Removes every row.</summary>
        Public Sub ClearGrid()
            If DataSource IsNot Nothing Then DataSource = Nothing
            Rows.Clear()
        End Sub

        ''' <summary>Index of the current row, or -1.</summary>
        Public Function GetCurrentRow() As Integer
            If CurrentCell IsNot Nothing Then Return CurrentCell.RowIndex
            If SelectedRows.Count > 0 Then Return SelectedRows(0).Index
            Return -1
        End Function

        ''' <summary>Index of the current column, or -1.</summary>
        Public Function GetCurrentColumn() As Integer
            If CurrentCell IsNot Nothing Then Return CurrentCell.ColumnIndex
            Return -1
        End Function

        ''' <summary>Makes row the current, selected row and scrolls to it.</summary>
        Public Sub GoToRow(ByVal row As Integer)
            If row < 0 OrElse row >= RowCount Then Return
            Dim cell As DataGridViewCell = Nothing
            For Each c As DataGridViewCell In Rows(row).Cells
                If c.Visible Then
                    cell = c
                    Exit For
                End If
            Next
            If cell IsNot Nothing Then CurrentCell = cell
            ClearSelection()
            Rows(row).Selected = True
            If Not Rows(row).Displayed AndAlso Rows(row).Visible Then FirstDisplayedScrollingRowIndex = row
        End Sub

        ''' <summary>Makes the cell at row, col current, and starts editing it when edit is True.</summary>
        Public Sub GotoCell(ByVal row As Integer, ByVal col As Integer, ByVal edit As Boolean)
            If row < 0 OrElse row >= RowCount OrElse col < 0 OrElse col >= ColumnCount Then Return
            Dim cell As DataGridViewCell = Rows(row).Cells(col)
            If Not cell.Visible Then Return
            CurrentCell = cell
            If edit AndAlso Not cell.ReadOnly Then BeginEdit(True)
        End Sub
#End Region

#Region "Keys and mouse"
        Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
            If e.KeyCode = Keys.Tab AndAlso Not e.Control AndAlso _interceptTabs Then
                If MoveByTab(e.Shift) Then Return True
            End If
            Return MyBase.ProcessDataGridViewKey(e)
        End Function

        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            If (keyData And Keys.KeyCode) = Keys.Tab AndAlso (keyData And Keys.Control) = 0 AndAlso _interceptTabs Then
                If MoveByTab((keyData And Keys.Shift) = Keys.Shift) Then Return True
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        ''' <summary>Moves to the next (or previous) cell, passing read-only cells when asked; leaves the grid at its end. False leaves the key to the DataGridView.</summary>
        Private Function MoveByTab(ByVal back As Boolean) As Boolean
            If back AndAlso Not ProcessBackTabKeyPressed Then Return False
            If CurrentCell Is Nothing Then Return False
            Dim row As Integer = CurrentCell.RowIndex
            Dim col As Integer = CurrentCell.ColumnIndex
            Dim stepBy As Integer = If(back, -1, 1)
            Do
                col += stepBy
                If col >= ColumnCount Then
                    col = 0
                    row += 1
                ElseIf col < 0 Then
                    col = ColumnCount - 1
                    row -= 1
                End If
                If row < 0 OrElse row >= RowCount Then Return LeaveGrid(back)
                Dim cell As DataGridViewCell = Rows(row).Cells(col)
                If Not cell.Visible Then Continue Do
                If AutoTabInReadOnlyCell AndAlso cell.ReadOnly Then Continue Do
                If IsCurrentCellInEditMode Then EndEdit()
                CurrentCell = cell
                Return True
            Loop
        End Function

        Private Function LeaveGrid(ByVal back As Boolean) As Boolean
            If IsCurrentCellInEditMode Then EndEdit()
            If Parent Is Nothing Then Return False
            Return Parent.SelectNextControl(Me, Not back, True, True, True)
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If ChangeCellOnRightClick AndAlso e.Button = MouseButtons.Right Then
                Dim hit As HitTestInfo = HitTest(e.X, e.Y)
                If hit.Type = DataGridViewHitTestType.Cell AndAlso hit.RowIndex >= 0 AndAlso hit.ColumnIndex >= 0 Then
                    Dim cell As DataGridViewCell = Rows(hit.RowIndex).Cells(hit.ColumnIndex)
                    If cell.Visible Then CurrentCell = cell
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnEditingControlShowing(ByVal e As DataGridViewEditingControlShowingEventArgs)
            Dim combo As ComboBox = TryCast(e.Control, ComboBox)
            If combo IsNot Nothing Then
                If GrowingCombo Then
                    Dim widest As Integer = combo.Width
                    For Each item As Object In combo.Items
                        widest = Math.Max(widest, TextRenderer.MeasureText(combo.GetItemText(item), combo.Font).Width + SystemInformation.VerticalScrollBarWidth)
                    Next
                    combo.DropDownWidth = widest
                End If
                If SmartCombo AndAlso combo.DropDownStyle = ComboBoxStyle.DropDown Then
                    combo.AutoCompleteSource = AutoCompleteSource.ListItems
                    combo.AutoCompleteMode = AutoCompleteMode.SuggestAppend
                End If
            End If
            MyBase.OnEditingControlShowing(e)
        End Sub
#End Region

#Region "Output"
        ''' <summary>
        ''' Writes the visible columns and rows out as a CSV file: into FileSaveLocation when it names a
        ''' folder, else where the user picks. Returns the file written, or Nothing.
        ''' </summary>
        Public Function OutputGrid() As String
            Dim target As String = Nothing
            Dim folder As String = If(FileSaveLocation, String.Empty).Trim()
            Dim baseName As String = If(FindForm() IsNot Nothing, FindForm().Name & "_", String.Empty) & Name
            If baseName = String.Empty Then baseName = "Grid"
            If folder <> String.Empty Then
                If Path.DirectorySeparatorChar <> "\"c Then folder = folder.Replace("\"c, Path.DirectorySeparatorChar)
                Directory.CreateDirectory(folder)
                target = Path.Combine(folder, baseName & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".csv")
            Else
                Using dlg As New SaveFileDialog()
                    dlg.Title = "Save grid as"
                    dlg.Filter = "CSV files (*.csv)|*.csv|Text files (*.txt)|*.txt|All files (*.*)|*.*"
                    dlg.FileName = baseName & ".csv"
                    dlg.OverwritePrompt = True
                    If dlg.ShowDialog(FindForm()) <> DialogResult.OK Then Return Nothing
                    target = dlg.FileName
                End Using
            End If
            File.WriteAllText(target, GridAsCsv(), Encoding.UTF8)
            Return target
        End Function

        ''' <summary>The header line and every row, as the user sees them, comma separated.</summary>
        Private Function GridAsCsv() As String
            Dim cols As New List(Of DataGridViewColumn)()
            For Each c As DataGridViewColumn In Columns
                If c.Visible AndAlso Not TypeOf c Is DataGridViewImageColumn Then cols.Add(c)
            Next
            cols.Sort(Function(x As DataGridViewColumn, y As DataGridViewColumn) x.DisplayIndex.CompareTo(y.DisplayIndex))
            Dim sb As New StringBuilder()
            Dim fields As New List(Of String)()
            For Each col As DataGridViewColumn In cols
                fields.Add(CsvField(col.HeaderText))
            Next
            sb.AppendLine(String.Join(",", fields))
            For Each r As DataGridViewRow In Rows
                If r.IsNewRow OrElse Not r.Visible Then Continue For
                fields.Clear()
                For Each col As DataGridViewColumn In cols
                    Dim v As Object = r.Cells(col.Index).FormattedValue
                    fields.Add(CsvField(If(v Is Nothing, String.Empty, v.ToString())))
                Next
                sb.AppendLine(String.Join(",", fields))
            Next
            Return sb.ToString()
        End Function

        Private Shared Function CsvField(ByVal s As String) As String
            If s Is Nothing Then Return String.Empty
            If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 OrElse s <> s.Trim() Then
                Return """" & s.Replace("""", """""") & """"
            End If
            Return s
        End Function
#End Region

    End Class

End Namespace

Namespace TELTANORSystem.GUI.Controls

    ''' <summary>The newer name of QSSGridNET, with its own list of column kinds.</summary>
    Public Class TELTANORGridNET
        Inherits QSSSystem.GUI.Controls.QSSGridNET

        ''' <summary>The kind of columns the grid is set up for.</summary>
        Public Shadows Enum GridColumnType
            [Default] = 0
            _NotChecked
            All
            BaseGrid
            BatchReceipt
            cBaseType
            DateOnly
            DefaultStyle
            Generic
            MoneyColumnType
            NONE
            Normal
            Pick
            pmsDefault
            Regular
            SingleLineText
            Standard
            TELTANOR
            TELTANORStandard
            TEXT_COLUMN
            TextBox
            TextBoxColumn
            TextColumn
        End Enum

        Private _columnType As GridColumnType = GridColumnType.Default

        Public Shadows Property ColumnType() As GridColumnType
            Get
                Return _columnType
            End Get
            Set(ByVal value As GridColumnType)
                _columnType = value
            End Set
        End Property

    End Class

End Namespace

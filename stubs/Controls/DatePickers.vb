' Stand-in for the maker's framework: QSSSystem.GUI.Controls.QSSDateTimePicker, its newer name
' TELTANORSystem.GUI.Controls.TELTANORDateTimePicker, TELTANORDateTimePicker2 and the grid column
' (TELTANORDateTimePicker2Column) and editing control (TELTANORDateTimePicker2EditingControl) built on it.

Imports System.Globalization
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls

Namespace QSSSystem.GUI.Controls

    ''' <summary>
    ''' A date box: the date is typed (MM/dd/yyyy, MMddyy, ...) or picked from a calendar or with
    ''' up/down buttons, as Style says; a blank box is the zero date; a date it cannot read is
    ''' replaced as DateOnError says when the box is left.
    ''' </summary>
    Public Class QSSDateTimePicker
        Inherits UserControl

        Private Shared ReadOnly ReadFormats As String() = {"MM/dd/yyyy", "M/d/yyyy", "MM/dd/yy", "M/d/yy", "MM-dd-yyyy", "M-d-yyyy", "MM-dd-yy", "M-d-yy", "MMddyyyy", "MMddyy", "yyyyMMdd", "yyyy-MM-dd"}

        Private ReadOnly _caption As CaptionLabel
        Private ReadOnly _text As MaskedTextBox
        Private ReadOnly _dropButton As Button
        Private ReadOnly _upButton As Button
        Private ReadOnly _downButton As Button
        Private ReadOnly _error As ErrorProvider
        Private _value As Date = ZERO_DATE
        Private _dirty As Boolean
        Private _showing As Boolean
        Private _editable As Boolean = True
        Private _style As TELTANORDatePickerStyle = TELTANORDatePickerStyle.Standard
        Private _dateOnError As TELTANORDateOnErrorSpecs = TELTANORDateOnErrorSpecs.ZeroDate
        Private _dateTimeFormat As TELTANORDateTimeFormat = TELTANORDateTimeFormat.MMDDYYYY
        Private _format As DateTimePickerFormat = DateTimePickerFormat.Short
        Private _customFormat As String = "MM/dd/yyyy"
        Private _backColorOnUnEditable As Color = Color.Empty
        Private _changeBackColorOnFocus As Boolean
        Private _hasFocus As Boolean

        ''' <summary>Raised when the date changes.</summary>
        Public Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        Public Sub New()
            MyBase.New()
            _caption = New CaptionLabel(Me)
            _error = New ErrorProvider()
            _text = New MaskedTextBox()
            _text.Name = "MaskedTB"
            _dropButton = NewButton("btnCalendar", "v")
            _upButton = NewButton("btnUp", "+")
            _downButton = NewButton("btnDown", "-")
            Controls.Add(_text)
            Controls.Add(_dropButton)
            Controls.Add(_upButton)
            Controls.Add(_downButton)
            AddHandler _text.TextChanged, AddressOf TextBoxTextChanged
            AddHandler _text.Validating, AddressOf TextBoxValidating
            AddHandler _text.KeyDown, AddressOf TextBoxKeyDown
            AddHandler _text.Enter, AddressOf TextBoxEnter
            AddHandler _text.Leave, AddressOf TextBoxLeave
            AddHandler _dropButton.Click, AddressOf DropButtonClick
            AddHandler _upButton.Click, Sub(s As Object, e As EventArgs) StepDays(1)
            AddHandler _downButton.Click, Sub(s As Object, e As EventArgs) StepDays(-1)
            Size = New Size(100, _text.PreferredHeight)
            LayoutParts()
        End Sub

        Private Shared Function NewButton(ByVal name As String, ByVal text As String) As Button
            Dim b As New Button()
            b.Name = name
            b.Text = text
            b.TabStop = False
            b.FlatStyle = FlatStyle.System
            b.Font = New Font(FontFamily.GenericSansSerif, 6.0!)
            Return b
        End Function

#Region "Zero date"
        ''' <summary>The date a blank box stands for.</summary>
        Public Shared ReadOnly Property ZERO_DATE() As Date
            Get
                Return Date.MinValue
            End Get
        End Property
#End Region

#Region "Caption label"
        Public Property AssociateLabel() As Label
            Get
                Return _caption.Label
            End Get
            Set(ByVal value As Label)
                _caption.Label = value
            End Set
        End Property

        Public Property HasAssociateLabel() As Boolean
            Get
                Return _caption.HasLabel
            End Get
            Set(ByVal value As Boolean)
                _caption.HasLabel = value
            End Set
        End Property

        Public Property AssociateLabelText() As String
            Get
                Return _caption.Text
            End Get
            Set(ByVal value As String)
                _caption.Text = value
            End Set
        End Property

        Public Property AssociateLabelPosition() As TELTANORCaptionlabelPosition
            Get
                Return _caption.Position
            End Get
            Set(ByVal value As TELTANORCaptionlabelPosition)
                _caption.Position = value
            End Set
        End Property

        Public Property AssociateLabelPadding() As Integer
            Get
                Return _caption.Padding
            End Get
            Set(ByVal value As Integer)
                _caption.Padding = value
            End Set
        End Property

        Public Property AssociateLabelAutoSize() As Boolean
            Get
                Return _caption.AutoSize
            End Get
            Set(ByVal value As Boolean)
                _caption.AutoSize = value
            End Set
        End Property

        Public Property AssociateLabelHighlightOnFocus() As Boolean
            Get
                Return _caption.HighlightOnFocus
            End Get
            Set(ByVal value As Boolean)
                _caption.HighlightOnFocus = value
            End Set
        End Property
#End Region

#Region "Look"
        ''' <summary>The box the date is typed in.</summary>
        Public ReadOnly Property MaskedTB() As MaskedTextBox
            Get
                Return _text
            End Get
        End Property

        ''' <summary>Calendar drop-down, typed only, or up/down buttons.</summary>
        Public Property Style() As TELTANORDatePickerStyle
            Get
                Return _style
            End Get
            Set(ByVal value As TELTANORDatePickerStyle)
                _style = value
                LayoutParts()
            End Set
        End Property

        Public Property Format() As DateTimePickerFormat
            Get
                Return _format
            End Get
            Set(ByVal value As DateTimePickerFormat)
                _format = value
                ShowValue()
            End Set
        End Property

        Public Property CustomFormat() As String
            Get
                Return _customFormat
            End Get
            Set(ByVal value As String)
                _customFormat = value
                ShowValue()
            End Set
        End Property

        Public Property DateTimeFormat() As TELTANORDateTimeFormat
            Get
                Return _dateTimeFormat
            End Get
            Set(ByVal value As TELTANORDateTimeFormat)
                _dateTimeFormat = value
                ShowValue()
            End Set
        End Property

        Public Property DateOnError() As TELTANORDateOnErrorSpecs
            Get
                Return _dateOnError
            End Get
            Set(ByVal value As TELTANORDateOnErrorSpecs)
                _dateOnError = value
            End Set
        End Property

        Public Property Editable() As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                _editable = value
                _text.ReadOnly = Not value
                _dropButton.Enabled = value
                _upButton.Enabled = value
                _downButton.Enabled = value
                ApplyBackColor()
            End Set
        End Property

        Public Property BackColorOnUnEditable() As Color
            Get
                Return _backColorOnUnEditable
            End Get
            Set(ByVal value As Color)
                _backColorOnUnEditable = value
                ApplyBackColor()
            End Set
        End Property

        ''' <summary>When True the box turns light blue while it has the focus.</summary>
        Public Property ChangeBackColorOnFocus() As Boolean
            Get
                Return _changeBackColorOnFocus
            End Get
            Set(ByVal value As Boolean)
                _changeBackColorOnFocus = value
                ApplyBackColor()
            End Set
        End Property

        Private Sub ApplyBackColor()
            If Not _editable AndAlso Not _backColorOnUnEditable.IsEmpty Then
                _text.BackColor = _backColorOnUnEditable
            ElseIf _editable AndAlso _hasFocus AndAlso _changeBackColorOnFocus Then
                _text.BackColor = Color.AliceBlue
            Else
                _text.BackColor = SystemColors.Window
            End If
        End Sub

        Private Sub LayoutParts()
            If _text Is Nothing Then Return
            Dim h As Integer = Math.Max(ClientSize.Height, 1)
            Dim buttonWidth As Integer = Math.Min(18, Math.Max(ClientSize.Width \ 4, 1))
            Dim isDrop As Boolean = _style = TELTANORDatePickerStyle.Standard
            Dim isSpin As Boolean = _style = TELTANORDatePickerStyle.Updown
            _dropButton.Visible = isDrop
            _upButton.Visible = isSpin
            _downButton.Visible = isSpin
            Dim textWidth As Integer = ClientSize.Width - If(isDrop OrElse isSpin, buttonWidth, 0)
            _text.SetBounds(0, 0, Math.Max(textWidth, 1), h)
            _dropButton.SetBounds(textWidth, 0, buttonWidth, h)
            _upButton.SetBounds(textWidth, 0, buttonWidth, h \ 2)
            _downButton.SetBounds(textWidth, h \ 2, buttonWidth, h - h \ 2)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            LayoutParts()
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If Not _text.Focused Then _text.Focus()
        End Sub
#End Region

#Region "Value"
        ''' <summary>The date (ZERO_DATE when blank). Reading it takes in what was typed.</summary>
        Public Property Value() As Date
            Get
                If _dirty Then Commit()
                Return _value
            End Get
            Set(ByVal value As Date)
                SetValue(value)
            End Set
        End Property

        ''' <summary>The date the box shows now, read from its text (blank gives ZERO_DATE).</summary>
        Public Property DateOnScreen() As Date
            Get
                Dim ok As Boolean
                Dim d As Date = ReadText(ok)
                If ok Then Return d
                Return DateForError()
            End Get
            Set(ByVal value As Date)
                SetValue(value)
            End Set
        End Property

        ''' <summary>Blanks the box; the date becomes ZERO_DATE.</summary>
        Public Sub ClearDate()
            SetValue(ZERO_DATE)
        End Sub

        Private Sub SetValue(ByVal d As Date)
            Dim changed As Boolean = d <> _value
            _value = d
            _dirty = False
            _error.SetError(_text, String.Empty)
            ShowValue()
            If changed Then OnValueChanged(EventArgs.Empty)
        End Sub

        Protected Overridable Sub OnValueChanged(ByVal e As EventArgs)
            RaiseEvent ValueChanged(Me, e)
        End Sub

        ''' <summary>The format the date is written in.</summary>
        Protected Function DisplayFormat() As String
            Select Case _format
                Case DateTimePickerFormat.Custom
                    If Not String.IsNullOrEmpty(_customFormat) Then Return _customFormat
                Case DateTimePickerFormat.Long
                    Return "dddd, MMMM dd, yyyy"
                Case DateTimePickerFormat.Time
                    Return "hh:mm:ss tt"
            End Select
            Select Case _dateTimeFormat
                Case TELTANORDateTimeFormat.MMDDYY
                    Return "MM/dd/yy"
                Case TELTANORDateTimeFormat.DDMMYY
                    Return "dd/MM/yy"
                Case TELTANORDateTimeFormat.Long
                    Return "MMMM d, yyyy"
                Case TELTANORDateTimeFormat.dtpCustom
                    If Not String.IsNullOrEmpty(_customFormat) Then Return _customFormat
                    Return "MM/dd/yyyy"
                Case TELTANORDateTimeFormat.General_Date
                    Return "MM/dd/yyyy hh:mm tt"
                Case TELTANORDateTimeFormat.CCYYMMDD
                    Return "yyyyMMdd"
                Case Else
                    Return "MM/dd/yyyy"
            End Select
        End Function

        Private Sub ShowValue()
            If _text Is Nothing Then Return
            _showing = True
            Try
                If _value = ZERO_DATE Then
                    _text.Text = String.Empty
                Else
                    _text.Text = _value.ToString(DisplayFormat(), CultureInfo.InvariantCulture)
                End If
            Finally
                _showing = False
            End Try
        End Sub

        ''' <summary>Reads the typed text; ok is False when it is no date.</summary>
        Private Function ReadText(ByRef ok As Boolean) As Date
            Dim t As String = _text.Text.Trim()
            ok = True
            If t = String.Empty Then Return ZERO_DATE
            Dim d As Date
            Dim formats As New List(Of String)(ReadFormats)
            formats.Insert(0, DisplayFormat())
            If Date.TryParseExact(t, formats.ToArray(), CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
            If Date.TryParse(t, CultureInfo.GetCultureInfo("en-US"), DateTimeStyles.AllowWhiteSpaces, d) Then Return d
            ok = False
            Return ZERO_DATE
        End Function

        ''' <summary>The date that stands in for text that is no date, as DateOnError says.</summary>
        Private Function DateForError() As Date
            Select Case _dateOnError
                Case TELTANORDateOnErrorSpecs.CurrentDate
                    Return Date.Today
                Case TELTANORDateOnErrorSpecs.LeaveAlone, TELTANORDateOnErrorSpecs.WithErrorMessage
                    Return _value
                Case TELTANORDateOnErrorSpecs.ShowMinimum
                    Return DateTimePicker.MinimumDateTime
                Case TELTANORDateOnErrorSpecs.Max
                    Return DateTimePicker.MaximumDateTime
                Case Else
                    Return ZERO_DATE
            End Select
        End Function

        ''' <summary>Takes the typed text in as the date.</summary>
        Private Sub Commit()
            Dim ok As Boolean
            Dim d As Date = ReadText(ok)
            If ok Then
                SetValue(d)
            Else
                SetValue(DateForError())
                If _dateOnError = TELTANORDateOnErrorSpecs.WithErrorMessage Then
                    _error.SetError(_text, "Not a valid date (use MM/DD/YYYY)")
                End If
            End If
        End Sub

        Private Sub TextBoxTextChanged(ByVal sender As Object, ByVal e As EventArgs)
            If Not _showing Then _dirty = True
        End Sub

        Private Sub TextBoxValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
            If _dirty Then Commit()
        End Sub

        Private Sub TextBoxEnter(ByVal sender As Object, ByVal e As EventArgs)
            _hasFocus = True
            ApplyBackColor()
        End Sub

        Private Sub TextBoxLeave(ByVal sender As Object, ByVal e As EventArgs)
            _hasFocus = False
            ApplyBackColor()
        End Sub

        Private Sub TextBoxKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If Not _editable Then Return
            Select Case e.KeyCode
                Case Keys.Up
                    StepDays(1)
                    e.Handled = True
                Case Keys.Down
                    If e.Alt AndAlso _style = TELTANORDatePickerStyle.Standard Then
                        DropButtonClick(sender, e)
                    Else
                        StepDays(-1)
                    End If
                    e.Handled = True
                Case Keys.F4
                    If _style = TELTANORDatePickerStyle.Standard Then DropButtonClick(sender, e)
                    e.Handled = True
            End Select
        End Sub

        ''' <summary>Moves the date on or back by days (from today when blank).</summary>
        Private Sub StepDays(ByVal days As Integer)
            If Not _editable Then Return
            Dim d As Date = Value
            If d = ZERO_DATE Then d = Date.Today Else d = d.AddDays(days)
            SetValue(d)
        End Sub

        Private Sub DropButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            If Not _editable Then Return
            Dim current As Date = Value
            Dim cal As New MonthCalendar()
            cal.MaxSelectionCount = 1
            If current <> ZERO_DATE Then cal.SetDate(current)
            Dim host As New ToolStripControlHost(cal)
            host.Margin = Padding.Empty
            host.Padding = Padding.Empty
            host.AutoSize = False
            host.Size = cal.Size
            Dim drop As New ToolStripDropDown()
            drop.Padding = Padding.Empty
            drop.Items.Add(host)
            AddHandler cal.DateSelected, Sub(s As Object, ev As DateRangeEventArgs)
                                             SetValue(ev.Start.Date)
                                             drop.Close()
                                             _text.Focus()
                                         End Sub
            AddHandler drop.Closed, Sub(s As Object, ev As ToolStripDropDownClosedEventArgs) drop.Dispose()
            drop.Show(Me, New Point(0, Height))
        End Sub
#End Region

    End Class

End Namespace

Namespace TELTANORSystem.GUI.Controls

    ''' <summary>The newer name of QSSDateTimePicker.</summary>
    Public Class TELTANORDateTimePicker
        Inherits QSSSystem.GUI.Controls.QSSDateTimePicker
    End Class

    ''' <summary>The second date box of the framework (the one its grid column edits with).</summary>
    Public Class TELTANORDateTimePicker2
        Inherits QSSSystem.GUI.Controls.QSSDateTimePicker
    End Class

    ''' <summary>A TELTANORDateTimePicker2 editing a date cell of a grid.</summary>
    Public Class TELTANORDateTimePicker2EditingControl
        Inherits TELTANORDateTimePicker2
        Implements IDataGridViewEditingControl

        Private _grid As DataGridView
        Private _rowIndex As Integer
        Private _valueChanged As Boolean

        Public Sub New()
            MyBase.New()
            Format = DateTimePickerFormat.Custom
            CustomFormat = "MM/dd/yyyy"
            AddHandler MaskedTB.TextChanged, AddressOf EditedText
        End Sub

        ''' <summary>The box the date is typed in.</summary>
        Public ReadOnly Property DateTextBox() As MaskedTextBox
            Get
                Return MaskedTB
            End Get
        End Property

        Private Sub EditedText(ByVal sender As Object, ByVal e As EventArgs)
            NotifyGrid()
        End Sub

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            MyBase.OnValueChanged(e)
            NotifyGrid()
        End Sub

        Private Sub NotifyGrid()
            If _grid Is Nothing OrElse _grid.EditingControl IsNot Me Then Return
            _valueChanged = True
            _grid.NotifyCurrentCellDirty(True)
        End Sub

        Public Property EditingControlDataGridView() As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
            Get
                Return _grid
            End Get
            Set(ByVal value As DataGridView)
                _grid = value
            End Set
        End Property

        Public Property EditingControlFormattedValue() As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                Dim d As Date = DateOnScreen
                If d = ZERO_DATE Then Return String.Empty
                Return d.ToString(DisplayFormat(), CultureInfo.InvariantCulture)
            End Get
            Set(ByVal value As Object)
                ShowCellValue(Me, value)
            End Set
        End Property

        Public Property EditingControlRowIndex() As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
            Get
                Return _rowIndex
            End Get
            Set(ByVal value As Integer)
                _rowIndex = value
            End Set
        End Property

        Public Property EditingControlValueChanged() As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged
            Get
                Return _valueChanged
            End Get
            Set(ByVal value As Boolean)
                _valueChanged = value
            End Set
        End Property

        Public ReadOnly Property EditingPanelCursor() As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Return Cursors.IBeam
            End Get
        End Property

        Public ReadOnly Property RepositionEditingControlOnValueChange() As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                Return False
            End Get
        End Property

        Public Sub ApplyCellStyleToEditingControl(ByVal dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            Font = dataGridViewCellStyle.Font
            MaskedTB.ForeColor = dataGridViewCellStyle.ForeColor
        End Sub

        Public Function EditingControlWantsInputKey(ByVal keyData As Keys, ByVal dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            Select Case keyData And Keys.KeyCode
                Case Keys.Left, Keys.Right, Keys.Home, Keys.End, Keys.Up, Keys.Down, Keys.Delete, Keys.Back, Keys.F4
                    Return True
                Case Else
                    Return Not dataGridViewWantsInputKey
            End Select
        End Function

        Public Function GetEditingControlFormattedValue(ByVal context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            Return EditingControlFormattedValue
        End Function

        Public Sub PrepareEditingControlForEdit(ByVal selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
            If selectAll Then MaskedTB.SelectAll()
        End Sub

        ''' <summary>Shows a cell's value (a date or a date text) in the picker.</summary>
        Friend Shared Sub ShowCellValue(ByVal picker As TELTANORDateTimePicker2EditingControl, ByVal value As Object)
            If TypeOf value Is Date Then
                picker.Value = CDate(value)
                Return
            End If
            Dim t As String = If(value Is Nothing OrElse value Is DBNull.Value, String.Empty, value.ToString().Trim())
            Dim d As Date
            If t <> String.Empty AndAlso Date.TryParse(t, CultureInfo.GetCultureInfo("en-US"), DateTimeStyles.AllowWhiteSpaces, d) Then
                picker.Value = d
            Else
                picker.ClearDate()
            End If
        End Sub

    End Class

    ''' <summary>A grid cell edited with TELTANORDateTimePicker2EditingControl.</summary>
    Public Class TELTANORDateTimePicker2Cell
        Inherits DataGridViewTextBoxCell

        Public Overrides ReadOnly Property EditType() As Type
            Get
                Return GetType(TELTANORDateTimePicker2EditingControl)
            End Get
        End Property

        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            Dim picker As TELTANORDateTimePicker2EditingControl = TryCast(DataGridView.EditingControl, TELTANORDateTimePicker2EditingControl)
            If picker IsNot Nothing Then
                TELTANORDateTimePicker2EditingControl.ShowCellValue(picker, Value)
                picker.EditingControlValueChanged = False
            End If
        End Sub

    End Class

    ''' <summary>A grid column of dates edited with a TELTANORDateTimePicker2.</summary>
    Public Class TELTANORDateTimePicker2Column
        Inherits DataGridViewColumn

        Public Sub New()
            MyBase.New(New TELTANORDateTimePicker2Cell())
        End Sub

        Public Overrides Property CellTemplate() As DataGridViewCell
            Get
                Return MyBase.CellTemplate
            End Get
            Set(ByVal value As DataGridViewCell)
                If value IsNot Nothing AndAlso Not TypeOf value Is TELTANORDateTimePicker2Cell Then
                    Throw New InvalidCastException("The cell template must be a TELTANORDateTimePicker2Cell.")
                End If
                MyBase.CellTemplate = value
            End Set
        End Property

    End Class

End Namespace

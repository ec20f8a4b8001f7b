' Stand-in for the maker's framework: TELTANORSystem.GUI.Controls.TELTANORAccountClass, the account-class
' entry box (a combo box of recently used accounts), and its older name QSSSystem.GUI.Controls.QSSAccountClass.

Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Namespace TELTANORSystem.GUI.Controls

    ''' <summary>
    ''' Entry of an account class made of FldCount fields, each FldLen(i) long (numeric or not) and
    ''' followed by FldDelimiter(i). ClipText is the account without delimiters, the box shows it
    ''' formatted; in pseudo mode the box holds a pseudo code instead. The list holds recent accounts.
    ''' </summary>
    Public Class TELTANORAccountClass
        Inherits TELTANORComboBox

        ''' <summary>How an account is written out.</summary>
        Public Enum AcctLayout
            Formatted = 0
        End Enum

        Private ReadOnly _fldLen As New List(Of Integer)()
        Private ReadOnly _fldDelimiter As New List(Of Char)()
        Private ReadOnly _fldNumeric As New List(Of Boolean)()
        Private _pseudoMode As Boolean
        Private _acctTitle As String = String.Empty
        Private _headerToolTip As String = String.Empty
        Private _toolTip As ToolTip
        Private _rluButton As Button

        Public Sub New()
            MyBase.New()
            DropDownStyle = ComboBoxStyle.DropDown
        End Sub

#Region "Layout of the account"
        ''' <summary>Number of fields of the account.</summary>
        Public Property FldCount() As Integer
            Get
                Return _fldLen.Count
            End Get
            Set(ByVal value As Integer)
                value = Math.Max(0, value)
                While _fldLen.Count < value
                    _fldLen.Add(0)
                    _fldDelimiter.Add(ControlChars.NullChar)
                    _fldNumeric.Add(False)
                End While
                While _fldLen.Count > value
                    _fldLen.RemoveAt(_fldLen.Count - 1)
                    _fldDelimiter.RemoveAt(_fldDelimiter.Count - 1)
                    _fldNumeric.RemoveAt(_fldNumeric.Count - 1)
                End While
            End Set
        End Property

        ''' <summary>Length of field index.</summary>
        Public Property FldLen(ByVal index As Integer) As Integer
            Get
                Return _fldLen(index)
            End Get
            Set(ByVal value As Integer)
                If index >= FldCount Then FldCount = index + 1
                _fldLen(index) = value
            End Set
        End Property

        ''' <summary>The character written after field index (NUL or space for none).</summary>
        Public Property FldDelimiter(ByVal index As Integer) As Char
            Get
                Return _fldDelimiter(index)
            End Get
            Set(ByVal value As Char)
                If index >= FldCount Then FldCount = index + 1
                _fldDelimiter(index) = value
            End Set
        End Property

        ''' <summary>Whether field index holds digits only.</summary>
        Public Property FldNumeric(ByVal index As Integer) As Boolean
            Get
                Return _fldNumeric(index)
            End Get
            Set(ByVal value As Boolean)
                If index >= FldCount Then FldCount = index + 1
                _fldNumeric(index) = value
            End Set
        End Property

        ''' <summary>Characters that fill fields left blank (FillRemainingFields), position by position.</summary>
        Public Property FldPresetAllFields() As String = String.Empty

        ''' <summary>Prompt character of the account entry (the box shows no entry mask).</summary>
        Public Property PromptChar() As Char = "_"c

        Private Function HasDelimiter(ByVal index As Integer) As Boolean
            Dim d As Char = _fldDelimiter(index)
            Return d <> ControlChars.NullChar AndAlso d <> " "c
        End Function

        Private ReadOnly Property TotalLength() As Integer
            Get
                Dim n As Integer = 0
                For Each l As Integer In _fldLen
                    n += l
                Next
                Return n
            End Get
        End Property

        ''' <summary>Takes the layout in: the longest text the box takes and its tool tip.</summary>
        Public Sub Setup()
            Dim maxLen As Integer = TotalLength
            For i As Integer = 0 To FldCount - 2
                If HasDelimiter(i) Then maxLen += 1
            Next
            If maxLen > 0 Then MaxLength = maxLen
            UpdateToolTip()
        End Sub
#End Region

#Region "Account text"
        ''' <summary>The account written with its delimiters (empty trailing fields left out).</summary>
        Public Function FormatAcct(ByVal rawAccount As String) As String
            If rawAccount Is Nothing Then Return String.Empty
            If FldCount = 0 OrElse TotalLength = 0 Then Return rawAccount.Trim()
            Dim parts As New List(Of String)()
            Dim pos As Integer = 0
            For i As Integer = 0 To FldCount - 1
                Dim len As Integer = _fldLen(i)
                Dim part As String = String.Empty
                If pos < rawAccount.Length Then part = rawAccount.Substring(pos, Math.Min(len, rawAccount.Length - pos))
                If i = FldCount - 1 AndAlso pos + len < rawAccount.Length Then part = rawAccount.Substring(pos)
                parts.Add(part)
                pos += len
            Next
            Dim last As Integer = -1
            For i As Integer = 0 To parts.Count - 1
                If parts(i).Trim() <> String.Empty Then last = i
            Next
            Dim sb As New System.Text.StringBuilder()
            For i As Integer = 0 To last
                If i = last Then
                    sb.Append(parts(i).TrimEnd())
                Else
                    sb.Append(parts(i).PadRight(_fldLen(i)))
                    If HasDelimiter(i) Then sb.Append(_fldDelimiter(i))
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>The account without delimiters, read from what the box shows.</summary>
        Private Function Unformat(ByVal shown As String) As String
            If shown Is Nothing Then Return String.Empty
            If _pseudoMode OrElse FldCount = 0 OrElse TotalLength = 0 Then Return shown.Trim()
            Dim anyDelimiter As Boolean = False
            For i As Integer = 0 To FldCount - 2
                If HasDelimiter(i) AndAlso shown.IndexOf(_fldDelimiter(i)) >= 0 Then anyDelimiter = True
            Next
            If Not anyDelimiter Then Return shown.Trim()
            Dim sb As New System.Text.StringBuilder()
            Dim rest As String = shown
            For i As Integer = 0 To FldCount - 1
                Dim part As String
                If i < FldCount - 1 AndAlso HasDelimiter(i) AndAlso rest.IndexOf(_fldDelimiter(i)) >= 0 Then
                    Dim at As Integer = rest.IndexOf(_fldDelimiter(i))
                    part = rest.Substring(0, at)
                    rest = rest.Substring(at + 1)
                ElseIf i < FldCount - 1 AndAlso HasDelimiter(i) Then
                    part = rest
                    rest = String.Empty
                Else
                    part = rest.Substring(0, Math.Min(_fldLen(i), rest.Length))
                    rest = rest.Substring(part.Length)
                End If
                part = part.Trim()
                If part.Length > _fldLen(i) Then part = part.Substring(0, _fldLen(i))
                If part <> String.Empty AndAlso _fldNumeric(i) AndAlso IsAllDigits(part) Then
                    part = part.PadLeft(_fldLen(i), "0"c)
                Else
                    part = part.PadRight(_fldLen(i))
                End If
                sb.Append(part)
            Next
            Return sb.ToString().TrimEnd()
        End Function

        Private Shared Function IsAllDigits(ByVal s As String) As Boolean
            For Each c As Char In s
                If Not Char.IsDigit(c) Then Return False
            Next
            Return True
        End Function

        ''' <summary>The account without delimiters (in pseudo mode, the pseudo code).</summary>
        Public Property ClipText() As String
            Get
                Return Unformat(Text)
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = String.Empty
                Text = If(_pseudoMode, value.Trim(), FormatAcct(value))
            End Set
        End Property

        ''' <summary>Sets the account (without delimiters).</summary>
        Public WriteOnly Property SetAccountText() As String
            Set(ByVal value As String)
                ClipText = value
            End Set
        End Property

        ''' <summary>The account as the box shows it, with its delimiters.</summary>
        Public Property FormattedText() As String
            Get
                If _pseudoMode Then Return Text.Trim()
                Return FormatAcct(ClipText)
            End Get
            Set(ByVal value As String)
                If value Is Nothing Then value = String.Empty
                Text = If(_pseudoMode, value, FormatAcct(Unformat(value)))
            End Set
        End Property

        ''' <summary>The account in the layout asked for.</summary>
        Public Function GetAccountText(ByVal layout As AcctLayout) As String
            If layout = AcctLayout.Formatted Then Return FormattedText
            Return ClipText
        End Function

        ''' <summary>Fills the positions left blank from FldPresetAllFields, or with zeros in numeric fields.</summary>
        Public Sub FillRemainingFields()
            If _pseudoMode OrElse FldCount = 0 Then Return
            Dim raw As Char() = ClipText.PadRight(TotalLength).ToCharArray()
            Dim preset As String = If(FldPresetAllFields, String.Empty)
            Dim pos As Integer = 0
            For i As Integer = 0 To FldCount - 1
                For k As Integer = 0 To _fldLen(i) - 1
                    If pos < raw.Length AndAlso raw(pos) = " "c Then
                        If pos < preset.Length AndAlso preset(pos) <> " "c Then
                            raw(pos) = preset(pos)
                        ElseIf _fldNumeric(i) Then
                            raw(pos) = "0"c
                        End If
                    End If
                    pos += 1
                Next
            Next
            ClipText = New String(raw)
        End Sub
#End Region

#Region "Pseudo codes"
        ''' <summary>Lets the user enter a pseudo code instead of an account.</summary>
        Public Property AllowPseudo() As Boolean

        ''' <summary>True while the box holds a pseudo code rather than an account.</summary>
        Public Property PseudoMode() As Boolean
            Get
                Return _pseudoMode
            End Get
            Set(ByVal value As Boolean)
                _pseudoMode = value
            End Set
        End Property

        ''' <summary>Switches between account and pseudo-code entry; the box starts empty.</summary>
        Public Sub ToggleAccountMode()
            If Not _pseudoMode AndAlso Not AllowPseudo Then Return
            _pseudoMode = Not _pseudoMode
            Text = String.Empty
        End Sub

        ''' <summary>F7 switches a box that allows pseudo codes between account and pseudo-code entry.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse e.KeyData <> Keys.F7 OrElse Not AllowPseudo Then Return
            ToggleAccountMode()
            e.Handled = True
        End Sub
#End Region

#Region "Entry"
        ''' <summary>'?' may stand for any character of a field.</summary>
        Public Property AllowQuestionMark() As Boolean

        ''' <summary>Whether accounts with '?' may go in the recent list (the program keeps that list).</summary>
        Public Property AllowQuestionMarksHistory() As Boolean

        ''' <summary>The recent-accounts list can be dropped down.</summary>
        Public Property AllowDropList() As Boolean = True

        ''' <summary>The box offers the look-up of recent accounts through RLUButton.</summary>
        Public Property AllowLookUp() As Boolean

        ''' <summary>Name of the account list this box belongs to (it holds district and year).</summary>
        Public Property DataName() As String = String.Empty

        ''' <summary>What the account's fields are (shown as the tool tip).</summary>
        Public Property AcctTitle() As String
            Get
                Return _acctTitle
            End Get
            Set(ByVal value As String)
                _acctTitle = If(value, String.Empty)
                UpdateToolTip()
            End Set
        End Property

        ''' <summary>Tool tip of the box (AcctTitle when empty).</summary>
        Public Property HeaderToolTip() As String
            Get
                Return _headerToolTip
            End Get
            Set(ByVal value As String)
                _headerToolTip = If(value, String.Empty)
                UpdateToolTip()
            End Set
        End Property

        Private Sub UpdateToolTip()
            Dim tip As String = If(_headerToolTip <> String.Empty, _headerToolTip, _acctTitle)
            If _toolTip Is Nothing Then
                If tip = String.Empty Then Return
                _toolTip = New ToolTip()
            End If
            _toolTip.SetToolTip(Me, tip)
        End Sub

        Public Property BackColorOnFocus() As Color
            Get
                Return FocusBackColor
            End Get
            Set(ByVal value As Color)
                FocusBackColor = value
                ApplyBackColor()
            End Set
        End Property

        Public Property ChangeBackColorOnFocus() As Boolean
            Get
                Return ChangeColorOnFocus
            End Get
            Set(ByVal value As Boolean)
                ChangeColorOnFocus = value
                ApplyBackColor()
            End Set
        End Property

        Public Property SelStart() As Integer
            Get
                Return SelectionStart
            End Get
            Set(ByVal value As Integer)
                If DropDownStyle <> ComboBoxStyle.DropDownList Then SelectionStart = Math.Min(value, Text.Length)
            End Set
        End Property

        Public Property SelLength() As Integer
            Get
                Return SelectionLength
            End Get
            Set(ByVal value As Integer)
                If DropDownStyle <> ComboBoxStyle.DropDownList Then SelectionLength = Math.Min(value, Math.Max(0, Text.Length - SelectionStart))
            End Set
        End Property

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse _pseudoMode OrElse FldCount = 0 Then Return
            Dim c As Char = e.KeyChar
            Dim ok As Boolean = Char.IsLetterOrDigit(c) OrElse c = " "c OrElse (c = "?"c AndAlso AllowQuestionMark)
            For i As Integer = 0 To FldCount - 2
                If HasDelimiter(i) AndAlso c = _fldDelimiter(i) Then ok = True
            Next
            If Not ok Then e.Handled = True
        End Sub

        Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
            If Not _pseudoMode AndAlso FldCount > 0 AndAlso SelectedIndex < 0 Then
                Dim formatted As String = FormatAcct(Unformat(Text))
                If formatted <> Text Then Text = formatted
            End If
            MyBase.OnValidating(e)
        End Sub

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            If Not AllowDropList AndAlso IsHandleCreated Then
                BeginInvoke(New MethodInvoker(Sub() DroppedDown = False))
                Return
            End If
            MyBase.OnDropDown(e)
        End Sub
#End Region

#Region "Recent accounts"
        ''' <summary>Fills the list with these accounts, as given, in order.</summary>
        Public Sub LoadList(ByVal accounts As IEnumerable)
            Dim keep As String = Text
            Items.Clear()
            If accounts IsNot Nothing Then
                For Each a As Object In accounts
                    If a IsNot Nothing AndAlso a.ToString().Trim() <> String.Empty Then AddItem(a.ToString())
                Next
            End If
            Text = keep
        End Sub

        ''' <summary>Index of the first item after startIndex whose text matches text, or -1.</summary>
        Public Function IndexOf(ByVal text As String, ByVal matchSpec As TELTANORTextMatchSpec, ByVal startIndex As Integer) As Integer
            For i As Integer = Math.Max(0, startIndex + 1) To Items.Count - 1
                If String.Equals(GetItemText(Items(i)), text, StringComparison.Ordinal) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>The button beside the box that drops the recent-accounts list (made visible by the form).</summary>
        Public ReadOnly Property RLUButton() As Button
            Get
                If _rluButton Is Nothing Then
                    _rluButton = New Button()
                    _rluButton.Name = Name & "_RLU"
                    _rluButton.Text = "..."
                    _rluButton.TabStop = False
                    _rluButton.Visible = False
                    AddHandler _rluButton.Click, Sub(s As Object, e As EventArgs)
                                                     If Editable AndAlso AllowLookUp AndAlso Items.Count > 0 Then
                                                         Focus()
                                                         DroppedDown = True
                                                     End If
                                                 End Sub
                    PlaceRLUButton()
                End If
                Return _rluButton
            End Get
        End Property

        Private Sub PlaceRLUButton()
            If _rluButton Is Nothing OrElse Parent Is Nothing Then Return
            If _rluButton.Parent IsNot Parent Then Parent.Controls.Add(_rluButton)
            _rluButton.SetBounds(Right + 2, Top, Height, Height)
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            PlaceRLUButton()
        End Sub

        Protected Overrides Sub OnLocationChanged(ByVal e As EventArgs)
            MyBase.OnLocationChanged(e)
            PlaceRLUButton()
        End Sub
#End Region

    End Class

End Namespace

Namespace QSSSystem.GUI.Controls

    ''' <summary>The older name of TELTANORAccountClass.</summary>
    Public Class QSSAccountClass
        Inherits TELTANORSystem.GUI.Controls.TELTANORAccountClass
    End Class

End Namespace

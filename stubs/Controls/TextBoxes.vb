' Stand-in for the maker's framework: QSSSystem.GUI.Controls.QSSTextBox and its newer name
' TELTANORSystem.GUI.Controls.TELTANORTextBox, the text box of the framework's forms.

Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls

Namespace QSSSystem.GUI.Controls

    ''' <summary>
    ''' A text box that takes only what its ContentSpec allows, keeps its case, can be made
    ''' uneditable, colours itself on focus and shows a caption label.
    ''' </summary>
    Public Class QSSTextBox
        Inherits TextBox

        Private ReadOnly _caption As CaptionLabel
        Private _editable As Boolean = True
        Private _contentSpec As TELTANORTextSpec = TELTANORTextSpec.Any
        Private _moneyPrecision As Integer = 2
        Private _allowNegativeNumbers As Boolean
        Private _enforceUpperCase As Boolean
        Private _enforceLowerCase As Boolean
        Private _enforceNormalCase As Boolean
        Private _normalBackColor As Color = SystemColors.Window
        Private _backColorOnFocus As Color = Color.Empty
        Private _backColorOnUnEditable As Color = Color.Empty
        Private _changeBackColorOnFocus As Boolean
        Private _hasFocus As Boolean

        Public Sub New()
            MyBase.New()
            _caption = New CaptionLabel(Me)
        End Sub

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

#Region "Editing and colours"
        ''' <summary>False makes the box read-only and gives it BackColorOnUnEditable.</summary>
        Public Property Editable() As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                _editable = value
                MyBase.ReadOnly = Not value
                ApplyBackColor()
            End Set
        End Property

        Public Overrides Property BackColor() As Color
            Get
                Return MyBase.BackColor
            End Get
            Set(ByVal value As Color)
                _normalBackColor = value
                ApplyBackColor()
            End Set
        End Property

        Public Property BackColorOnFocus() As Color
            Get
                Return _backColorOnFocus
            End Get
            Set(ByVal value As Color)
                _backColorOnFocus = value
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
            Dim c As Color = _normalBackColor
            If Not _editable AndAlso Not _backColorOnUnEditable.IsEmpty Then
                c = _backColorOnUnEditable
            ElseIf _editable AndAlso _hasFocus AndAlso _changeBackColorOnFocus AndAlso Not _backColorOnFocus.IsEmpty Then
                c = _backColorOnFocus
            End If
            MyBase.BackColor = c
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            _hasFocus = True
            ApplyBackColor()
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            _hasFocus = False
            ApplyBackColor()
            MyBase.OnLeave(e)
        End Sub
#End Region

#Region "Content"
        ''' <summary>What the box takes (digits only, money, letters and digits, ...).</summary>
        Public Property ContentSpec() As TELTANORTextSpec
            Get
                Return _contentSpec
            End Get
            Set(ByVal value As TELTANORTextSpec)
                _contentSpec = value
                ApplyCasing()
            End Set
        End Property

        ''' <summary>Decimal places a money or decimal box takes.</summary>
        Public Property MoneyPrecision() As Integer
            Get
                Return _moneyPrecision
            End Get
            Set(ByVal value As Integer)
                _moneyPrecision = value
            End Set
        End Property

        ''' <summary>Lets a numeric box take a leading minus sign.</summary>
        Public Property AllowNegativeNumbers() As Boolean
            Get
                Return _allowNegativeNumbers
            End Get
            Set(ByVal value As Boolean)
                _allowNegativeNumbers = value
            End Set
        End Property

        Public Property EnforceUpperCase() As Boolean
            Get
                Return _enforceUpperCase
            End Get
            Set(ByVal value As Boolean)
                _enforceUpperCase = value
                ApplyCasing()
            End Set
        End Property

        Public Property EnforceLowerCase() As Boolean
            Get
                Return _enforceLowerCase
            End Get
            Set(ByVal value As Boolean)
                _enforceLowerCase = value
                ApplyCasing()
            End Set
        End Property

        Public Property EnforceNormalCase() As Boolean
            Get
                Return _enforceNormalCase
            End Get
            Set(ByVal value As Boolean)
                _enforceNormalCase = value
                ApplyCasing()
            End Set
        End Property

        ''' <summary>Tabs are taken out of pasted text.</summary>
        Public Property StripTabsFromClipboardText() As Boolean

        ''' <summary>Tabs and line breaks are taken out of pasted text.</summary>
        Public Property StripTabsAndNewlinesFromClipboardText() As Boolean

        Private Sub ApplyCasing()
            If _enforceUpperCase OrElse _contentSpec = TELTANORTextSpec.Uppercase Then
                MyBase.CharacterCasing = CharacterCasing.Upper
            ElseIf _enforceLowerCase Then
                MyBase.CharacterCasing = CharacterCasing.Lower
            Else
                MyBase.CharacterCasing = CharacterCasing.Normal
            End If
        End Sub

        ''' <summary>Whether c may go in at the caret, giving the text textAfter.</summary>
        Private Function IsAllowed(ByVal c As Char, ByVal textBefore As String, ByVal textAfter As String) As Boolean
            Select Case _contentSpec
                Case TELTANORTextSpec.NUMERIC
                    If Char.IsDigit(c) Then Return True
                    Return c = "-"c AndAlso _allowNegativeNumbers AndAlso textAfter.IndexOf("-"c) = 0 AndAlso textAfter.LastIndexOf("-"c) = 0
                Case TELTANORTextSpec.CURRENCY, TELTANORTextSpec.Decimal
                    If c = "-"c Then
                        Return _allowNegativeNumbers AndAlso textAfter.IndexOf("-"c) = 0 AndAlso textAfter.LastIndexOf("-"c) = 0
                    End If
                    If _contentSpec = TELTANORTextSpec.CURRENCY AndAlso (c = ","c OrElse (c = "$"c AndAlso textAfter.IndexOf("$"c) = textAfter.LastIndexOf("$"c) AndAlso textAfter.TrimStart("-"c).StartsWith("$"))) Then
                        Return True
                    End If
                    If c = "."c Then
                        If _moneyPrecision <= 0 OrElse textBefore.Contains(".") Then Return False
                    ElseIf Not Char.IsDigit(c) Then
                        Return False
                    End If
                    Dim dot As Integer = textAfter.IndexOf("."c)
                    Return dot < 0 OrElse textAfter.Length - dot - 1 <= _moneyPrecision
                Case TELTANORTextSpec.AlphaNumeric
                    Return Char.IsLetterOrDigit(c) OrElse c = " "c
                Case TELTANORTextSpec.Alpha
                    Return Char.IsLetter(c) OrElse c = " "c
                Case TELTANORTextSpec.NUMERIC_WITH_DASH
                    Return Char.IsDigit(c) OrElse c = "-"c
                Case TELTANORTextSpec.SignedNumeric
                    If Char.IsDigit(c) Then Return True
                    Return c = "-"c AndAlso textAfter.IndexOf("-"c) = 0 AndAlso textAfter.LastIndexOf("-"c) = 0
                Case Else
                    Return True
            End Select
        End Function

        Private Function TextWithout(ByVal start As Integer, ByVal length As Integer) As String
            Dim t As String = MyBase.Text
            If start > t.Length Then start = t.Length
            If start + length > t.Length Then length = t.Length - start
            Return t.Remove(start, length)
        End Function

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            If Not _editable Then
                e.Handled = True
                Return
            End If
            Dim before As String = TextWithout(SelectionStart, SelectionLength)
            Dim after As String = before.Insert(Math.Min(SelectionStart, before.Length), e.KeyChar)
            If Not IsAllowed(e.KeyChar, before, after) Then e.Handled = True
        End Sub

        ''' <summary>Cleans pasted text (tabs, line breaks, characters the box does not take).</summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If keyData = (Keys.Control Or Keys.V) OrElse keyData = (Keys.Shift Or Keys.Insert) Then
                If Not _editable OrElse MyBase.ReadOnly Then Return True
                Dim pasted As String = String.Empty
                Try
                    pasted = Clipboard.GetText()
                Catch ex As Exception
                    pasted = String.Empty
                End Try
                PasteText(pasted)
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Private Sub PasteText(ByVal pasted As String)
            If pasted Is Nothing Then Return
            If StripTabsAndNewlinesFromClipboardText Then
                pasted = pasted.Replace(vbTab, "").Replace(vbCr, "").Replace(vbLf, "")
            ElseIf StripTabsFromClipboardText Then
                pasted = pasted.Replace(vbTab, "")
            End If
            If Not Multiline Then pasted = pasted.Replace(vbCr, "").Replace(vbLf, "")
            Dim start As Integer = SelectionStart
            Dim current As String = TextWithout(start, SelectionLength)
            Dim room As Integer = If(MaxLength > 0, MaxLength - current.Length, Integer.MaxValue)
            Dim taken As New System.Text.StringBuilder()
            For Each c As Char In pasted
                If taken.Length >= room Then Exit For
                Dim after As String = current.Insert(start + taken.Length, c)
                If Char.IsControl(c) AndAlso Not Multiline Then Continue For
                If Char.IsControl(c) OrElse IsAllowed(c, current, after) Then
                    taken.Append(c)
                    current = after
                End If
            Next
            MyBase.SelectedText = taken.ToString()
        End Sub
#End Region

    End Class

End Namespace

Namespace TELTANORSystem.GUI.Controls

    ''' <summary>The newer name of QSSTextBox.</summary>
    Public Class TELTANORTextBox
        Inherits QSSSystem.GUI.Controls.QSSTextBox
    End Class

End Namespace

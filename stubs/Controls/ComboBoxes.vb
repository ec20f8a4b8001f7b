' Stand-in for the maker's framework: QSSSystem.GUI.Controls.QSSComboBox, its newer name
' TELTANORSystem.GUI.Controls.TELTANORComboBox, and TELTANORListItem, the item (text and tag) these combo boxes hold.

Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls

Namespace TELTANORSystem.GUI.Controls

    ''' <summary>An item of a combo box: what it shows and a tag (usually the code it stands for).</summary>
    Public Class TELTANORListItem

        Private ReadOnly _object As Object
        Private ReadOnly _tag As Object

        Public Sub New(ByVal itemObject As Object, Optional ByVal itemTag As Object = Nothing)
            _object = itemObject
            _tag = itemTag
        End Sub

        ''' <summary>What the item shows.</summary>
        Public ReadOnly Property ListItemObject() As Object
            Get
                Return _object
            End Get
        End Property

        ''' <summary>The tag given with the item, or Nothing.</summary>
        Public ReadOnly Property ListItemTag() As Object
            Get
                Return _tag
            End Get
        End Property

        Public Overrides Function ToString() As String
            If _object Is Nothing Then Return String.Empty
            Return _object.ToString()
        End Function

    End Class

End Namespace

Namespace QSSSystem.GUI.Controls

    ''' <summary>
    ''' A combo box of TELTANORListItem items (text and tag) that can be made uneditable, widens to
    ''' fit its items and shows a caption label.
    ''' </summary>
    Public Class QSSComboBox
        Inherits ComboBox

        Private ReadOnly _caption As CaptionLabel
        Private _editable As Boolean = True
        Private _normalBackColor As Color = SystemColors.Window
        Private _backColorOnUnEditable As Color = Color.Empty
        Private _growOnGotFocus As Boolean
        Private _growToFit As TELTANORControlGrowToFitSpecs = TELTANORControlGrowToFitSpecs.None
        Private _widthBeforeGrow As Integer = -1
        Protected FocusBackColor As Color = Color.Empty
        Protected ChangeColorOnFocus As Boolean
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
        ''' <summary>False keeps the user from changing the choice and gives BackColorOnUnEditable.</summary>
        Public Property Editable() As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                _editable = value
                If Not value AndAlso DroppedDown Then DroppedDown = False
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

        Public Property BackColorOnUnEditable() As Color
            Get
                Return _backColorOnUnEditable
            End Get
            Set(ByVal value As Color)
                _backColorOnUnEditable = value
                ApplyBackColor()
            End Set
        End Property

        Protected Sub ApplyBackColor()
            Dim c As Color = _normalBackColor
            If Not _editable AndAlso Not _backColorOnUnEditable.IsEmpty Then
                c = _backColorOnUnEditable
            ElseIf _editable AndAlso _hasFocus AndAlso ChangeColorOnFocus AndAlso Not FocusBackColor.IsEmpty Then
                c = FocusBackColor
            End If
            MyBase.BackColor = c
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If Not _editable AndAlso e.KeyCode <> Keys.Tab AndAlso Not e.Control Then
                e.Handled = True
                e.SuppressKeyPress = True
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not _editable Then
                e.Handled = True
                Return
            End If
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            If Not _editable Then Return
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            If Not _editable Then
                BeginInvokeIfHandle(Sub() DroppedDown = False)
                Return
            End If
            If _growToFit <> TELTANORControlGrowToFitSpecs.None Then
                DropDownWidth = Math.Max(Width, WidestItem() + SystemInformation.VerticalScrollBarWidth)
            End If
            MyBase.OnDropDown(e)
        End Sub

        Private Sub BeginInvokeIfHandle(ByVal work As Action)
            If IsHandleCreated Then
                BeginInvoke(work)
            Else
                work()
            End If
        End Sub
#End Region

#Region "Growing"
        ''' <summary>When True the box widens to its widest item while it has the focus.</summary>
        Public Property GrowOnGotFocus() As Boolean
            Get
                Return _growOnGotFocus
            End Get
            Set(ByVal value As Boolean)
                _growOnGotFocus = value
            End Set
        End Property

        ''' <summary>Whether the drop-down list widens to fit the longest item.</summary>
        Public Property GrowToFit() As TELTANORControlGrowToFitSpecs
            Get
                Return _growToFit
            End Get
            Set(ByVal value As TELTANORControlGrowToFitSpecs)
                _growToFit = value
            End Set
        End Property

        ''' <summary>Width of the widest item's text, in pixels.</summary>
        Protected Function WidestItem() As Integer
            Dim widest As Integer = 0
            For Each item As Object In Items
                Dim w As Integer = TextRenderer.MeasureText(GetItemText(item), Font).Width
                If w > widest Then widest = w
            Next
            Return widest
        End Function

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            _hasFocus = True
            ApplyBackColor()
            If _growOnGotFocus Then
                Dim wanted As Integer = WidestItem() + SystemInformation.VerticalScrollBarWidth + 8
                If wanted > Width Then
                    _widthBeforeGrow = Width
                    Width = wanted
                End If
            End If
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            _hasFocus = False
            ApplyBackColor()
            If _widthBeforeGrow >= 0 Then
                Width = _widthBeforeGrow
                _widthBeforeGrow = -1
            End If
            MyBase.OnLeave(e)
        End Sub
#End Region

#Region "Items"
        ''' <summary>When True, a typed code picks the item with that tag (or the item its text starts).</summary>
        Public Property IsMasterFile() As Boolean

        Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
            If IsMasterFile AndAlso SelectedIndex < 0 AndAlso Text.Trim() <> "" Then
                Dim typed As String = Text.Trim()
                Dim idx As Integer = IndexOfTag(typed)
                If idx < 0 Then
                    For i As Integer = 0 To Items.Count - 1
                        If GetItemText(Items(i)).StartsWith(typed, StringComparison.OrdinalIgnoreCase) Then
                            idx = i
                            Exit For
                        End If
                    Next
                End If
                If idx >= 0 Then SelectedIndex = idx
            End If
            MyBase.OnValidating(e)
        End Sub

        ''' <summary>Adds an item showing text, with an optional tag; returns its index.</summary>
        Public Function AddItem(ByVal text As Object, Optional ByVal tag As Object = Nothing) As Integer
            Return Items.Add(New TELTANORListItem(text, tag))
        End Function

        ''' <summary>Removes every item and the text.</summary>
        Public Sub Clear()
            Items.Clear()
            SelectedIndex = -1
            If DropDownStyle <> ComboBoxStyle.DropDownList Then Text = String.Empty
        End Sub

        Public ReadOnly Property ListCount() As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>The tag of the item at index, or Nothing.</summary>
        Public Function ListItemTag(ByVal index As Integer) As Object
            If index < 0 OrElse index >= Items.Count Then Return Nothing
            Dim li As TELTANORListItem = TryCast(Items(index), TELTANORListItem)
            If li Is Nothing Then Return Nothing
            Return li.ListItemTag
        End Function

        ''' <summary>Whether the item at index has a tag.</summary>
        Public Function ListItemHasTag(ByVal index As Integer) As Boolean
            Dim t As Object = ListItemTag(index)
            Return t IsNot Nothing AndAlso t.ToString() <> String.Empty
        End Function

        Private Function IndexOfTag(ByVal tag As Object) As Integer
            If tag Is Nothing Then Return -1
            Dim wanted As String = tag.ToString().Trim()
            For i As Integer = 0 To Items.Count - 1
                Dim t As Object = ListItemTag(i)
                If t IsNot Nothing AndAlso String.Equals(t.ToString().Trim(), wanted, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>Whether an item has this tag.</summary>
        Public Function ContainsTag(ByVal tag As Object) As Boolean
            Return IndexOfTag(tag) >= 0
        End Function

        ''' <summary>Selects the item with this tag (none when no item has it); True when found.</summary>
        Public Function SelectItemByTag(ByVal tag As Object) As Boolean
            Dim idx As Integer = IndexOfTag(tag)
            SelectedIndex = idx
            Return idx >= 0
        End Function
#End Region

    End Class

End Namespace

Namespace TELTANORSystem.GUI.Controls

    ''' <summary>The newer name of QSSComboBox.</summary>
    Public Class TELTANORComboBox
        Inherits QSSSystem.GUI.Controls.QSSComboBox
    End Class

End Namespace

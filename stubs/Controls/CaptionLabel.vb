' Stand-in for the maker's framework: the caption label that the GUI controls (TELTANORTextBox, TELTANORComboBox,
' TELTANORDateTimePicker, ...) show beside themselves (AssociateLabel / AssociateLabel... properties).

Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Namespace TELTANORSystem.GUI.Controls

    ''' <summary>
    ''' Keeps a control's caption label: shows it when HasAssociateLabel is set, placed where the
    ''' position says, moves it with the control and highlights it while the control has the focus.
    ''' </summary>
    Friend NotInheritable Class CaptionLabel

        Private ReadOnly _owner As Control
        Private _label As Label
        Private _ownLabel As Boolean
        Private _hasLabel As Boolean
        Private _text As String
        Private _position As TELTANORCaptionlabelPosition = TELTANORCaptionlabelPosition.Left
        Private _padding As Integer
        Private _autoSize As Boolean = True
        Private _highlightOnFocus As Boolean
        Private _normalFont As Font

        Public Sub New(ByVal owner As Control)
            _owner = owner
            AddHandler owner.ParentChanged, AddressOf OwnerMoved
            AddHandler owner.LocationChanged, AddressOf OwnerMoved
            AddHandler owner.SizeChanged, AddressOf OwnerMoved
            AddHandler owner.VisibleChanged, AddressOf OwnerMoved
            AddHandler owner.Enter, AddressOf OwnerEnter
            AddHandler owner.Leave, AddressOf OwnerLeave
        End Sub

#Region "Properties"
        ''' <summary>A label of the form to use as the caption; Nothing makes one when needed.</summary>
        Public Property Label() As Label
            Get
                Return _label
            End Get
            Set(ByVal value As Label)
                If _ownLabel AndAlso _label IsNot Nothing AndAlso _label IsNot value Then
                    If _label.Parent IsNot Nothing Then _label.Parent.Controls.Remove(_label)
                    _label.Dispose()
                End If
                _label = value
                _ownLabel = False
                Place()
            End Set
        End Property

        Public Property HasLabel() As Boolean
            Get
                Return _hasLabel
            End Get
            Set(ByVal value As Boolean)
                _hasLabel = value
                Place()
            End Set
        End Property

        Public Property Text() As String
            Get
                If _text Is Nothing AndAlso _label IsNot Nothing Then Return _label.Text
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
                Place()
            End Set
        End Property

        Public Property Position() As TELTANORCaptionlabelPosition
            Get
                Return _position
            End Get
            Set(ByVal value As TELTANORCaptionlabelPosition)
                _position = value
                Place()
            End Set
        End Property

        Public Property Padding() As Integer
            Get
                Return _padding
            End Get
            Set(ByVal value As Integer)
                _padding = value
                Place()
            End Set
        End Property

        Public Property AutoSize() As Boolean
            Get
                Return _autoSize
            End Get
            Set(ByVal value As Boolean)
                _autoSize = value
                Place()
            End Set
        End Property

        Public Property HighlightOnFocus() As Boolean
            Get
                Return _highlightOnFocus
            End Get
            Set(ByVal value As Boolean)
                _highlightOnFocus = value
            End Set
        End Property
#End Region

#Region "Placing"
        Private Sub OwnerMoved(ByVal sender As Object, ByVal e As EventArgs)
            Place()
        End Sub

        ''' <summary>Shows the caption beside the control, or hides it when there is to be none.</summary>
        Public Sub Place()
            If Not _hasLabel OrElse _position = TELTANORCaptionlabelPosition.None OrElse _owner.Parent Is Nothing Then
                If _label IsNot Nothing AndAlso _ownLabel Then _label.Visible = False
                Return
            End If
            If _label Is Nothing Then
                _label = New Label()
                _label.Name = _owner.Name & "_Caption"
                _ownLabel = True
            End If
            If _label.Parent Is Nothing Then
                _owner.Parent.Controls.Add(_label)
            End If
            If _text IsNot Nothing Then _label.Text = _text
            Dim textSize As Size = TextRenderer.MeasureText(_label.Text, _label.Font)
            If _autoSize OrElse _ownLabel Then
                _label.AutoSize = False
                _label.Size = New Size(textSize.Width + 2, Math.Max(textSize.Height, 13))
            End If

            Dim b As Rectangle = _owner.Bounds
            Dim x As Integer
            Dim y As Integer
            Select Case _position
                Case TELTANORCaptionlabelPosition.Top
                    x = b.Left
                    y = b.Top - _label.Height - _padding
                Case TELTANORCaptionlabelPosition.AboveCenterJustified
                    x = b.Left + (b.Width - _label.Width) \ 2
                    y = b.Top - _label.Height - _padding
                Case TELTANORCaptionlabelPosition.AboveRight
                    x = b.Right - _label.Width
                    y = b.Top - _label.Height - _padding
                Case TELTANORCaptionlabelPosition.Right
                    x = b.Right + _padding
                    y = b.Top + (b.Height - _label.Height) \ 2
                Case TELTANORCaptionlabelPosition.LeftTop
                    x = b.Left - _label.Width - _padding
                    y = b.Top
                Case Else
                    x = b.Left - _label.Width - _padding
                    y = b.Top + (b.Height - _label.Height) \ 2
            End Select
            _label.Location = New Point(Math.Max(0, x), Math.Max(0, y))
            _label.Visible = _owner.Visible
        End Sub
#End Region

#Region "Highlight"
        Private Sub OwnerEnter(ByVal sender As Object, ByVal e As EventArgs)
            If _highlightOnFocus AndAlso _label IsNot Nothing Then
                _normalFont = _label.Font
                _label.Font = New Font(_label.Font, FontStyle.Bold)
            End If
        End Sub

        Private Sub OwnerLeave(ByVal sender As Object, ByVal e As EventArgs)
            If _normalFont IsNot Nothing AndAlso _label IsNot Nothing Then
                _label.Font = _normalFont
                _normalFont = Nothing
            End If
        End Sub
#End Region

    End Class

End Namespace

' Stand-in for the maker's framework: QSSSystem.GUI.Controls.QSSCheckBox / QSSPanel, their newer names
' TELTANORSystem.GUI.Controls.TELTANORCheckBox / TELTANORPanel, and TELTANORSystem.GUI.Controls.TELTANORLabel.

Imports System.Drawing.Drawing2D

Namespace QSSSystem.GUI.Controls

    ''' <summary>A check box that can be made uneditable (the user's clicks no longer change it).</summary>
    Public Class QSSCheckBox
        Inherits CheckBox

        Private _editable As Boolean = True

        Public Property Editable() As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                _editable = value
                MyBase.AutoCheck = value
            End Set
        End Property

    End Class

    ''' <summary>A panel with rounded corners (Curvature), a border colour and an optional gradient to BackColor2.</summary>
    Public Class QSSPanel
        Inherits Panel

        Private _borderColor As Color = Color.Empty
        Private _curvature As Integer
        Private _backColor2 As Color = Color.Empty

        Public Sub New()
            MyBase.New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public Property BorderColor() As Color
            Get
                Return _borderColor
            End Get
            Set(ByVal value As Color)
                _borderColor = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Radius of the rounded corners, in pixels.</summary>
        Public Property Curvature() As Integer
            Get
                Return _curvature
            End Get
            Set(ByVal value As Integer)
                _curvature = Math.Max(0, value)
                Invalidate()
            End Set
        End Property

        ''' <summary>Second colour of a top-to-bottom gradient from BackColor; Empty for a plain fill.</summary>
        Public Property BackColor2() As Color
            Get
                Return _backColor2
            End Get
            Set(ByVal value As Color)
                _backColor2 = value
                Invalidate()
            End Set
        End Property

        Private Function Outline(ByVal r As Rectangle) As GraphicsPath
            Dim path As New GraphicsPath()
            Dim d As Integer = Math.Min(_curvature * 2, Math.Min(r.Width, r.Height))
            If d <= 0 Then
                path.AddRectangle(r)
            Else
                path.AddArc(r.Left, r.Top, d, d, 180, 90)
                path.AddArc(r.Right - d, r.Top, d, d, 270, 90)
                path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
                path.AddArc(r.Left, r.Bottom - d, d, d, 90, 90)
                path.CloseFigure()
            End If
            Return path
        End Function

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            Dim parentColor As Color = If(Parent IsNot Nothing, Parent.BackColor, SystemColors.Control)
            Using b As New SolidBrush(parentColor)
                e.Graphics.FillRectangle(b, ClientRectangle)
            End Using
            If ClientRectangle.Width <= 1 OrElse ClientRectangle.Height <= 1 Then Return
            Dim r As New Rectangle(0, 0, ClientRectangle.Width - 1, ClientRectangle.Height - 1)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            Using path As GraphicsPath = Outline(r)
                If _backColor2.IsEmpty Then
                    Using b As New SolidBrush(BackColor)
                        e.Graphics.FillPath(b, path)
                    End Using
                Else
                    Using b As New LinearGradientBrush(r, BackColor, _backColor2, LinearGradientMode.Vertical)
                        e.Graphics.FillPath(b, path)
                    End Using
                End If
                If Not _borderColor.IsEmpty Then
                    Using p As New Pen(_borderColor)
                        e.Graphics.DrawPath(p, path)
                    End Using
                End If
            End Using
        End Sub

    End Class

End Namespace

Namespace TELTANORSystem.GUI.Controls

    ''' <summary>The newer name of QSSCheckBox.</summary>
    Public Class TELTANORCheckBox
        Inherits QSSSystem.GUI.Controls.QSSCheckBox
    End Class

    ''' <summary>The newer name of QSSPanel.</summary>
    Public Class TELTANORPanel
        Inherits QSSSystem.GUI.Controls.QSSPanel
    End Class

    ''' <summary>
    ''' A label that can draw a border, and takes OnFocusForeColor while the control it captions (the
    ''' next one in the tab order) has the focus.
    ''' </summary>
    Public Class TELTANORLabel
        Inherits Label

        Private _borderColor As Color = Color.Black
        Private _borderDashStyle As DashStyle = DashStyle.Solid
        Private _borderWidth As Single = 1.0!
        Private _willDrawBorder As Boolean
        Private _onFocusForeColor As Color = Color.Empty
        Private _normalForeColor As Color = Color.Empty
        Private _captioned As Control

        Public Property BorderColor() As Color
            Get
                Return _borderColor
            End Get
            Set(ByVal value As Color)
                _borderColor = value
                Invalidate()
            End Set
        End Property

        Public Property BorderDashStyle() As DashStyle
            Get
                Return _borderDashStyle
            End Get
            Set(ByVal value As DashStyle)
                _borderDashStyle = value
                Invalidate()
            End Set
        End Property

        Public Property BorderWidth() As Single
            Get
                Return _borderWidth
            End Get
            Set(ByVal value As Single)
                _borderWidth = value
                Invalidate()
            End Set
        End Property

        Public Property WillDrawBorder() As Boolean
            Get
                Return _willDrawBorder
            End Get
            Set(ByVal value As Boolean)
                _willDrawBorder = value
                Invalidate()
            End Set
        End Property

        Public Property OnFocusForeColor() As Color
            Get
                Return _onFocusForeColor
            End Get
            Set(ByVal value As Color)
                _onFocusForeColor = value
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _willDrawBorder AndAlso _borderWidth > 0 Then
                Using p As New Pen(_borderColor, _borderWidth)
                    p.DashStyle = _borderDashStyle
                    Dim half As Integer = CInt(Math.Ceiling(_borderWidth / 2))
                    e.Graphics.DrawRectangle(p, half - 1 + 1, half - 1 + 1, Width - 2 * half, Height - 2 * half)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing Then
                AddHandler Parent.HandleCreated, AddressOf HookCaptioned
                If Parent.IsHandleCreated Then HookCaptioned(Parent, EventArgs.Empty)
            End If
        End Sub

        Private Sub HookCaptioned(ByVal sender As Object, ByVal e As EventArgs)
            If _captioned IsNot Nothing OrElse Parent Is Nothing Then Return
            _captioned = Parent.GetNextControl(Me, True)
            If _captioned Is Nothing OrElse _captioned.Parent IsNot Parent Then
                _captioned = Nothing
                Return
            End If
            AddHandler _captioned.Enter, AddressOf CaptionedEnter
            AddHandler _captioned.Leave, AddressOf CaptionedLeave
        End Sub

        Private Sub CaptionedEnter(ByVal sender As Object, ByVal e As EventArgs)
            If _onFocusForeColor.IsEmpty Then Return
            _normalForeColor = ForeColor
            ForeColor = _onFocusForeColor
        End Sub

        Private Sub CaptionedLeave(ByVal sender As Object, ByVal e As EventArgs)
            If _normalForeColor.IsEmpty Then Return
            ForeColor = _normalForeColor
            _normalForeColor = Color.Empty
        End Sub

    End Class

End Namespace

Namespace TELTANORSystem.GUI.GlobalDialogs

    ''' <summary>The About box of the program.</summary>
    Public Class TELTANORAbout
        Inherits Form

        Public Sub New()
            MyBase.New()
            Dim asm As Reflection.Assembly = If(Reflection.Assembly.GetEntryAssembly(), Reflection.Assembly.GetExecutingAssembly())
            Dim name As Reflection.AssemblyName = asm.GetName()
            Text = "About " & Application.ProductName
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(360, 150)
            Dim info As New Label()
            info.Name = "lblInfo"
            info.Location = New Point(12, 12)
            info.Size = New Size(336, 90)
            info.Text = Application.ProductName & vbCrLf &
                        "Version " & Application.ProductVersion & vbCrLf &
                        Application.CompanyName & vbCrLf & vbCrLf &
                        name.Name & " " & name.Version.ToString()
            Dim ok As New Button()
            ok.Name = "btnOK"
            ok.Text = "OK"
            ok.DialogResult = DialogResult.OK
            ok.Location = New Point(273, 115)
            ok.Size = New Size(75, 23)
            Controls.Add(info)
            Controls.Add(ok)
            AcceptButton = ok
            CancelButton = ok
        End Sub

        ''' <summary>Shows the About box until it is closed.</summary>
        Public Shared Sub LaunchAbout()
            Using frm As New TELTANORAbout()
                frm.ShowDialog()
            End Using
        End Sub

    End Class

End Namespace

' Stand-in for the maker's framework: QSSSystem.QSSNetBase.QSSStatusStripManager and its newer name
' TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager, the status strip at the foot of a form
' (message, data access mode, user security, user/district/year, progress, date and time).

Namespace QSSSystem.QSSNetBase

    ''' <summary>
    ''' Puts a status strip on a form and keeps its panels: the message, the data access mode, the user
    ''' security level, the signed-on user, a progress bar and the clock.
    ''' </summary>
    Public Class QSSStatusStripManager

#Region "Member variables"
        Private Shared ReadOnly _Managers As New Dictionary(Of Form, QSSStatusStripManager)

        Private ReadOnly _Form As Form
        Private ReadOnly _Strip As New StatusStrip
        Private ReadOnly _MessagePanel As New ToolStripStatusLabel
        Private ReadOnly _DataAccessModePanel As New ToolStripStatusLabel
        Private ReadOnly _UsersecPanel As New ToolStripStatusLabel
        Private ReadOnly _UserPanel As New ToolStripStatusLabel
        Private ReadOnly _ProgressPanel As New ToolStripProgressBar
        Private ReadOnly _ClockPanel As New ToolStripStatusLabel
        Private WithEvents _Timer As New Timer
        Private _MainProgressBarMode As Integer
        Private _DisplayMode As Integer
#End Region

#Region "Construction"
        Public Sub New(ByVal theForm As Form)
            _Form = theForm
            _Strip.Name = "ssStatus"
            _Strip.SizingGrip = True
            _MessagePanel.Name = "sspMessage"
            _MessagePanel.Spring = True
            _MessagePanel.TextAlign = ContentAlignment.MiddleLeft
            For Each p As ToolStripStatusLabel In New ToolStripStatusLabel() {_DataAccessModePanel, _UsersecPanel, _UserPanel, _ClockPanel}
                p.BorderSides = ToolStripStatusLabelBorderSides.Left
                p.AutoSize = True
            Next
            _DataAccessModePanel.Name = "sspDataAccessMode"
            _UsersecPanel.Name = "sspUsersec"
            _UserPanel.Name = "sspUser"
            _ClockPanel.Name = "sspClock"
            _ProgressPanel.Name = "sspProgress"
            _ProgressPanel.Visible = False
            _Strip.Items.AddRange(New ToolStripItem() {_MessagePanel, _DataAccessModePanel, _UsersecPanel, _UserPanel, _ProgressPanel, _ClockPanel})
            If theForm IsNot Nothing Then
                theForm.Controls.Add(_Strip)
                SyncLock _Managers
                    _Managers(theForm) = Me
                End SyncLock
                AddHandler theForm.FormClosed, AddressOf Form_FormClosed
            End If
        End Sub

        Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
            _Timer.Stop()
            SyncLock _Managers
                _Managers.Remove(_Form)
            End SyncLock
        End Sub
#End Region

#Region "Set-up"
        ''' <summary>
        ''' Chooses the panels: the strip itself, the data access (edit) mode, the main message; whether the
        ''' manual/main operations may be cancelled or redirected (the progress bar's click cancels); whether
        ''' the main and manual operations show progress, and whether that progress is determinate.
        ''' MainProgressBarMode is a status strip mode and DisplayMode the form's data mode.
        ''' </summary>
        Public Sub SetUpStatusStrips(ByVal ShowStatusStrip As Boolean, ByVal ShowEditStatus As Boolean, ByVal ShowMainStatus As Boolean,
                                     ByVal CanCancelManualOp As Boolean, ByVal CanCancelMainOp As Boolean, ByVal CanRedirectManualOp As Boolean,
                                     ByVal AllowMainOpProgress As Boolean, ByVal AllowDeterminateProgress As Boolean, ByVal AllowManualOpProgress As Boolean,
                                     Optional ByVal MainProgressBarMode As Integer = 0, Optional ByVal DisplayMode As Integer = 0)
            _Strip.Visible = ShowStatusStrip
            _DataAccessModePanel.Visible = ShowEditStatus
            _MessagePanel.Visible = ShowMainStatus
            _ProgressPanel.Style = If(AllowDeterminateProgress, ProgressBarStyle.Blocks, ProgressBarStyle.Marquee)
            _ProgressPanel.Visible = False
            _ProgressPanel.Tag = (AllowMainOpProgress OrElse AllowManualOpProgress)
            _MainProgressBarMode = MainProgressBarMode
            _DisplayMode = DisplayMode
            _DataAccessModePanel.Text = ModeText(DisplayMode)
            _Timer.Interval = 1000
            UpdateClock()
            _Timer.Start()
        End Sub

        Private Shared Function ModeText(ByVal mode As Integer) As String
            Select Case mode
                Case 1 : Return "AddMode"
                Case 2 : Return "ChangeMode"
                Case 3 : Return "ViewMode"
                Case 4 : Return "DeleteMode"
                Case 5 : Return "CancelMode"
                Case 6 : Return "EntryMode"
                Case 7 : Return "SearchMode"
                Case Else : Return ""
            End Select
        End Function

        Private Sub _Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _Timer.Tick
            UpdateClock()
        End Sub

        ''' <summary>Shows the signed-on user and the time (the user is read again, as a form may be set up before sign-on).</summary>
        Private Sub UpdateClock()
            _UserPanel.Text = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName & "  DI " & TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo & "  FY " & TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear
            _ClockPanel.Text = Now.ToString("MM/dd/yyyy hh:mm tt")
        End Sub
#End Region

#Region "Panels"
        ''' <summary>The panel that shows the form's data access mode (AddMode, ChangeMode ...).</summary>
        Public ReadOnly Property DataAccessModePanel() As ToolStripStatusLabel
            Get
                Return _DataAccessModePanel
            End Get
        End Property

        ''' <summary>The panel that shows the user's security level on the form.</summary>
        Public ReadOnly Property UsersecPanel() As ToolStripStatusLabel
            Get
                Return _UsersecPanel
            End Get
        End Property

        ''' <summary>The status strip at the foot of the form.</summary>
        Public ReadOnly Property LowerStatusStrip() As StatusStrip
            Get
                Return _Strip
            End Get
        End Property
#End Region

#Region "Messages"
        ''' <summary>Shows a message in the message panel.</summary>
        Public Sub SetStatusMessage(ByVal message As String)
            _MessagePanel.Text = If(message, "")
            If _Strip.IsHandleCreated Then _Strip.Refresh()
        End Sub

        ''' <summary>
        ''' Shows a message on a form: in its status strip manager's message panel, else in the first label
        ''' of a status strip found on it.
        ''' </summary>
        Public Shared Sub SetStatusMessage(ByVal theForm As Form, ByVal message As String)
            If theForm Is Nothing Then Exit Sub
            Dim mgr As QSSStatusStripManager = Nothing
            SyncLock _Managers
                _Managers.TryGetValue(theForm, mgr)
            End SyncLock
            If mgr IsNot Nothing Then
                mgr.SetStatusMessage(message)
                Exit Sub
            End If
            For Each c As Control In theForm.Controls
                Dim ss As StatusStrip = TryCast(c, StatusStrip)
                If ss Is Nothing Then Continue For
                For Each item As ToolStripItem In ss.Items
                    If TypeOf item Is ToolStripStatusLabel Then
                        item.Text = If(message, "")
                        Exit Sub
                    End If
                Next
            Next
        End Sub

        ''' <summary>The message now shown.</summary>
        Public ReadOnly Property getStatusMessage() As String
            Get
                Return _MessagePanel.Text
            End Get
        End Property

        ''' <summary>Clears the message panel.</summary>
        Public Sub clearStatusMessage()
            _MessagePanel.Text = ""
        End Sub
#End Region

    End Class

End Namespace

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>The newer name of QSSStatusStripManager.</summary>
    Public Class TELTANORStatusStripManager
        Inherits QSSSystem.QSSNetBase.QSSStatusStripManager

        Public Sub New(ByVal theForm As Form)
            MyBase.New(theForm)
        End Sub

    End Class

End Namespace

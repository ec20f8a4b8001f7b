' Stand-in for the maker's framework: TELTANORSystem.TELTANORNetBase.TELTANORGlobal (application-wide state:
' command line, registered callbacks, icons, status and progress display) and its older twin
' QSSNETBase.TELTANORGlobal.

Imports System.IO
Imports System.Threading

Namespace TELTANORSystem.TELTANORNetBase

    ''' <summary>
    ''' Application-wide state of a framework client. Members are called unqualified by the program.
    ''' </summary>
    Public Module TELTANORGlobal

#Region "Member variables"
        Private _CmdLineDictionary As New TELTANORCmdLineDictionary
        Private _ApplicationFriendlyName As String = ""
        Private _SocketCallBack As TELTANORSocketCallBack = Nothing
        Private ReadOnly _SocketCallBacks As New List(Of TELTANORSocketCallBack)
        Private _XDSCallBack As TELTANORXDSCallBack = Nothing
        Private ReadOnly _ServerTimerCallBacks As New List(Of TELTANORServerTimerCallBack)
        Private ReadOnly _ClientServerStatusCallBacks As New List(Of TELTANORClientServerStatusCallBack)
        Private ReadOnly _Terminators As New List(Of Form)
        Private ReadOnly _IconCache As New Dictionary(Of String, Icon)(StringComparer.OrdinalIgnoreCase)
        Private _ProgressForm As TELTANORProgressForm = Nothing
        Private _StatusForm As TELTANORClientServerStatusForm = Nothing
        Private ReadOnly _Traffic As New List(Of String)

        ''' <summary>The hidden control, one per UI thread, whose message queue carries the server answers.</summary>
        <ThreadStatic()> Private _Poster As Control
#End Region

#Region "Command line and resources"
        ''' <summary>The KEY=value pairs of the command line (keys case-insensitive; an absent key reads as "").</summary>
        Public Property CmdLineDictionary() As TELTANORCmdLineDictionary
            Get
                Return _CmdLineDictionary
            End Get
            Set(ByVal value As TELTANORCmdLineDictionary)
                _CmdLineDictionary = If(value, New TELTANORCmdLineDictionary)
            End Set
        End Property

        ''' <summary>The value of a command-line key, or "" when it is not there.</summary>
        Friend Function CmdLineValue(ByVal key As String) As String
            Dim v As String = Nothing
            If _CmdLineDictionary.TryGetValue(key, v) AndAlso v IsNot Nothing Then Return v.Trim()
            Return ""
        End Function

        ''' <summary>
        ''' The framework's own resource strings: the default PORT and SID of a client started without a
        ''' command line.
        ''' </summary>
        Public Function GetTELTANORStringRes(ByVal resName As String) As String
            Select Case UCase(Trim(resName))
                Case "PORT"
                    Return TELTANORClass.DefaultPort
                Case "SID"
                    Return CStr(Process.GetCurrentProcess().Id)
                Case Else
                    Return ""
            End Select
        End Function

        Public Property ApplicationFriendlyName() As String
            Get
                Return _ApplicationFriendlyName
            End Get
            Set(ByVal value As String)
                _ApplicationFriendlyName = value
            End Set
        End Property

        ''' <summary>
        ''' Whether the session may change data at all: False when started with ACCESS=R (read-only).
        ''' </summary>
        Public ReadOnly Property GlobalWriteAccess() As Boolean
            Get
                Return UCase(CmdLineValue("ACCESS")) <> "R"
            End Get
        End Property

        ''' <summary>The server data type of the connections: command-line key DATATYPE=, else "QDBI".</summary>
        Friend Function ServerDataTypeSetting() As String
            Dim v As String = UCase(CmdLineValue("DATATYPE"))
            If v = "" Then v = "QDBI"
            Return v
        End Function
#End Region

#Region "Paths"
        ''' <summary>The folder of the program.</summary>
        Public ReadOnly Property TELTANORPathEXE() As String
            Get
                Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
            End Get
        End Property

        ''' <summary>The user's data folder of the control center (grid exports go to its temp folder).</summary>
        Public ReadOnly Property TELTANORPathDataQCCUser() As String
            Get
                Return EnsureFolder(Path.Combine(UserDataRoot(), "QCC"), "temp")
            End Get
        End Property

        ''' <summary>The user's data folder of the client (favourites are kept in its Data folder).</summary>
        Public ReadOnly Property TELTANORPathDataIXSARIXUser() As String
            Get
                Return EnsureFolder(Path.Combine(UserDataRoot(), "IXSARIX"), "Data")
            End Get
        End Property

        Private Function UserDataRoot() As String
            Dim root As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
            If String.IsNullOrEmpty(root) Then root = Path.GetTempPath()
            Return Path.Combine(root, "TELTANOR", TELTANORClass.UserName)
        End Function

        Private Function EnsureFolder(ByVal folder As String, ByVal subFolder As String) As String
            Try
                Directory.CreateDirectory(Path.Combine(folder, subFolder))
            Catch ex As Exception
            End Try
            Return folder
        End Function
#End Region

#Region "Callback registration"
        ''' <summary>
        ''' Registers a socket callback. The first one registered receives the main socket's answers;
        ''' an additional socket names its own.
        ''' </summary>
        Public Sub RegisterSocketCallBack(ByVal callBack As TELTANORSocketCallBack)
            If callBack Is Nothing Then Exit Sub
            If Not _SocketCallBacks.Contains(callBack) Then _SocketCallBacks.Add(callBack)
            If _SocketCallBack Is Nothing Then _SocketCallBack = callBack
            EnsureMessagePoster()
        End Sub

        Public Sub RegisterXDSCallBack(ByVal callBack As TELTANORXDSCallBack)
            _XDSCallBack = callBack
            EnsureMessagePoster()
        End Sub

        Public Sub RegisterServerTimerCallBack(ByVal callBack As TELTANORServerTimerCallBack)
            If callBack IsNot Nothing AndAlso Not _ServerTimerCallBacks.Contains(callBack) Then _ServerTimerCallBacks.Add(callBack)
        End Sub

        Public Sub RegisterClientServerStatusCallBack(ByVal callBack As TELTANORClientServerStatusCallBack)
            If callBack IsNot Nothing AndAlso Not _ClientServerStatusCallBacks.Contains(callBack) Then _ClientServerStatusCallBacks.Add(callBack)
        End Sub

        ''' <summary>The main socket's callback (the first registered).</summary>
        Public ReadOnly Property SocketCallBack() As TELTANORSocketCallBack
            Get
                Return _SocketCallBack
            End Get
        End Property

        ''' <summary>The registered XDS callback.</summary>
        Public ReadOnly Property XDSCallBack() As TELTANORXDSCallBack
            Get
                Return _XDSCallBack
            End Get
        End Property

        ''' <summary>
        ''' Registers a form whose closing ends the application: the progress display is closed when it
        ''' is shown, and the message loop told to end when it closes.
        ''' </summary>
        Public Sub RegisterTerminator(ByVal theForm As Form)
            If theForm Is Nothing OrElse _Terminators.Contains(theForm) Then Exit Sub
            _Terminators.Add(theForm)
            AddHandler theForm.Shown, AddressOf Terminator_Shown
            AddHandler theForm.FormClosed, AddressOf Terminator_FormClosed
        End Sub

        ''' <summary>The start-up progress display closes once the application's window is up.</summary>
        Private Sub Terminator_Shown(ByVal sender As Object, ByVal e As EventArgs)
            CloseProgress()
        End Sub

        Private Sub Terminator_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
            CloseProgress()
            _Terminators.Remove(CType(sender, Form))
            RemoveHandler CType(sender, Form).Shown, AddressOf Terminator_Shown
            RemoveHandler CType(sender, Form).FormClosed, AddressOf Terminator_FormClosed
            Application.ExitThread()
        End Sub
#End Region

#Region "Posting to the UI thread"
        ''' <summary>Creates the calling thread's hidden message control if it has none.</summary>
        Public Sub EnsureMessagePoster()
            If _Poster IsNot Nothing AndAlso _Poster.IsHandleCreated AndAlso Not _Poster.IsDisposed Then Exit Sub
            _Poster = New Control()
            Dim h As IntPtr = _Poster.Handle
        End Sub

        ''' <summary>
        ''' Runs action later on the calling thread's message loop (after the caller has returned and the
        ''' loop, or Application.DoEvents, runs again). Actions run in the order posted.
        ''' </summary>
        Public Sub PostToUIThread(ByVal action As Action)
            EnsureMessagePoster()
            _Poster.BeginInvoke(action)
        End Sub
#End Region

#Region "Icons"
        ''' <summary>
        ''' The framework icon of that name (e.g. "icoDELETE24"); the icon images are not available, so each
        ''' is a blank placeholder of the size the name ends with (16 when none).
        ''' </summary>
        Public Function GetTELTANORIcon(ByVal iconName As String) As Icon
            Dim key As String = If(iconName, "")
            Dim ico As Icon = Nothing
            SyncLock _IconCache
                If _IconCache.TryGetValue(key, ico) Then Return ico
                ico = MakeBlankIcon(IconSizeFromName(key))
                _IconCache(key) = ico
            End SyncLock
            Return ico
        End Function

        Private Function IconSizeFromName(ByVal iconName As String) As Integer
            Dim digits As String = ""
            For i As Integer = iconName.Length - 1 To 0 Step -1
                If Char.IsDigit(iconName(i)) Then digits = iconName(i) & digits Else Exit For
            Next
            Dim size As Integer = 16
            If digits.Length >= 2 Then Integer.TryParse(digits.Substring(digits.Length - 2), size)
            If size < 8 OrElse size > 64 Then size = 16
            Return size
        End Function

        ''' <summary>A fully transparent 32-bit icon of size x size pixels, built as .ico data.</summary>
        Private Function MakeBlankIcon(ByVal size As Integer) As Icon
            Dim xorBytes As Integer = size * size * 4
            Dim andStride As Integer = ((size + 31) \ 32) * 4
            Dim andBytes As Integer = andStride * size
            Dim imageBytes As Integer = 40 + xorBytes + andBytes
            Using ms As New MemoryStream()
                Using w As New BinaryWriter(ms)
                    ' ICONDIR
                    w.Write(CShort(0)) : w.Write(CShort(1)) : w.Write(CShort(1))
                    ' ICONDIRENTRY
                    w.Write(CByte(size)) : w.Write(CByte(size)) : w.Write(CByte(0)) : w.Write(CByte(0))
                    w.Write(CShort(1)) : w.Write(CShort(32)) : w.Write(imageBytes) : w.Write(22)
                    ' BITMAPINFOHEADER (height doubled for the AND mask)
                    w.Write(40) : w.Write(size) : w.Write(size * 2) : w.Write(CShort(1)) : w.Write(CShort(32))
                    w.Write(0) : w.Write(xorBytes + andBytes) : w.Write(0) : w.Write(0) : w.Write(0) : w.Write(0)
                    w.Write(New Byte(xorBytes - 1) {})
                    Dim mask(andBytes - 1) As Byte
                    For i As Integer = 0 To mask.Length - 1
                        mask(i) = &HFF
                    Next
                    w.Write(mask)
                    w.Flush()
                    ms.Position = 0
                    Return New Icon(New MemoryStream(ms.ToArray()))
                End Using
            End Using
        End Function
#End Region

#Region "Status and progress display"
        ''' <summary>Shows a message on the main form's status strip.</summary>
        Friend Sub SetStatusLine(ByVal message As String)
            Dim f As Form = TELTANORClass.MainForm
            If f IsNot Nothing AndAlso Not f.IsDisposed Then
                TELTANORStatusStripManager.SetStatusMessage(f, If(message, ""))
            End If
        End Sub

        ''' <summary>Shows the client-server status window, titled caption: the requests sent to the servers and their answers.</summary>
        Public Sub ShowStatus(ByVal caption As String)
            If _StatusForm Is Nothing OrElse _StatusForm.IsDisposed Then _StatusForm = New TELTANORClientServerStatusForm()
            _StatusForm.Text = If(caption, "")
            _StatusForm.FillList(_Traffic)
            _StatusForm.Show()
            _StatusForm.BringToFront()
        End Sub

        ''' <summary>Adds a line to the client-server traffic (the last 500 are kept) and to an open status window.</summary>
        Friend Sub AddTraffic(ByVal line As String)
            line = Now.ToString("HH:mm:ss") & "  " & line
            _Traffic.Add(line)
            If _Traffic.Count > 500 Then _Traffic.RemoveAt(0)
            If _StatusForm IsNot Nothing AndAlso Not _StatusForm.IsDisposed Then _StatusForm.FillList(_Traffic)
        End Sub

        ''' <summary>Shows (or updates) the start-up progress display: title, message and percentage.</summary>
        Public Sub ShowProgress(ByVal title As String, ByVal message As String, ByVal percent As Integer)
            Try
                If _ProgressForm Is Nothing OrElse _ProgressForm.IsDisposed Then _ProgressForm = New TELTANORProgressForm()
                _ProgressForm.ShowProgress(title, message, percent)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>Adds a line to the start-up progress display (level 1 = main step, 2 and up = detail).</summary>
        Public Sub AddStatus(ByVal level As Integer, ByVal message As String)
            Try
                If _ProgressForm Is Nothing OrElse _ProgressForm.IsDisposed Then _ProgressForm = New TELTANORProgressForm()
                _ProgressForm.AddStatus(level, message)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>Closes the start-up progress display.</summary>
        Public Sub CloseProgress()
            If _ProgressForm IsNot Nothing Then
                Try
                    If Not _ProgressForm.IsDisposed Then _ProgressForm.Close()
                Catch ex As Exception
                End Try
                _ProgressForm = Nothing
            End If
        End Sub
#End Region

    End Module

    ''' <summary>
    ''' The command-line pairs: keys compared without case; an absent key reads as "" through Item.
    ''' </summary>
    Public Class TELTANORCmdLineDictionary
        Inherits Dictionary(Of String, String)

        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub

        Default Public Shadows Property Item(ByVal key As String) As String
            Get
                Dim v As String = Nothing
                If MyBase.TryGetValue(key, v) Then Return v
                Return ""
            End Get
            Set(ByVal value As String)
                MyBase.Item(key) = value
            End Set
        End Property
    End Class

    ''' <summary>The client-server status window: one line a request sent (&gt;) or answer message received (&lt;).</summary>
    Friend Class TELTANORClientServerStatusForm
        Inherits Form

        Private ReadOnly lstTraffic As New ListBox

        Public Sub New()
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.ClientSize = New Size(560, 320)
            lstTraffic.Name = "lstTraffic"
            lstTraffic.Dock = DockStyle.Fill
            lstTraffic.Font = New Font(FontFamily.GenericMonospace, 8.25!)
            Me.Controls.Add(lstTraffic)
        End Sub

        Public Sub FillList(ByVal lines As List(Of String))
            lstTraffic.BeginUpdate()
            lstTraffic.Items.Clear()
            lstTraffic.Items.AddRange(lines.ToArray())
            lstTraffic.EndUpdate()
            If lstTraffic.Items.Count > 0 Then lstTraffic.TopIndex = lstTraffic.Items.Count - 1
        End Sub
    End Class

    ''' <summary>The small start-up window: title, current step, a progress bar and the list of steps.</summary>
    Friend Class TELTANORProgressForm
        Inherits Form

        Private ReadOnly lblMessage As New Label
        Private ReadOnly pbProgress As New ProgressBar
        Private ReadOnly lstStatus As New ListBox

        Public Sub New()
            Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.ShowInTaskbar = False
            Me.ClientSize = New Size(380, 150)
            lblMessage.SetBounds(10, 10, 360, 20)
            pbProgress.SetBounds(10, 34, 360, 18)
            pbProgress.Minimum = 0
            pbProgress.Maximum = 100
            lstStatus.SetBounds(10, 58, 360, 82)
            Me.Controls.AddRange(New Control() {lblMessage, pbProgress, lstStatus})
        End Sub

        Public Sub ShowProgress(ByVal title As String, ByVal message As String, ByVal percent As Integer)
            Me.Text = If(title, "")
            lblMessage.Text = If(message, "")
            pbProgress.Value = Math.Max(0, Math.Min(100, percent))
            If Not Me.Visible Then Me.Show()
            Me.Refresh()
        End Sub

        Public Sub AddStatus(ByVal level As Integer, ByVal message As String)
            lstStatus.Items.Add(New String(" "c, Math.Max(0, level - 1) * 2) & If(message, ""))
            lstStatus.TopIndex = lstStatus.Items.Count - 1
            If Not Me.Visible Then Me.Show()
            Me.Refresh()
        End Sub
    End Class

End Namespace

Namespace QSSNETBase

    ''' <summary>The older name of TELTANORSystem.TELTANORNetBase.TELTANORGlobal, used by a few forms.</summary>
    Public Module TELTANORGlobal

        Public Function GetTELTANORIcon(ByVal iconName As String) As Icon
            Return TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon(iconName)
        End Function

    End Module

End Namespace

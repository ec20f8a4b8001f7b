Imports System.IO
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Starts the program once for the whole test run, as a user starts it: its own entry point, with
''' DATA= a temporary copy of stubs/data, on its own UI thread. Test steps run on that thread through
''' Run; message boxes are answered (and their texts kept) and other modal dialogs are handed to the
''' test's DialogHandler, else cancelled.
''' </summary>
Public NotInheritable Class App

    Private Shared ReadOnly _lock As New Object
    Private Shared _main As TalveVo.frmMain
    Private Shared _dataFolder As String
    Private Shared _error As Exception
    Private Shared _ui As Thread

    ''' <summary>Texts of the message boxes shown since the last ClearMessages.</summary>
    Public Shared ReadOnly Messages As New List(Of String)

    ''' <summary>The button a message box gets: Yes/OK by default.</summary>
    Public Shared Answer As DialogResult = DialogResult.Yes

    ''' <summary>Handles a modal dialog (not a message box); returns True when it dealt with it.</summary>
    Public Shared DialogHandler As Func(Of Form, Boolean)

    Public Shared ReadOnly Property Main As TalveVo.frmMain
        Get
            Start()
            Return _main
        End Get
    End Property

    ''' <summary>The program's connection to the server (EntryPoint._MySocketProxy), for steps that call the program's requests.</summary>
    Public Shared ReadOnly Property SocketProxy As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
        Get
            Dim fi As FieldInfo = GetType(TalveVo.frmMain).Assembly.GetType("TalveVo.EntryPoint").GetField("_MySocketProxy", BindingFlags.NonPublic Or BindingFlags.Static)
            Return CType(fi.GetValue(Nothing), TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
        End Get
    End Property

    Public Shared ReadOnly Property DataFolder As String
        Get
            Start()
            Return _dataFolder
        End Get
    End Property

    Private Shared Sub Start()
        SyncLock _lock
            If _main IsNot Nothing Then Exit Sub
            _dataFolder = Path.Combine(Path.GetTempPath(), "talvevo-tests-" & Guid.NewGuid().ToString("N"))
            CopyFolder(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"), _dataFolder)

            Dim entry As MethodInfo = GetType(TalveVo.frmMain).Assembly.EntryPoint
            Dim ui As New Thread(Sub()
                                     Try
                                         entry.Invoke(Nothing, New Object() {New String() {"DATA=" & _dataFolder}})
                                     Catch ex As Exception
                                         _error = ex
                                     End Try
                                 End Sub)
            ui.SetApartmentState(ApartmentState.STA)
            ui.IsBackground = True
            ui.Start()
            _ui = ui

            Dim until As Date = Now.AddSeconds(90)
            Do While _main Is Nothing AndAlso Now < until AndAlso _error Is Nothing
                Thread.Sleep(200)
                Dim f As TalveVo.frmMain = FindMainForm()
                If f IsNot Nothing AndAlso f.IsHandleCreated AndAlso f.Visible Then _main = f
            Loop
            If _main Is Nothing Then Throw New InvalidOperationException("The main window did not come up", _error)

            Dim watchdog As New Thread(AddressOf AnswerDialogs)
            watchdog.IsBackground = True
            watchdog.Start()
            ' The window is shown while its Load still pumps messages (tree, favourites): wait for its end.
            Dim loaded As FieldInfo = GetType(TalveVo.frmMain).GetField("_loaded", BindingFlags.NonPublic Or BindingFlags.Instance)
            Do Until Run(Function() CBool(loaded.GetValue(_main)))
                If Now > until Then Throw New InvalidOperationException("The main window did not finish loading")
                Thread.Sleep(200)
            Loop
        End SyncLock
    End Sub

    ''' <summary>
    ''' Ends the program at the end of the run as a user does: the dialogs left over are disposed and
    ''' the main window is closed, so that Application.Run returns and main ends.
    ''' </summary>
    Friend Shared Sub CloseProgram()
        If _main Is Nothing Then Exit Sub
        Try
            Run(Sub()
                    Dim others As New List(Of Form)
                    For Each f As Form In Application.OpenForms
                        If f IsNot _main Then others.Add(f)
                    Next
                    For Each f As Form In others
                        f.Dispose()
                    Next
                    _main.Close()
                End Sub)
            _ui.Join(TimeSpan.FromSeconds(30))
        Catch ex As Exception
        End Try
    End Sub

    Private Shared Function FindMainForm() As TalveVo.frmMain
        Try
            For Each f As Form In Application.OpenForms
                If TypeOf f Is TalveVo.frmMain Then Return CType(f, TalveVo.frmMain)
            Next
        Catch ex As InvalidOperationException
        End Try
        Return Nothing
    End Function

    Private Shared Sub CopyFolder(ByVal source As String, ByVal target As String)
        Directory.CreateDirectory(target)
        For Each f As String In Directory.GetFiles(source)
            File.Copy(f, Path.Combine(target, Path.GetFileName(f)))
        Next
        For Each d As String In Directory.GetDirectories(source)
            CopyFolder(d, Path.Combine(target, Path.GetFileName(d)))
        Next
    End Sub

    ''' <summary>Runs a step on the program's UI thread and returns when it is done.</summary>
    Public Shared Sub Run(ByVal action As Action)
        Run(Function()
                action()
                Return True
            End Function)
    End Sub

    Public Shared Function Run(Of T)(ByVal func As Func(Of T)) As T
        Dim result As T = Nothing
        Dim failure As Exception = Nothing
        Dim done As IAsyncResult = Main.BeginInvoke(New MethodInvoker(Sub()
                                                                          Try
                                                                              result = func()
                                                                          Catch ex As Exception
                                                                              failure = ex
                                                                          End Try
                                                                      End Sub))
        If Not done.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(120)) Then
            Throw New TimeoutException("Step did not finish within 120 s; messages: " & AllMessages())
        End If
        Main.EndInvoke(done)
        If failure IsNot Nothing Then Throw New Exception("Step failed: " & failure.Message, failure)
        Return result
    End Function

    Public Shared Sub ClearMessages()
        SyncLock Messages
            Messages.Clear()
        End SyncLock
    End Sub

    Public Shared Function AllMessages() As String
        SyncLock Messages
            Return String.Join(" | ", Messages)
        End SyncLock
    End Function

    Private Shared Sub AnswerDialogs()
        Do
            Thread.Sleep(150)
            Try
                _main.BeginInvoke(New MethodInvoker(AddressOf AnswerOpenDialogs))
            Catch ex As Exception
            End Try
        Loop
    End Sub

    Private Shared Sub AnswerOpenDialogs()
        Dim forms As New List(Of Form)
        For Each f As Form In Application.OpenForms
            forms.Add(f)
        Next
        For Each f As Form In forms
            If f.IsDisposed OrElse Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim text As String = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                SyncLock Messages
                    Messages.Add(text)
                End SyncLock
                Dim buttons() As Button = CType(f.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Button())
                Dim chosen As Button = Nothing
                For Each b As Button In buttons
                    If b IsNot Nothing AndAlso b.Text.Replace("&", "") = Answer.ToString() Then chosen = b
                Next
                If chosen Is Nothing Then
                    For Each b As Button In buttons
                        If b IsNot Nothing AndAlso (b.Text.Replace("&", "") = "OK" OrElse b.Text.Replace("&", "") = "Yes") Then chosen = b
                    Next
                End If
                If chosen Is Nothing Then chosen = buttons(0)
                chosen.PerformClick()
            ElseIf f.Modal Then
                Dim h As Func(Of Form, Boolean) = DialogHandler
                If h Is Nothing OrElse Not h(f) Then
                    SyncLock Messages
                        Messages.Add("dialog " & f.Name)
                    End SyncLock
                    f.DialogResult = DialogResult.Cancel
                End If
            End If
        Next
    End Sub

#Region "Finding and driving controls"

    ''' <summary>The control named name on root or inside it (fields of the form included).</summary>
    Public Shared Function Find(Of T As Class)(ByVal root As Object, ByVal name As String) As T
        Dim fi As FieldInfo = Nothing
        Dim ty As Type = root.GetType()
        Do While ty IsNot Nothing AndAlso fi Is Nothing
            fi = ty.GetField("_" & name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.IgnoreCase Or BindingFlags.DeclaredOnly)
            If fi Is Nothing Then fi = ty.GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase Or BindingFlags.DeclaredOnly)
            ty = ty.BaseType
        Loop
        If fi IsNot Nothing Then
            Dim v As T = TryCast(fi.GetValue(root), T)
            If v IsNot Nothing Then Return v
        End If
        If TypeOf root Is Control Then
            Dim found() As Control = CType(root, Control).Controls.Find(name, True)
            If found.Length > 0 Then Return TryCast(found(0), T)
        End If
        Throw New ArgumentException(name & " not found on " & root.GetType().Name)
    End Function

    ''' <summary>Clicks a toolbar button or menu item of a form, as a user does.</summary>
    Public Shared Sub Click(ByVal form As Object, ByVal name As String)
        Find(Of ToolStripItem)(form, name).PerformClick()
    End Sub

    ''' <summary>Types a value into a box and leaves it, so that its validation runs.</summary>
    Public Shared Sub Type(ByVal box As Control, ByVal value As String)
        box.Focus()
        box.Text = value
        Dim e As New System.ComponentModel.CancelEventArgs()
        GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {e})
        If Not e.Cancel Then GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Selects the node of a task (or report) in the application tree, as a click does.</summary>
    Public Shared Sub OpenTask(ByVal taskName As String, Optional ByVal doubleClick As Boolean = False)
        Dim tree As TreeView = Find(Of TreeView)(Main, "treeAP")
        Dim node As TalveVo.LinkNode = FindNode(tree.Nodes, taskName)
        If node Is Nothing Then Throw New ArgumentException("No tree node for " & taskName)
        tree.SelectedNode = node
        If doubleClick Then
            Dim m As MethodInfo = GetType(TreeView).GetMethod("OnNodeMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            m.Invoke(tree, New Object() {New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0)})
        End If
    End Sub

    Private Shared Function FindNode(ByVal nodes As TreeNodeCollection, ByVal taskName As String) As TalveVo.LinkNode
        For Each n As TreeNode In nodes
            Dim ln As TalveVo.LinkNode = TryCast(n, TalveVo.LinkNode)
            If ln IsNot Nothing AndAlso Trim(ln.ModuleOrTaskName) = taskName Then Return ln
            Dim inner As TalveVo.LinkNode = FindNode(n.Nodes, taskName)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    ''' <summary>The open form of type T (the newest), or Nothing.</summary>
    Public Shared Function OpenForm(Of T As Form)() As T
        Dim found As T = Nothing
        For Each f As Form In Application.OpenForms
            If TypeOf f Is T AndAlso Not f.IsDisposed Then found = CType(f, T)
        Next
        Return found
    End Function

#End Region

End Class

''' <summary>Every test class belongs to this collection, so that the program is ended once, after all of them.</summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

Public Class ProgramFixture
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        App.CloseProgram()
    End Sub
End Class

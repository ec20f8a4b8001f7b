' Stand-in for the maker's framework: TELTANORSystem.WCFServices.Wrappers.ServiceWrapper, the client of the
' TELTANOR/OASIS attachments service, and its MarshallerObjects. Here the service runs in the program's own
' process and keeps each record's attachments as files under <data folder>\attachments.

Imports System.IO

Namespace TELTANORSystem.WCFServices.Wrappers.MarshallerObjects

    ''' <summary>The application an attachment belongs to.</summary>
    Public Enum AttachmentAppID
        Stores = 1
    End Enum

    ''' <summary>The kind of record an attachment belongs to.</summary>
    Public Enum AttachmentDocType
        MASTERFILE = 0
        STKIT = 1
        ISSUE = 2
        Issue_Credit = 3
        BackOrderResolveAttachments = 4
        AdtStoresOrder = 5
        PurchaseOrders = 6
        Adjustments = 7
    End Enum

    ''' <summary>The attachments of one record: their file names, in the order listed.</summary>
    Public Class AttachmentLookupdata
        Public Property FileNames As New List(Of String)
    End Class

End Namespace

Namespace TELTANORSystem.WCFServices.Wrappers

    ''' <summary>
    ''' A connection to the attachments service. Connect returns the token of a session and raises
    ''' ChannelOpened afterwards; Disconnect ends it and raises ChannelClosed.
    ''' </summary>
    Public Class ServiceWrapper

        Public Event ChannelOpened(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ChannelClosed(ByVal sender As Object, ByVal e As EventArgs)

        Private ReadOnly _Sessions As New HashSet(Of String)

        ''' <summary>Opens a session of an application; ChannelOpened follows once Connect has returned.</summary>
        Public Function Connect(ByVal appName As String) As String
            Dim token As String = appName & ":" & Guid.NewGuid().ToString("N")
            _Sessions.Add(token)
            TELTANORSystem.TELTANORNetBase.TELTANORGlobal.PostToUIThread(Sub() RaiseEvent ChannelOpened(Me, EventArgs.Empty))
            Return token
        End Function

        ''' <summary>Ends a session; ChannelClosed follows once Disconnect has returned.</summary>
        Public Sub Disconnect(ByVal token As String)
            _Sessions.Remove(If(token, ""))
            TELTANORSystem.TELTANORNetBase.TELTANORGlobal.PostToUIThread(Sub() RaiseEvent ChannelClosed(Me, EventArgs.Empty))
        End Sub

        ''' <summary>Opens the attachment window of a record, where its files are added, opened and removed.</summary>
        Public Sub GetAttachment(ByVal token As String, ByVal appId As MarshallerObjects.AttachmentAppID, ByVal docType As MarshallerObjects.AttachmentDocType, ByVal id As String, ByVal diNo As String, ByVal fy As String)
            CheckSession(token)
            Dim folder As String = RecordFolder(appId, docType, id, diNo, fy)
            Dim f As New AttachmentsForm(folder, docType.ToString() & " " & Trim(id))
            f.Show()
        End Sub

        ''' <summary>The attachments of a record.</summary>
        Public Function GetAttachmentsList(ByVal token As String, ByVal appId As MarshallerObjects.AttachmentAppID, ByVal docType As MarshallerObjects.AttachmentDocType, ByVal id As String, ByVal diNo As String, ByVal fy As String) As MarshallerObjects.AttachmentLookupdata
            CheckSession(token)
            Dim data As New MarshallerObjects.AttachmentLookupdata
            data.FileNames.AddRange(ListFiles(RecordFolder(appId, docType, id, diNo, fy)))
            Return data
        End Function

        ''' <summary>Opens the attachment at a zero-based index of the record's list with its program.</summary>
        Public Sub DisplayAttachment(ByVal token As String, ByVal appId As MarshallerObjects.AttachmentAppID, ByVal docType As MarshallerObjects.AttachmentDocType, ByVal id As String, ByVal diNo As String, ByVal fy As String, ByVal attachmentIdx As Integer)
            CheckSession(token)
            Dim folder As String = RecordFolder(appId, docType, id, diNo, fy)
            Dim files As List(Of String) = ListFiles(folder)
            If attachmentIdx < 0 OrElse attachmentIdx >= files.Count Then Throw New ArgumentOutOfRangeException("attachmentIdx")
            Process.Start(Path.Combine(folder, files(attachmentIdx)))
        End Sub

        Private Sub CheckSession(ByVal token As String)
            If Not _Sessions.Contains(If(token, "")) Then Throw New InvalidOperationException("Not connected to the attachments service")
        End Sub

        ''' <summary>&lt;data folder&gt;\attachments\&lt;app&gt;\&lt;doc type&gt;\&lt;district&gt;\&lt;year&gt;\&lt;record id&gt;</summary>
        Private Shared Function RecordFolder(ByVal appId As MarshallerObjects.AttachmentAppID, ByVal docType As MarshallerObjects.AttachmentDocType, ByVal id As String, ByVal diNo As String, ByVal fy As String) As String
            Dim parts As String() = {StandIns.Server.StoresServer.DataFolder, "attachments", appId.ToString(), docType.ToString(), SafeName(diNo), SafeName(fy), SafeName(id)}
            Return Path.Combine(parts)
        End Function

        Private Shared Function SafeName(ByVal s As String) As String
            Dim t As String = Trim(If(s, ""))
            For Each c As Char In Path.GetInvalidFileNameChars()
                t = t.Replace(c, "_"c)
            Next
            If t.Length = 0 Then t = "_"
            Return t
        End Function

        Friend Shared Function ListFiles(ByVal folder As String) As List(Of String)
            Dim l As New List(Of String)
            If Directory.Exists(folder) Then
                For Each f As String In Directory.GetFiles(folder)
                    l.Add(Path.GetFileName(f))
                Next
                l.Sort(StringComparer.OrdinalIgnoreCase)
            End If
            Return l
        End Function

        ''' <summary>The attachment window of one record.</summary>
        Private Class AttachmentsForm
            Inherits Form

            Private ReadOnly _Folder As String
            Private ReadOnly lstFiles As New ListBox
            Private ReadOnly btnAdd As New Button
            Private ReadOnly btnOpen As New Button
            Private ReadOnly btnRemove As New Button
            Private ReadOnly btnClose As New Button

            Public Sub New(ByVal folder As String, ByVal title As String)
                _Folder = folder
                Me.Text = "Attachments - " & title
                Me.ClientSize = New Size(460, 300)
                Me.StartPosition = FormStartPosition.CenterScreen
                lstFiles.SetBounds(8, 8, 350, 284)
                lstFiles.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Bottom
                Dim y As Integer = 8
                For Each b As Button In New Button() {btnAdd, btnOpen, btnRemove, btnClose}
                    b.SetBounds(366, y, 86, 26)
                    b.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                    y += 34
                Next
                btnAdd.Text = "&Add..."
                btnOpen.Text = "&Open"
                btnRemove.Text = "&Remove"
                btnClose.Text = "&Close"
                Me.Controls.AddRange(New Control() {lstFiles, btnAdd, btnOpen, btnRemove, btnClose})
                Me.CancelButton = btnClose
                AddHandler btnAdd.Click, AddressOf AddFile
                AddHandler btnOpen.Click, AddressOf OpenFile
                AddHandler lstFiles.DoubleClick, AddressOf OpenFile
                AddHandler btnRemove.Click, AddressOf RemoveFile
                AddHandler btnClose.Click, Sub() Me.Close()
                FillList()
            End Sub

            Private Sub FillList()
                lstFiles.Items.Clear()
                For Each f As String In ListFiles(_Folder)
                    lstFiles.Items.Add(f)
                Next
            End Sub

            Private Sub AddFile(ByVal sender As Object, ByVal e As EventArgs)
                Using dlg As New OpenFileDialog()
                    dlg.Title = "Attach a file"
                    If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                    Directory.CreateDirectory(_Folder)
                    File.Copy(dlg.FileName, Path.Combine(_Folder, Path.GetFileName(dlg.FileName)), True)
                End Using
                FillList()
            End Sub

            Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs)
                If lstFiles.SelectedItem Is Nothing Then Exit Sub
                Try
                    Process.Start(Path.Combine(_Folder, CStr(lstFiles.SelectedItem)))
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End Try
            End Sub

            Private Sub RemoveFile(ByVal sender As Object, ByVal e As EventArgs)
                If lstFiles.SelectedItem Is Nothing Then Exit Sub
                Dim name As String = CStr(lstFiles.SelectedItem)
                If MessageBox.Show("Remove the attachment " & name & "?", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
                File.Delete(Path.Combine(_Folder, name))
                FillList()
            End Sub
        End Class

    End Class

End Namespace

' Shows one credit record's stock, issue and line, with its old description of up to three lines,
' and saves a new description typed by the user through the masterfile broker.
' LaunchChangeDescriptionDialog stores the record, fills the form through DisplayData and shows it
' modally. OK, or Shift+Enter, runs ChangeDescription, which validates the text, copies the box's
' first three lines into the record's NewDescription and sends the record with
' ChangeCreditDescription. After a successful save the NewDescription property holds the saved
' lines for the caller to read once the dialog closes.
Imports TalveVo.MasterfileBroker
Imports TalveVo.EntryPoint
Imports System.Runtime.InteropServices
Public Class dlgChangeCreditDescription

    ''' <summary>
    ''' Win32 edit-control message codes, used only by SplitMultilineText to read the box line by
    ''' line as the control lays it out.
    ''' </summary>
    Private Const EM_GETLINECOUNT As Integer = &HBA
    Private Const EM_GETLINE As Integer = &HC4
    Private Const EM_LINELENGTH As Integer = &HC1
    Private Const EM_LINEINDEX As Integer = &HBB
    Private _currCreditRecord As CREDITRecord
    ''' <summary>
    ''' Stays Nothing until a save succeeds, and is reset each time DisplayData runs.
    ''' </summary>
    Private _newDescription As String() = Nothing

    Private Declare Function SendMessageINT Lib "user32.dll" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal IParam As IntPtr) As Int32

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            'Get the selected content and save it
            If Not ChangeDescription() Then Return
        Catch ex As Exception

        End Try
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' A Nothing record returns without showing anything; when sender is a Form it becomes the
    ''' dialog's owner.
    ''' </summary>
    Public Sub LaunchChangeDescriptionDialog(ByVal sender As Object, ByVal e As System.EventArgs, ByVal rec As CREDITRecord)
        Try
            If rec Is Nothing Then Return
            Me.CurrCreditRecord = rec
            DisplayData(Me.CurrCreditRecord)
            Dim frm As Form = TryCast(sender, Form)
            If frm IsNot Nothing Then
                Me.ShowDialog(frm)
            Else
                Me.ShowDialog()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DisplayData(ByVal rec As CREDITRecord)
        Try
            Dim theIssueRec As ISSUERecord = rec.TheIssueRecord
            Dim theIssueItemRec As ISSUE_ITEMRecord = rec.TheIssueItemRecord

            Me.lblStock.Text = rec.SkNo + " - " + theIssueItemRec.StockLongDescription
            Me.lblIssueNo.Text = rec.IssueNo
            Me.lblLineNo.Text = rec.LineNo

            Dim strDesc As String = String.Empty
            ' Blank slots are skipped, and a line break follows slots 0 and 1 only, so slots "A",
            ' "", "C" give "A", CrLf, "C", while "A", "B", "" leave a trailing CrLf.
            For i As Integer = 0 To 2
                If String.IsNullOrEmpty(Trim(rec.Description(i))) Then Continue For
                strDesc += Trim(rec.Description(i))
                If i < 2 Then strDesc += vbCrLf
            Next
            Me.txtOldDesc.Text = strDesc
            Me.txtAdjDescription.Clear()
            ' Clearing the result here keeps a reopened dialog from reporting the previous save.
            NewDescription = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Public Property CurrCreditRecord() As CREDITRecord
        Get
            Return _currCreditRecord
        End Get
        Set(ByVal value As CREDITRecord)
            _currCreditRecord = value
        End Set
    End Property

    Private Sub dlgChangeAdjustmentDescription_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Puts the cursor straight into the new-description box.
            Me.txtAdjDescription.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Function ChangeDescription() As Boolean
        Try
            If Not ValidateData() Then Return False
            UpdateCreditDescription(Me.CurrCreditRecord)
            Dim res As MasterfileAddChangeDeleteResult = ChangeCreditDescription(_MySocketProxy, Me.CurrCreditRecord)
            ' A Nothing result is treated as a failed save.
            If res Is Nothing Then
                MsgBox("There was an error saving the Credit description", MsgBoxStyle.Critical, "Error")
                Return False
            End If
            If res.IsSuccessful Then
                MsgBox("Successfully changed the Credit description", MsgBoxStyle.Information, "Saved")
                ' The property is copied from the record as UpdateCreditDescription filled it.
                Me.NewDescription = Me.CurrCreditRecord.NewDescription
                Return True
            Else
                Dim str As String = Trim(res.ServerMessage)
                If String.IsNullOrEmpty(str) Then str = "Unspecified error"
                str = "The following error occurred while saving the Credit description: " + vbCrLf + str
                MsgBox(str, MsgBoxStyle.Critical, "Error")
                Return False
            End If
        Catch ex As Exception
            MsgBox("There was an error saving the Credit description: " + vbCrLf + ex.Message, MsgBoxStyle.Critical, "Error")
            Return False
        End Try
    End Function

    Private Function ValidateData() As Boolean
        Try
            If String.IsNullOrEmpty(Trim(Me.txtAdjDescription.Text)) Then
                ' The prompt appears only when the text is empty after trimming; any answer but
                ' Yes keeps the dialog open.
                If MsgBox("Are you sure you want to use a blank description for this record?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Blank description") <> MsgBoxResult.Yes Then
                    Return False
                End If
            End If
        Catch ex As Exception

        End Try
        Return True
    End Function

    Private Sub txtNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAdjDescription.TextChanged
    End Sub

    Public Property NewDescription As String()
        Get
            Return _newDescription
        End Get
        Private Set(ByVal value As String())
            _newDescription = value
        End Set
    End Property

    Private Sub UpdateCreditDescription(ByRef cr As CREDITRecord)
        ' The record always gets exactly three slots: unused ones stay empty, and lines past the
        ' third are dropped, so five lines keep the first three.
        cr.NewDescription = New String() {"", "", ""}
        Dim theLines As String() = SplitMultilineText()
        Dim lIndex As Integer = 0

        If theLines IsNot Nothing Then
            lIndex = 0
            For Each theLine As String In theLines
                If lIndex > 2 Then Exit For
                cr.NewDescription(lIndex) = theLine
                lIndex += 1
            Next
        End If
    End Sub

    Private Function SplitMultilineText() As String()
        ' The edit control counts the lines as it shows them, so a long word-wrapped line counts
        ' as several, whereas Lines splits only at real line breaks.
        Dim lineCount As Integer = SendMessageINT(Me.txtAdjDescription.Handle, EM_GETLINECOUNT, 0, IntPtr.Zero)
        ' Where the edit control does not answer its messages (Mono), the box's own lines stand in.
        If lineCount = 0 Then Return Me.txtAdjDescription.Lines
        Dim lineIndex As Integer = 0
        Dim lineStartPos As Integer = 0
        Dim lineLength As Integer = 0
        Dim lineString As String = ""
        Dim lineResult As IntPtr
        Dim lineArray As String() = New String(lineCount - 1) {}
        For lineIndex = 0 To lineCount - 1
            ' EM_LINELENGTH takes a character offset, not a line number, so the line's start
            ' offset is fetched first.
            lineStartPos = SendMessageINT(Me.txtAdjDescription.Handle, EM_LINEINDEX, lineIndex, IntPtr.Zero)
            lineLength = SendMessageINT(Me.txtAdjDescription.Handle, EM_LINELENGTH, lineStartPos, IntPtr.Zero)
            ' EM_GETLINE reads the buffer's first word as the maximum character count. The length
            ' is written there as a low byte and a high byte, so 300 gives Chr(44) and Chr(1).
            lineString = New String("0"c, lineLength + 2)
            Mid(lineString, 1, 1) = Chr(lineLength And 255)
            Mid(lineString, 2, 1) = Chr(lineLength \ 256)
            lineResult = Marshal.StringToHGlobalAnsi(lineString)
            SendMessageINT(Me.txtAdjDescription.Handle, EM_GETLINE, lineIndex, lineResult)
            lineString = Marshal.PtrToStringAnsi(lineResult)
            ' The copied text has no terminator of its own, so the leftover filler characters are
            ' cut off at the line length.
            lineString = lineString.Substring(0, lineLength)
            lineArray(lineIndex) = lineString
            ' Each buffer is freed inside the loop, so only one is allocated at a time.
            Marshal.FreeHGlobal(lineResult)
            lineResult = IntPtr.Zero
        Next
        Return lineArray
    End Function

    Private Sub dlgChangeCreditDescription_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.Shift Then
                ' Shift+Enter acts like the OK button; Keys.Enter and Keys.Return have the same
                ' value.
                If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
                    OK_Button_Click(sender, EventArgs.Empty)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class

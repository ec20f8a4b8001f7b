''' <summary>
''' Shows six rows of fiscal years with their statuses, plus a message naming the year being
''' changed, and returns OK or Cancel to the caller. DisplayMatrix fills every label and must run
''' before the user sees them.
''' </summary>
Public Class dlgFYStatus

    ''' <summary>
    ''' "(fy)" is a placeholder that DisplayMatrix replaces with a year.
    ''' </summary>
    Const msg = "Please review the status shown above for the two years prior to the one you are changing and two years after the one you are changing, and determine if your requested status change for (fy) is appropriate based on prior and future year status. If you believe your change is appropriate, click on ""Proceed"". If you believe your change is not appropriate, click on ""Cancel""."

    Public Sub DisplayMatrix(ByVal matrix(,) As String)
        On Error Resume Next
        If matrix Is Nothing Then
            MsgBox("No data!", MsgBoxStyle.Critical, "No data")
            OK_Button.Enabled = False
            Me.Close()
            Exit Sub
        End If
        OK_Button.Enabled = True
        ' Row i fills lblFY_(i+1) and lblStatus_(i+1), so the matrix needs six rows. Column 0
        ' holds the year and column 1 the status.
        For i As Integer = 0 To 5
            Dim lblFY As Label = CType(Me.Controls("lblFY_" & (i + 1).ToString), Label)
            Dim lblStatus As Label = CType(Me.Controls("lblStatus_" & (i + 1).ToString), Label)
            lblFY.Text = matrix(i, 0) & " :"
            lblStatus.Text = matrix(i, 1)
        Next
        ' The year in the message is row 1's year passed through GetNextYear.
        lblMsg.Text = msg.Replace("(fy)", GetNextYear(matrix(1, 0)))
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' A caller using ShowDialog reads this result to decide whether to apply the change.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class

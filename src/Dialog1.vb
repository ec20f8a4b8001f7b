''' <summary>
''' A dialog offering two ways to turn on a caller-named setting: for all rows, or for the selected
''' rows only. After it closes with OK, OptionIndex reports the Tag of the radio button last
''' checked.
''' </summary>
Public Class Dialog1
    Private Const radioText1 As String = "Select ALL rows and turn on <x> for each row"
    Private Const radioText2 As String = "Turn on <x> for currently selected rows only"
    Private _optionIdx As Integer = 0

    Sub SetOptionDescriptionString(str As String)
        ' Both labels are rebuilt from the templates, with each <x> replaced by the given text.
        Me.RadioButton1.Text = Replace(radioText1, "<x>", str)
        Me.RadioButton2.Text = Replace(radioText2, "<x>", str)
    End Sub

    Public Sub SetOptionIndex(idx As Integer)
        Try
            ' Only 2 selects RadioButton2; any other value selects RadioButton1, and the check
            ' raises CheckedChanged, which sets OptionIndex.
            If idx = 2 Then
                Me.RadioButton2.Checked = True
            Else
                Me.RadioButton1.Checked = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Property OptionIndex As Integer
        Get
            Return _optionIdx
        End Get
        Private Set(value As Integer)
            _optionIdx = value
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged, RadioButton1.CheckedChanged
        Try
            Dim t As RadioButton = sender
            If t.Checked Then
                OptionIndex = t.Tag
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class

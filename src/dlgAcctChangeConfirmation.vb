''' <summary>
''' Asked when the default account of an issue header changes: which lines still to be saved take
''' the new account. Used through its default instance; the caller reads ChangeAcctOptionSelected
''' after DialogResult.OK.
''' </summary>
Public Class dlgAcctChangeConfirmation

    ''' <summary>
    ''' ChangeNone leaves the lines alone, ChangeAll gives every new line the new account, and
    ''' ChangeMatching only the lines that still carry the previous default account.
    ''' </summary>
    Public Enum ChangeAcctConfirmationInfo
        ChangeNone = 0
        ChangeAll = 1
        ChangeMatching = 2
    End Enum

    Private _changeAcctOptionSelected As ChangeAcctConfirmationInfo = ChangeAcctConfirmationInfo.ChangeNone
    Public ReadOnly Property ChangeAcctOptionSelected() As ChangeAcctConfirmationInfo
        Get
            Return _changeAcctOptionSelected
        End Get
    End Property

    Private Sub dlgAcctChangeConfirmation_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Each showing starts from the safest choice, the one matching the previous default.
        rdoChangeMatching.Checked = True
        OK_Button.Focus()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If rdoChangeAll.Checked Then
            _changeAcctOptionSelected = ChangeAcctConfirmationInfo.ChangeAll
        ElseIf rdoChangeMatching.Checked Then
            _changeAcctOptionSelected = ChangeAcctConfirmationInfo.ChangeMatching
        Else
            _changeAcctOptionSelected = ChangeAcctConfirmationInfo.ChangeNone
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        _changeAcctOptionSelected = ChangeAcctConfirmationInfo.ChangeNone
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class

' A dialog that asks for the passwords of up to three security levels and records which ones are
' valid. A caller builds a PasswordValidation, adds levels with AddLevelRequest and passes it to
' ValidatePasswords before the form loads, because the Load handler reads CurrPasswordValidation
' to decide which rows to show. On OK, CheckPasswords checks each box's text against its level and
' replaces the request dictionary with the results, which the caller can read back through
' CurrPasswordValidation. The form then closes, unless a password failed and
' AllowToDismissWithWrongPassword is False.
Imports TELTANORSystem.GUI.Controls

Public Class frmIA1200Login

    Public Class PasswordValidation
        ''' <summary>
        ''' Maps each requested level to whether its password passed. Every entry starts as False
        ''' until CheckPasswords swaps in a new dictionary.
        ''' </summary>
        Private _requestDic As Dictionary(Of Integer, Boolean) = New Dictionary(Of Integer, Boolean)

        Public Sub AddLevelRequest(ByVal level As Integer)
            ' Levels outside 1 to 3 are silently dropped and repeats are added once, so there are
            ' at most three entries, one for each text box on the form.
            If level < 1 OrElse level > 3 Then Return
            If Not RequestDic.ContainsKey(level) Then
                RequestDic.Add(level, False)
            End If
        End Sub

        Public Property RequestDic() As Dictionary(Of Integer, Boolean)
            Get
                Return _requestDic
            End Get
            Set(ByVal value As Dictionary(Of Integer, Boolean))
                _requestDic = value
            End Set
        End Property

        Public Function IsAllOK() As Boolean
            ' A missing or empty dictionary counts as failure, so IsAllOK is True only when at
            ' least one level was requested and every one passed.
            If RequestDic Is Nothing Then Return False
            If RequestDic.Count <= 0 Then Return False
            For Each kvp As KeyValuePair(Of Integer, Boolean) In RequestDic
                If Not kvp.Value Then Return False
            Next
            Return True
        End Function

        Public Function IsAnyOK() As Boolean
            ' As in IsAllOK, no requests means False, even though no password failed.
            If RequestDic Is Nothing Then Return False
            If RequestDic.Count <= 0 Then Return False
            For Each kvp As KeyValuePair(Of Integer, Boolean) In RequestDic
                If kvp.Value Then Return True
            Next
            Return False
        End Function

        Public Function GetErrorMessage() As String
            ' Returns Nothing when all passed. Example: if levels 1 and 3 fail, the loop builds
            ' "Password(s) for level(s) 1, 3, " and the Substring trims the trailing ", " before "
            ' are not valid." is added.
            If IsAllOK() Then Return Nothing
            Dim output As String = "Password(s) for level(s) "
            For Each kvp As KeyValuePair(Of Integer, Boolean) In RequestDic
                If Not kvp.Value Then
                    output &= kvp.Key.ToString() & ", "
                End If
            Next
            output = output.Substring(0, output.Length - 2)
            output &= " are not valid."
            Return output

        End Function
    End Class

    Private _currPasswordValidation As PasswordValidation
    Private _isPassOK As Boolean = False
    ''' <summary>
    ''' Three elements, indices 0 to 2.
    ''' </summary>
    Private _allowedLevels(2) As Boolean
    Private _allowToDismissWithWrongPassword As Boolean

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Text box N is paired with the Nth dictionary entry in enumeration order, the same pairing
    ''' LoadInputFields uses. A new dictionary is built instead of changing values inside the For
    ''' Each, and a blank box returns early, leaving the earlier results in place.
    ''' </summary>
    Private Function CheckPasswords(ByVal sender As System.Object, ByVal e As System.EventArgs) As Boolean
        Dim count As Integer = 0
        Dim outputDic As Dictionary(Of Integer, Boolean) = New Dictionary(Of Integer, Boolean)
        For Each kvp As KeyValuePair(Of Integer, Boolean) In Me.CurrPasswordValidation.RequestDic
            count += 1
            Dim control As TELTANORTextBox = CType(Me.grpIssue.Controls("txtPass_" & count.ToString), TELTANORTextBox)
            Dim pass As String = control.Text
            If String.IsNullOrWhiteSpace(pass) Then
                Me.ShowError("Passwords can't be blank")
                control.Focus()
                Return False
            End If
            Dim pwValid As Boolean = UserSecurityManager.USERSEC_STRLVLPW.ValidatePassword(kvp.Key, pass)
            outputDic.Add(kvp.Key, pwValid)
        Next
        Me.CurrPasswordValidation.RequestDic = outputDic
        Return True
    End Function

    ''' <summary>
    ''' The sender and e arguments are not used. A missing or empty request closes the form at once.
    ''' </summary>
    Public Sub ValidatePasswords(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal pv As PasswordValidation, ByVal allowToDismissWithWrongPassword As Boolean)
        If pv Is Nothing Then
            Me.Close()
            Return
        ElseIf pv.RequestDic.Count <= 0 Then
            Me.Close()
            Return
        End If
        Me.CurrPasswordValidation = pv
        Me.AllowToDismissWithWrongPassword = allowToDismissWithWrongPassword

    End Sub

    Private Sub LoadInputFields()
        On Error Resume Next
        Dim count As Integer = 0
        For Each kvp As KeyValuePair(Of Integer, Boolean) In Me.CurrPasswordValidation.RequestDic
            count += 1
            Dim l As Label = CType(Me.grpIssue.Controls("Label" & count.ToString), Label)
            Dim t As TELTANORTextBox = CType(Me.grpIssue.Controls("txtPass_" & count.ToString), TELTANORTextBox)
            l.Visible = True
            l.Text = "Level " & kvp.Key.ToString & " password:"
            t.Visible = True
            t.Clear()
        Next
        ' Hides the rows past the requested count. For example, one level gives count = 1, so rows
        ' 2 and 3 are hidden.
        For i As Integer = count + 1 To 3
            Dim l As Label = CType(Me.grpIssue.Controls("Label" & i.ToString), Label)
            Dim t As TELTANORTextBox = CType(Me.grpIssue.Controls("txtPass_" & i.ToString), TELTANORTextBox)
            l.Visible = False
            t.Visible = False
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.ClearError()
        If Me.CheckPasswords(sender, e) Then
            ' A blank box never reaches this point, because CheckPasswords has already returned
            ' False and the form stays open.
            If Not Me.CurrPasswordValidation.IsAllOK AndAlso Not AllowToDismissWithWrongPassword Then
                Me.ShowError(Me.CurrPasswordValidation.GetErrorMessage())
                Return
            End If
            Me.Close()
        End If
    End Sub

    Public Property AllowedLevels() As Boolean()
        Get
            Return _allowedLevels
        End Get
        Set(ByVal value As Boolean())
            _allowedLevels = value
        End Set
    End Property

    Public Property AllowToDismissWithWrongPassword() As Boolean
        Get
            Return _allowToDismissWithWrongPassword
        End Get
        Set(ByVal value As Boolean)
            _allowToDismissWithWrongPassword = value
        End Set
    End Property

    Public Property CurrPasswordValidation() As PasswordValidation
        Get
            Return _currPasswordValidation
        End Get
        Set(ByVal value As PasswordValidation)
            _currPasswordValidation = value
        End Set
    End Property

    Public Property IsPassOK() As Boolean
        Get
            Return _isPassOK
        End Get
        Private Set(ByVal value As Boolean)
            _isPassOK = value
        End Set
    End Property

    Private Sub ClearError()
        On Error Resume Next
        lblError.Text = Nothing
    End Sub

    Private Sub ShowError(ByVal msg As String)
        On Error Resume Next
        lblError.Text = msg
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ClearError()
        ' Cancel records a failed login before closing.
        IsPassOK = False
        Me.Close()
    End Sub

    Private Sub frmIA1200Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadInputFields()
    End Sub

    ''' <summary>
    ''' Any edit in the three boxes clears a stale error message.
    ''' </summary>
    Private Sub txtPass_1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPass_1.TextChanged, txtPass_2.TextChanged, txtPass_3.TextChanged
        ClearError()
    End Sub

    Private Sub frmIA1200Login_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        On Error Resume Next
        Me.ClearError()
        ' Row 1 is always the first visible box whenever at least one level was requested.
        txtPass_1.Focus()
    End Sub
End Class

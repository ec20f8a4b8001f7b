''' <summary>
''' What the issue screen learned about one account class (district + FY + account class): the
''' central-accounting check and the additional stores checks. Kept so the same account is not
''' asked for again.
''' </summary>
Public Class AccountValidationConsolidated

    Public Sub New(ByVal key As String)
        Me.Key = key
    End Sub

    Public ReadOnly Property Key As String
    Public Property ValidationInfo As GlobalServerCalls.AcctClassValidationInfo
    Public Property AdditionalValidationInfo As GlobalServerCalls.AdditionalAcctClassValidationInfo

End Class

''' <summary>
''' Whether an account's object lies in the object ranges of the warehouse site (district +
''' warehouse + account class), with the message of a failed check.
''' </summary>
Public Class AccountObjectRangeValidation

    Public Sub New(ByVal key As String, ByVal isValid As Boolean, ByVal errMsg As String)
        Me.Key = key
        Me.IsValid = isValid
        Me.ErrMsg = errMsg
    End Sub

    Public ReadOnly Property Key As String
    Public ReadOnly Property IsValid As Boolean
    Public ReadOnly Property ErrMsg As String

End Class

''' <summary>
''' The balance of one account (district + FY + account class + posting status) as central
''' accounting reported it; Nothing when the balance check failed.
''' </summary>
Public Class AccountBalanceInformation

    Public Sub New(ByVal key As String, ByVal balanceInfo As GlobalServerCalls.AccountBalanceInfo)
        Me.Key = key
        Me.BalanceInfo = balanceInfo
    End Sub

    Public ReadOnly Property Key As String
    Public ReadOnly Property BalanceInfo As GlobalServerCalls.AccountBalanceInfo

End Class

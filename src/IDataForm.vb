' Defines the contract for forms that display, edit, validate, save and delete a data object, with
' overloads that either use the form's current data or take an explicit object and DATA_FORM_MODE.
' Implementers raise events when the data object changes and around showing and closing.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Public Interface IDataForm
    Event DataObjectChanged(sender As Object, e As System.EventArgs)
    Event DataFormShown(sender As Object, e As System.EventArgs)
    ''' <summary>
    ''' Because e is passed ByRef, a handler may replace the args object itself as well as set
    ''' properties such as Cancel.
    ''' </summary>
    Event DataFormClosing(sender As Object, ByRef e As FormClosingEventArgs)
    Event DataFormClosed(sender As Object, e As System.EventArgs)

    Sub ShowForm(caller As Object)
    Sub ShowForm(caller As Object, mode As DATA_FORM_MODE)
    Sub CloseForm()
    Sub CloseForm(caller As Object)

    Sub DisplayData()
    Sub DisplayData(data As Object)
    Sub DisplayData(data As Object, mode As DATA_FORM_MODE)

    Sub SetFormMode()
    Sub SetFormMode(mode As DATA_FORM_MODE)

    Sub DisplayStatus(msg As String)

    Sub ClearForm()
    Sub ClearDirtyFlag()
    Sub SetDirtyFlag()

    Sub GetData()
    Sub GetData(parms As Object)

    Function SaveData() As Boolean
    Function SaveData(data As Object) As Boolean

    Function ValidateData() As Boolean
    Function ValidateData(data As Object) As Boolean

    Function DeleteData() As Boolean
    Function DeleteData(data As Object) As Boolean

End Interface

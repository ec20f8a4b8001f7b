Imports TELTANORSystem.ConstantsAndStructures

''' <summary>
''' Base of the report request forms. ReportLauncher.GetReportForm creates a subclass for a report
''' code; the subclass gathers the parameters (GetData), checks them (ValidateData) and sends the
''' request (SaveData). The shared helpers below are also used by non-report screens to normalize
''' numeric text boxes and the rows of repeating code boxes.
''' </summary>
Partial Public Class VirtualReportForm
    Implements IDataForm

#Region "Constructors"

    ''' <summary>
    ''' Needed by the designer only. Report forms are created with a caller and a request.
    ''' </summary>
    Protected Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(caller As Object,
                   referenceNode As LinkNode,
                   reportReq As ReportRequest)
        Me.New()
        _caller = caller
        _referenceNode = referenceNode
        _reportReq = reportReq
    End Sub

    Public Sub New(caller As Object,
                   reportReq As ReportRequest)
        Me.New(caller, Nothing, reportReq)
    End Sub

#End Region

#Region "Fields and properties"

    Private _caller As Object = Nothing
    Private _referenceNode As LinkNode = Nothing
    Private _reportReq As ReportRequest = Nothing
    Private _hatchColor As Color = Color.Empty

    ''' <summary>
    ''' Set by the subclasses when a parameter changes and cleared once the request is sent.
    ''' </summary>
    Public Property IsDirty As Boolean = False

    Private _mode As TELTANOREnumerations.DATA_FORM_MODE = TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE
    ''' <summary>
    ''' The mode last passed to ShowForm or SetFormMode. A report form is always an entry form.
    ''' </summary>
    Public Property Mode As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _mode
        End Get
        Protected Set(value As TELTANOREnumerations.DATA_FORM_MODE)
            _mode = value
        End Set
    End Property

    Public Overridable Property HatchColor As System.Drawing.Color
        Get
            Return _hatchColor
        End Get
        Set(value As System.Drawing.Color)
            _hatchColor = value
        End Set
    End Property

#End Region

#Region "IDataForm"

    Public Event DataObjectChanged(sender As Object, e As System.EventArgs) Implements IDataForm.DataObjectChanged
    Public Event DataFormShown(sender As Object, e As System.EventArgs) Implements IDataForm.DataFormShown
    Public Event DataFormClosing(sender As Object, ByRef e As FormClosingEventArgs) Implements IDataForm.DataFormClosing
    Public Event DataFormClosed(sender As Object, e As System.EventArgs) Implements IDataForm.DataFormClosed

    Public Overridable Sub ShowForm(caller As Object) Implements IDataForm.ShowForm
        If caller IsNot Nothing Then _caller = caller
        Me.Show()
        Me.Activate()
    End Sub

    Public Overridable Sub ShowForm(caller As Object, mode As TELTANOREnumerations.DATA_FORM_MODE) Implements IDataForm.ShowForm
        SetFormMode(mode)
        ShowForm(caller)
    End Sub

    Public Overridable Sub CloseForm() Implements IDataForm.CloseForm
        Me.Close()
    End Sub

    Public Overridable Sub CloseForm(caller As Object) Implements IDataForm.CloseForm
        Me.Close()
    End Sub

    Public Overridable Sub DisplayData() Implements IDataForm.DisplayData
    End Sub

    Public Overridable Sub DisplayData(data As Object) Implements IDataForm.DisplayData
    End Sub

    Public Overridable Sub DisplayData(data As Object, mode As TELTANOREnumerations.DATA_FORM_MODE) Implements IDataForm.DisplayData
        SetFormMode(mode)
        DisplayData(data)
    End Sub

    ''' <summary>
    ''' Some report forms are written against the older QSS enumeration of the same modes.
    ''' </summary>
    Public Overridable Sub DisplayData(data As Object, mode As QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE)
        DisplayData(data)
    End Sub

    Public Overridable Sub SetFormMode() Implements IDataForm.SetFormMode
    End Sub

    Public Overridable Sub SetFormMode(mode As TELTANOREnumerations.DATA_FORM_MODE) Implements IDataForm.SetFormMode
        _mode = mode
    End Sub

    Public Overridable Sub SetFormMode(mode As QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE)
    End Sub

    ''' <summary>
    ''' Shows a message to the user. The subclasses send it to their status strip.
    ''' </summary>
    Public Overridable Sub DisplayStatus(msg As String) Implements IDataForm.DisplayStatus
    End Sub

    ''' <summary>
    ''' Shows the description of the report. The subclasses send it to their info label.
    ''' </summary>
    Public Overridable Sub DisplayReportInfo(str As String)
    End Sub

    Public Overridable Sub ClearForm() Implements IDataForm.ClearForm
    End Sub

    Public Sub ClearDirtyFlag() Implements IDataForm.ClearDirtyFlag
        IsDirty = False
    End Sub

    Public Sub SetDirtyFlag() Implements IDataForm.SetDirtyFlag
        IsDirty = True
        RaiseEvent DataObjectChanged(Me, EventArgs.Empty)
    End Sub

    Public Overridable Sub GetData() Implements IDataForm.GetData
    End Sub

    Public Overridable Sub GetData(parms As Object) Implements IDataForm.GetData
        GetData()
    End Sub

    Public Overridable Function SaveData() As Boolean Implements IDataForm.SaveData
        Return False
    End Function

    Public Overridable Function SaveData(data As Object) As Boolean Implements IDataForm.SaveData
        Return SaveData()
    End Function

    Public Overridable Function ValidateData() As Boolean Implements IDataForm.ValidateData
        Return True
    End Function

    Public Overridable Function ValidateData(data As Object) As Boolean Implements IDataForm.ValidateData
        Return ValidateData()
    End Function

    Public Overridable Function DeleteData() As Boolean Implements IDataForm.DeleteData
        Return False
    End Function

    Public Overridable Function DeleteData(data As Object) As Boolean Implements IDataForm.DeleteData
        Return DeleteData()
    End Function

#End Region

#Region "Form events"

    ''' <summary>
    ''' Shows which report this form requests, in the info label and the window's caption: its code
    ''' and the description the request carries (the tree node's title, or the command line's desc=).
    ''' </summary>
    Private Sub VirtualReportForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        If _reportReq Is Nothing Then Return
        Dim info As String = Trim(_reportReq.RepName)
        Dim desc As String = Trim(_reportReq.RepDescription)
        If Not String.IsNullOrEmpty(desc) Then info = If(String.IsNullOrEmpty(info), desc, info & " - " & desc)
        DisplayReportInfo(info)
        Me.Text = info
    End Sub

    Private Sub VirtualReportForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        RaiseEvent DataFormShown(Me, e)
    End Sub

    Private Sub VirtualReportForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim args As FormClosingEventArgs = e
        RaiseEvent DataFormClosing(Me, args)
        If args IsNot Nothing AndAlso args.Cancel Then e.Cancel = True
    End Sub

    Private Sub VirtualReportForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        RaiseEvent DataFormClosed(Me, e)
    End Sub

#End Region

#Region "Shared helpers"

    ''' <summary>
    ''' Normalizes a numeric text box to the width of its field: a whole number is padded with
    ''' leading zeros to the box's MaxLength. A blank box is left blank; text that is not a whole
    ''' number is left as typed so the form's own check can reject it.
    ''' </summary>
    Public Shared Sub ValidateNumericValues(sender As Object, e As EventArgs)
        Dim box As TextBoxBase = TryCast(sender, TextBoxBase)
        If box Is Nothing Then Return
        Dim width As Integer = box.MaxLength
        ' A box without a real MaxLength keeps its text as typed apart from trimming.
        If width <= 0 OrElse width > 32 Then width = Trim(box.Text).Length
        ValidateNumericValues(sender, e, width)
    End Sub

    ''' <summary>
    ''' Normalizes a numeric text box to width characters, padding a whole number with leading
    ''' zeros.
    ''' </summary>
    Public Shared Sub ValidateNumericValues(sender As Object, e As EventArgs, width As Integer)
        Dim box As TextBoxBase = TryCast(sender, TextBoxBase)
        If box Is Nothing Then Return
        Dim value As String = Trim(box.Text)
        If value.Length = 0 Then
            If box.Text.Length <> 0 Then box.Text = String.Empty
            Return
        End If
        For Each c As Char In value
            If Not Char.IsDigit(c) Then Return
        Next
        If width > 0 AndAlso value.Length < width Then value = value.PadLeft(width, "0"c)
        If box.Text <> value Then box.Text = value
    End Sub

    ''' <summary>
    ''' The repeating code boxes of a group are named like the first box with the ending "_1"
    ''' replaced by "_2", "_3" ... This returns them in order; a missing box is Nothing. Any box of
    ''' the group, or its name, identifies the group.
    ''' </summary>
    Private Shared Function GetCodeBoxes(container As Control, firstBox As Object, count As Integer) As Control()
        Dim boxes(count - 1) As Control
        If container Is Nothing OrElse firstBox Is Nothing OrElse count <= 0 Then Return boxes
        Dim stem As String = If(TypeOf firstBox Is Control, DirectCast(firstBox, Control).Name, CStr(firstBox))
        Dim sep As Integer = stem.LastIndexOf("_"c)
        If sep >= 0 Then stem = stem.Substring(0, sep + 1) Else stem = stem & "_"
        For i As Integer = 1 To count
            Dim found As Control() = container.Controls.Find(stem & i.ToString, True)
            If found IsNot Nothing AndAlso found.Length > 0 Then boxes(i - 1) = found(0)
        Next
        If boxes(0) Is Nothing AndAlso TypeOf firstBox Is Control Then boxes(0) = DirectCast(firstBox, Control)
        Return boxes
    End Function

    ''' <summary>
    ''' Moves the filled code boxes of a group to the front, in their order, so no blank box sits
    ''' between two codes. firstBox is a box of the group or its name.
    ''' </summary>
    Public Shared Sub ShuffleCodes(container As Control, firstBox As Object, count As Integer)
        Dim boxes As Control() = GetCodeBoxes(container, firstBox, count)
        Dim codes As New List(Of String)
        For Each box As Control In boxes
            If box IsNot Nothing AndAlso Trim(box.Text).Length > 0 Then codes.Add(box.Text)
        Next
        Dim idx As Integer = 0
        For Each box As Control In boxes
            If box Is Nothing Then Continue For
            Dim newText As String = If(idx < codes.Count, codes(idx), String.Empty)
            If box.Text <> newText Then box.Text = newText
            idx += 1
        Next
    End Sub

    ''' <summary>
    ''' Returns True when the same code is in two boxes of the group. Blank boxes are ignored.
    ''' </summary>
    Public Shared Function CheckDuplicateCodes(container As Control, firstBox As Object, count As Integer) As Boolean
        Dim boxes As Control() = GetCodeBoxes(container, firstBox, count)
        Dim seen As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each box As Control In boxes
            If box Is Nothing Then Continue For
            Dim code As String = Trim(box.Text)
            If code.Length = 0 Then Continue For
            If Not seen.Add(code) Then Return True
        Next
        Return False
    End Function

#End Region

End Class

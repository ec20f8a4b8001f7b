''' <summary>
''' Holds the pieces that belong to one stock-tracking grid: a key, raw text lines, an HTML template
''' and its page, a grid control, a DataTable and a free Tag slot. The class only stores these. Its
''' one piece of logic reads the grid template name from the template and gives Nothing when there
''' is no template.
''' </summary>
Public Class StockTrackingGridManager
    Private _key As String = Nothing
    Private _tag As Object = Nothing
    Private _template As HTMLTemplate = Nothing
    Private _parentDocument As HTMLPage = Nothing
    ''' <summary>
    ''' The grid control is created with each instance, so DataGrid is never Nothing unless a caller
    ''' sets it to Nothing.
    ''' </summary>
    Private _dataGrid As New TELTANORSystem.GUI.Controls.TELTANORGridNET
    Private _infoTable As DataTable = Nothing

    ''' <summary>
    ''' Holds the caller's array reference, so changes made by the caller show through here.
    ''' </summary>
    Private _rawBuffer As String()

    Public Sub New()

    End Sub

    Public Sub New(key As String)
        Me.Key = key
    End Sub

    ''' <summary>
    ''' The constructors chain, each adding one argument, so every overload sets Key through its
    ''' property.
    ''' </summary>
    Public Sub New(key As String, rawBuffer As String())
        Me.New(key)
        Me.RawBuffer = rawBuffer
    End Sub

    Public Sub New(key As String, rawBuffer As String(), template As HTMLTemplate)
        Me.New(key, rawBuffer)
        Me.Template = template
    End Sub

    Public Sub New(key As String, rawBuffer As String(), template As HTMLTemplate, parentDocument As HTMLPage)
        Me.New(key, rawBuffer, template)
        Me.ParentDocument = parentDocument
    End Sub


    Public Property DataGrid As TELTANORSystem.GUI.Controls.TELTANORGridNET
        Get
            Return _dataGrid
        End Get
        Set(value As TELTANORSystem.GUI.Controls.TELTANORGridNET)
            _dataGrid = value
        End Set
    End Property

    Public Property InfoTable As DataTable
        Get
            Return _infoTable
        End Get
        Set(value As DataTable)
            _infoTable = value
        End Set
    End Property

    Public Property Key As String
        Get
            Return _key
        End Get
        Set(value As String)
            _key = value
        End Set
    End Property

    Public Property ParentDocument As HTMLPage
        Get
            Return _parentDocument
        End Get
        Set(value As HTMLPage)
            _parentDocument = value
        End Set
    End Property

    Public Property RawBuffer As String()
        Get
            Return _rawBuffer
        End Get
        Set(value As String())
            _rawBuffer = value
        End Set
    End Property

    Public Property Tag As Object
        Get
            Return _tag
        End Get
        Set(value As Object)
            _tag = value
        End Set
    End Property

    Public Property Template As HTMLTemplate
        Get
            Return _template
        End Get
        Set(value As HTMLTemplate)
            _template = value
        End Set
    End Property

    Public ReadOnly Property GridTemplateName As String
        Get
            ' Catches the NullReferenceException raised when Template is Nothing, and anything
            ' else the template getter throws; either way the result is Nothing.
            Try
                Return Template.GridTemplateName
            Catch ex As Exception

            End Try
            Return Nothing
        End Get
    End Property

End Class

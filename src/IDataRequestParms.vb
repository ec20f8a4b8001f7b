''' <summary>
''' Requires only a ToString function, so data request parameters can be rendered as text.
''' </summary>
Public Interface IDataRequestParms
    Function ToString() As String

End Interface

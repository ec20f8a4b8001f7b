' Holds the form's state between GetData, ValidateData and SaveData: one backing field per screen
' value, the request built from them, and the last response from the report launcher. The
' properties pass values straight through with no checks. The date and title backing fields are
' declared in frmBI1103.vb with their starting values.
Partial Public Class frmBI1103

    ''' <summary>
    ''' The preset object is taken from ReportPresets.DefaultWarrantPresets when the form is created
    ''' and cannot be replaced afterwards.
    ''' </summary>
    Private ReadOnly _currPresets As ReportPresets.BI1103Presets = ReportPresets.DefaultWarrantPresets.BI1103
    Private _caller As Object
    Private _currReportReqParms As BI1103RequestParms
    ''' <summary>
    ''' Nothing until SaveData has sent a request; the job-script command checks for that before
    ''' opening the viewer.
    ''' </summary>
    Private _currReportRequestResponse As ReportLauncher.ReportRequestResponse
    Private _currWarehouse As String
    Private _currFY As String
    Private _currOrderNoFrom As String
    Private _currOrderNoTo As String
    Private _currReportType As String
    Private _currSortBy As String

    Friend ReadOnly Property CurrPresets As ReportPresets.BI1103Presets
        Get
            Return _currPresets
        End Get
    End Property

    Public Property CurrReportRequestResponse As ReportLauncher.ReportRequestResponse
        Get
            Return _currReportRequestResponse
        End Get
        Set(ByVal value As ReportLauncher.ReportRequestResponse)
            _currReportRequestResponse = value
        End Set
    End Property


    Public Property CurrSortBy As String
        Get
            Return _currSortBy
        End Get
        Set(ByVal value As String)
            _currSortBy = value
        End Set
    End Property
    Public Property CurrWarehouse As String
        Get
            Return _currWarehouse
        End Get
        Set(ByVal value As String)
            _currWarehouse = value
        End Set
    End Property
    Public Property CurrFY As String
        Get
            Return _currFY
        End Get
        Set(ByVal value As String)
            _currFY = value
        End Set
    End Property
    Public Property CurrReportTitle As String
        Get
            Return _currReportTitle
        End Get
        Set(ByVal value As String)
            _currReportTitle = value
        End Set
    End Property
    ''' <summary>
    ''' CurrEndDate has a public setter while CurrStartDate's is private, so outside code can change
    ''' only the end date; GetData overwrites both on every call.
    ''' </summary>
    Public Property CurrEndDate As Date
        Get
            Return _currEndDate
        End Get
        Set(ByVal value As Date)
            _currEndDate = value
        End Set
    End Property
    Public Property CurrStartDate As Date
        Get
            Return _currStartDate
        End Get
        Private Set(ByVal value As Date)
            _currStartDate = value
        End Set
    End Property
    Public Property CurrOrderNoFrom As String
        Get
            Return _currOrderNoFrom
        End Get
        Set(ByVal value As String)
            _currOrderNoFrom = value
        End Set
    End Property
    Public Property CurrOrderNoTo As String
        Get
            Return _currOrderNoTo
        End Get
        Set(ByVal value As String)
            _currOrderNoTo = value
        End Set
    End Property
    Public Property CurrReportType As String
        Get
            Return _currReportType
        End Get
        Set(ByVal value As String)
            _currReportType = value
        End Set
    End Property

    Public Property Caller As Object
        Get
            Return _caller
        End Get
        Private Set(ByVal value As Object)
            _caller = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing until PeformStartupChores creates the manager, so DisplayStatus cannot work before
    ''' that.
    ''' </summary>
    Public ReadOnly Property SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
        Get
            Return _SSManager
        End Get
    End Property

    ''' <summary>
    ''' Only GetData assigns this, replacing the object on each call rather than updating it.
    ''' </summary>
    Public Property CurrReportReqParms As BI1103RequestParms
        Get
            Return _currReportReqParms
        End Get
        Private Set(ByVal value As BI1103RequestParms)
            _currReportReqParms = value
        End Set
    End Property

End Class

Imports TELTANORSystem.TELTANORNetBase
''' <summary>
''' Holds the settings of one report request. Parse builds a request from command-line arguments,
''' and equality compares only RepName.
''' </summary>
Public Class ReportRequest
    Implements IEquatable(Of ReportRequest)

#Region "   Enclosed Types"

#End Region

#Region "   Declarations"

    '   Instance count
    Private Shared _instanceCount As Integer
#End Region

#Region "   Constructors"

    Public Sub New()
        ' Every construction raises the shared counter, including the one Parse makes. The shown
        ' code never lowers it.
        InstanceCount += 1
    End Sub

    ''' <summary>
    ''' Returns Nothing for a null or empty array. All arguments are joined with spaces and then
    ''' split on commas, so one key=value item can span several arguments: {"input-file=a",
    ''' "b,group=x"} gives "input-file=a b" and "group=x". Keys must match exactly, except that desc
    ''' also accepts "DESC". Unknown keys and items without "=" are ignored. A repeated key
    ''' overwrites the earlier value.
    ''' </summary>
    Public Shared Function Parse(parms() As String) As ReportRequest
        If parms Is Nothing Then
            Return Nothing
        ElseIf parms.Length <= 0 Then
            Return Nothing
        End If

        Dim req As New ReportRequest
        req.IsExternal = True
        req.RawCommandLine = parms

        '   Parse parameter array
        For Each parm As String In Split(Join(parms, " "), ",")
            If parm Is Nothing Then
                Continue For
            End If


            '   OPTIONS
            Dim optParts() As String = ReportRequest.SplitKeyValueParts(parm)
            ' A blank item, such as one produced by ",," or a trailing comma, comes back as
            ' Nothing and is skipped.
            If optParts Is Nothing Then
                Continue For
            End If

            '   Input file information
            If optParts(0) = "input-file" Then
                req.InputFile = optParts(1)

                '   Source information
            ElseIf optParts(0) = "source" Then
                req.Source = optParts(1)

                '   GROUP
            ElseIf optParts(0) = "group" Then
                req.Group = optParts(1)

                '   MODULE ID
            ElseIf optParts(0) = "modid" Then
                req.ModID = optParts(1)

                '   REPORT DESCRIPTION
            ElseIf optParts(0) = "desc" Or optParts(0) = "DESC" Then
                req.RepDescription = optParts(1)

            End If
        Next

        '   NOTE: FOR NOW REP NAME AND MODKEY ID ARE THE SAME
        Try
            ' RepName is whatever follows "QSTORES" plus one separator character, trimmed. For
            ' "QSTORES-SALES", qIdx is 0, so Substring(8) gives "SALES". When ModID is exactly
            ' "QSTORES" (the default), Substring(8) throws on the 7-character string, the
            ' exception is swallowed, and RepName stays Nothing.
            Dim qIdx As Integer = req.ModID.IndexOf("QSTORES")
            If qIdx >= 0 Then req.RepName = Trim$(req.ModID.Substring(qIdx + "QSTORES".Length + 1))
        Catch ex As Exception

        End Try

        Return req

    End Function

    ''' <summary>
    ''' Returns {key, value}, with both trimmed. Split with a limit of 2 keeps any later "=" in the
    ''' value, so "desc=a=b" gives {"desc", "a=b"}. Text without "=" gives a Nothing key, which
    ''' matches no option in Parse.
    ''' </summary>
    Private Shared Function SplitKeyValueParts(str As String) As String()
        ' Trim turns Nothing into "", so null, empty and whitespace-only input all return Nothing.
        If String.IsNullOrEmpty(Trim(str)) Then
            Return Nothing
        End If

        Dim keyName As String
        Dim keyValue As String

        If str.Contains("=") Then
            Dim parts() As String = Split(str, "=", 2)
            keyName = Trim(parts(0))
            keyValue = parts(1)
            Try : keyValue.Replace(",", Space(1)) : Catch ex As Exception : End Try
            keyValue = Trim(keyValue)
        Else
            keyName = Nothing
            keyValue = Trim(str)
            Try : keyValue.Replace(",", Space(1)) : Catch ex As Exception : End Try
            keyValue = Trim(keyValue)
        End If


        Return {keyName, keyValue}


    End Function

#End Region

#Region "   Properties"

    '   Instance count
    Public Shared Property InstanceCount() As Integer
        Get
            Return _instanceCount
        End Get
        Private Set(ByVal Value As Integer)
            _instanceCount = Value
        End Set
    End Property

    '   Caller object
    Private _caller As Object
    Public Property Caller() As Object
        Get
            Return _caller
        End Get
        Set(ByVal Value As Object)
            _caller = Value
        End Set
    End Property

    '   Indicates if this report is being run from an external delivery source
    Private _isExternal As Boolean
    Public Property IsExternal() As Boolean
        Get
            Return _isExternal
        End Get
        Set(ByVal Value As Boolean)
            _isExternal = Value
        End Set
    End Property

    '   Raw command line
    Private _rawCommandLine() As String = Nothing
    ''' <summary>
    ''' Holds the same array reference that was passed to Parse, not a copy.
    ''' </summary>
    Public Property RawCommandLine() As String()
        Get
            Return _rawCommandLine
        End Get
        Set(ByVal value As String())
            _rawCommandLine = value
        End Set
    End Property


    '   Input file information
    Private _inputFile As String = Nothing
    Public Property InputFile() As String
        Get
            Return _inputFile
        End Get
        Set(ByVal Value As String)
            _inputFile = Value
        End Set
    End Property

    '   Source information
    Private _source As String = Nothing
    Public Property Source() As String
        Get
            Return _source
        End Get
        Set(ByVal Value As String)
            _source = Value
        End Set
    End Property

    '   Group information
    Private _group As String = "jobwar"
    ''' <summary>
    ''' "jobwar" remains the group when the arguments contain no group item.
    ''' </summary>
    Public Property Group() As String
        Get
            Return _group
        End Get
        Set(ByVal Value As String)
            _group = Value
        End Set
    End Property

    '   Module ID information
    Private _modID As String = "QSTORES"
    ''' <summary>
    ''' This default makes the RepName derivation in Parse throw and leave RepName as Nothing unless
    ''' a modid item replaces it.
    ''' </summary>
    Public Property ModID() As String
        Get
            Return _modID
        End Get
        Set(ByVal Value As String)
            _modID = Value
        End Set
    End Property

    '   Report name information
    Private _repName As String = Nothing
    Public Property RepName() As String
        Get
            Return _repName
        End Get
        Set(ByVal Value As String)
            _repName = Value
        End Set
    End Property

    '   Report description information
    Private _repDescription As String = Nothing
    Public Property RepDescription() As String
        Get
            Return _repDescription
        End Get
        Set(ByVal Value As String)
            _repDescription = Value
        End Set
    End Property

#End Region

#Region "   Methods"

#End Region

#Region "   IEquatable"

    ''' <summary>
    ''' Equality rests only on RepName, so requests that differ in every other field are still
    ''' equal. VB string comparison treats Nothing and "" as equal, so two requests with no RepName
    ''' compare equal.
    ''' </summary>
    Public Overloads Function Equals(other As ReportRequest) As Boolean Implements IEquatable(Of ReportRequest).Equals
        If other Is Nothing Then Return False
        Return Me.RepName = other.RepName
    End Function

    Public Overloads Shared Operator =(a As ReportRequest, b As ReportRequest) As Boolean
        ' Two Nothing values are equal. When only b is Nothing, Equals returns False.
        If a Is Nothing Then Return b Is Nothing
        Return a.Equals(b)

    End Operator

    Public Overloads Shared Operator <>(a As ReportRequest, b As ReportRequest) As Boolean
        ' This is defined through = so the two operators cannot disagree.
        Return Not (a = b)
    End Operator

#End Region

End Class

Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' The per-report preset settings. The parameter values of a preset are kept through
''' modGlobal.__globalPreset under the report code; the objects here hold what the program keeps
''' about each report's preset between screens (whether the parameters are retained on exit).
''' </summary>
Namespace ReportPresets

    ''' <summary>
    ''' What every report's preset object does. The report code is the key of the saved tags and
    ''' the name of the GENERAL setting that EntryPoint hands to ParsePreset.
    ''' </summary>
    Public MustInherit Class ReportPreset

        ''' <summary>
        ''' Only subclasses can call this constructor, and each one passes a fixed code. The code
        ''' can't be changed after construction, so it is a stable key for both the saved tags and
        ''' PresetsDictionary.
        ''' </summary>
        Protected Sub New(reportCode As String)
            _reportCode = reportCode
        End Sub

        ''' <summary>
        ''' This field is set once in the constructor and never reassigned. A Nothing here would
        ''' make the dictionary build throw, because Dictionary.Add rejects a null key.
        ''' </summary>
        Private ReadOnly _reportCode As String
        Public ReadOnly Property ReportCode As String
            Get
                Return _reportCode
            End Get
        End Property

        ''' <summary>
        ''' True when the report form saves its parameters as the preset when it closes.
        ''' </summary>
        Public Property RetainPresets As Boolean = False

        ''' <summary>
        ''' Reads the setting saved for this report: a value starting with "Y" means the parameters
        ''' are retained. A blank setting keeps the current value.
        ''' </summary>
        Public Sub ParsePreset(setting As String)
            ' A Nothing, empty or all-blank setting returns at once, so whatever RetainPresets
            ' already held survives. For example, "   " leaves a True value as True.
            If setting Is Nothing OrElse Trim(setting).Length = 0 Then Return
            ' The text is trimmed and upper-cased before the test. " yes " becomes "YES" and gives
            ' True, "y" gives True, and "N" or "1" gives False. Any non-blank text that doesn't
            ' start with Y turns retention off.
            RetainPresets = Trim(setting).ToUpper.StartsWith("Y")
        End Sub

        ''' <summary>
        ''' Removes the saved parameters of this report: a new set holding no report parameter
        ''' (only a blank tag) is started and saved under the report's key, so the next retrieve
        ''' finds none of the form's tags and the form keeps its defaults.
        ''' </summary>
        Public Sub ClearPreset()
            ' The flag is cleared before the two calls to __globalPreset. If either call throws,
            ' the form still won't save its parameters when it closes.
            RetainPresets = False
            ' This replaces the tag set with only the blank tag. The True argument is what starts
            ' the fresh set instead of adding to the tags already held.
            __globalPreset.AddBulkTagValue(String.Empty, String.Empty, True)
            ' The set is saved under this preset's ReportCode together with TELTANORClass.UserDiNo
            ' and "0001", the same arguments a later retrieve must use to find it.
            __globalPreset.SaveBulkTags(__globalPresetSystem, ReportCode, TELTANORClass.UserDiNo, "0001")
        End Sub

    End Class

    ''' <summary>
    ''' Each subclass only fixes its report code. The code must differ from that of every other
    ''' subclass, or the dictionary build fails on a duplicate key.
    ''' </summary>
    Public Class BI1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("BI1100")
        End Sub
    End Class

    Public Class BI1101Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("BI1101")
        End Sub
    End Class

    Public Class BI1102Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("BI1102")
        End Sub
    End Class

    Public Class BI1103Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("BI1103")
        End Sub
    End Class

    Public Class BO1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("BO1100")
        End Sub
    End Class

    Public Class CA1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("CA1100")
        End Sub
    End Class

    Public Class CR1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("CR1100")
        End Sub
    End Class

    Public Class FC1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("FC1100")
        End Sub
    End Class

    Public Class IS1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("IS1100")
        End Sub
    End Class

    Public Class SC1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("SC1100")
        End Sub
    End Class

    Public Class SK1200Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("SK1200")
        End Sub
    End Class

    Public Class SK1300Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("SK1300")
        End Sub
    End Class

    Public Class SO1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("SO1100")
        End Sub
    End Class

    Public Class SO1200Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("SO1200")
        End Sub
    End Class

    Public Class SR1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("SR1100")
        End Sub
    End Class

    Public Class WH1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("WH1100")
        End Sub
    End Class

    Public Class WL1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("WL1100")
        End Sub
    End Class

    Public Class WS1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("WS1100")
        End Sub
    End Class

    Public Class KS1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("KS1100")
        End Sub
    End Class

    Public Class SI1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("SI1100")
        End Sub
    End Class

    Public Class SK1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("SK1100")
        End Sub
    End Class

    ''' <summary>
    ''' This is the last of the 22 subclasses. Each one is created exactly once, as a shared field
    ''' of DefaultWarrantPresets, and appears exactly once in the array that builds
    ''' PresetsDictionary.
    ''' </summary>
    Public Class SS1100Presets
        Inherits ReportPreset
        Public Sub New()
            MyBase.New("SS1100")
        End Sub
    End Class

    ''' <summary>
    ''' The preset objects of all reports, one each, and the switch (setting SAVEPRESETS) that tells
    ''' the report forms to load their saved presets when they open.
    ''' </summary>
    Public Class DefaultWarrantPresets

        ''' <summary>
        ''' All members are Shared, and the private constructor stops anyone from creating an
        ''' instance.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' The switch stays False until something assigns it. While it is False, the report forms
        ''' are not told to load saved presets on open.
        ''' </summary>
        Public Shared Property GlobalSaveActivated As Boolean = False

        ''' <summary>
        ''' Shared read-only instances are created once, when the class is first used. Every read of
        ''' a property returns the same object, so a RetainPresets value set on one screen is still
        ''' there on the next.
        ''' </summary>
        Private Shared ReadOnly _bi1100 As New BI1100Presets
        ''' <summary>
        ''' Each property returns the concrete subclass type, so callers need no cast.
        ''' PresetsDictionary hands out the same objects typed as ReportPreset.
        ''' </summary>
        Public Shared ReadOnly Property BI1100 As BI1100Presets
            Get
                Return _bi1100
            End Get
        End Property

        Private Shared ReadOnly _bi1101 As New BI1101Presets
        Public Shared ReadOnly Property BI1101 As BI1101Presets
            Get
                Return _bi1101
            End Get
        End Property

        Private Shared ReadOnly _bi1102 As New BI1102Presets
        Public Shared ReadOnly Property BI1102 As BI1102Presets
            Get
                Return _bi1102
            End Get
        End Property

        Private Shared ReadOnly _bi1103 As New BI1103Presets
        Public Shared ReadOnly Property BI1103 As BI1103Presets
            Get
                Return _bi1103
            End Get
        End Property

        Private Shared ReadOnly _bo1100 As New BO1100Presets
        Public Shared ReadOnly Property BO1100 As BO1100Presets
            Get
                Return _bo1100
            End Get
        End Property

        Private Shared ReadOnly _ca1100 As New CA1100Presets
        Public Shared ReadOnly Property CA1100 As CA1100Presets
            Get
                Return _ca1100
            End Get
        End Property

        Private Shared ReadOnly _cr1100 As New CR1100Presets
        Public Shared ReadOnly Property CR1100 As CR1100Presets
            Get
                Return _cr1100
            End Get
        End Property

        Private Shared ReadOnly _fc1100 As New FC1100Presets
        Public Shared ReadOnly Property FC1100 As FC1100Presets
            Get
                Return _fc1100
            End Get
        End Property

        Private Shared ReadOnly _is1100 As New IS1100Presets
        Public Shared ReadOnly Property IS1100 As IS1100Presets
            Get
                Return _is1100
            End Get
        End Property

        Private Shared ReadOnly _sc1100 As New SC1100Presets
        Public Shared ReadOnly Property SC1100 As SC1100Presets
            Get
                Return _sc1100
            End Get
        End Property

        Private Shared ReadOnly _sk1200 As New SK1200Presets
        Public Shared ReadOnly Property SK1200 As SK1200Presets
            Get
                Return _sk1200
            End Get
        End Property

        Private Shared ReadOnly _sk1300 As New SK1300Presets
        Public Shared ReadOnly Property SK1300 As SK1300Presets
            Get
                Return _sk1300
            End Get
        End Property

        Private Shared ReadOnly _so1100 As New SO1100Presets
        Public Shared ReadOnly Property SO1100 As SO1100Presets
            Get
                Return _so1100
            End Get
        End Property

        Private Shared ReadOnly _so1200 As New SO1200Presets
        Public Shared ReadOnly Property SO1200 As SO1200Presets
            Get
                Return _so1200
            End Get
        End Property

        Private Shared ReadOnly _sr1100 As New SR1100Presets
        Public Shared ReadOnly Property SR1100 As SR1100Presets
            Get
                Return _sr1100
            End Get
        End Property

        Private Shared ReadOnly _wh1100 As New WH1100Presets
        Public Shared ReadOnly Property WH1100 As WH1100Presets
            Get
                Return _wh1100
            End Get
        End Property

        Private Shared ReadOnly _wl1100 As New WL1100Presets
        Public Shared ReadOnly Property WL1100 As WL1100Presets
            Get
                Return _wl1100
            End Get
        End Property

        Private Shared ReadOnly _ws1100 As New WS1100Presets
        Public Shared ReadOnly Property WS1100 As WS1100Presets
            Get
                Return _ws1100
            End Get
        End Property

        Private Shared ReadOnly _ks1100 As New KS1100Presets
        Public Shared ReadOnly Property KS1100 As KS1100Presets
            Get
                Return _ks1100
            End Get
        End Property

        Private Shared ReadOnly _si1100 As New SI1100Presets
        Public Shared ReadOnly Property SI1100 As SI1100Presets
            Get
                Return _si1100
            End Get
        End Property

        Private Shared ReadOnly _sk1100 As New SK1100Presets
        Public Shared ReadOnly Property SK1100 As SK1100Presets
            Get
                Return _sk1100
            End Get
        End Property

        Private Shared ReadOnly _ss1100 As New SS1100Presets
        Public Shared ReadOnly Property SS1100 As SS1100Presets
            Get
                Return _ss1100
            End Get
        End Property

        ''' <summary>
        ''' This field stays Nothing until the first read of PresetsDictionary builds it.
        ''' </summary>
        Private Shared _presetsDictionary As Dictionary(Of String, ReportPreset) = Nothing
        ''' <summary>
        ''' The preset objects by report code (the name of their GENERAL setting).
        ''' </summary>
        Public Shared ReadOnly Property PresetsDictionary As Dictionary(Of String, ReportPreset)
            Get
                ' The dictionary is built only on the first read. Later reads return the stored
                ' instance, so registrations are fixed from then on.
                If _presetsDictionary Is Nothing Then
                    Dim dict As New Dictionary(Of String, ReportPreset)
                    ' The array names all 22 preset properties, so the dictionary holds the very
                    ' same objects the properties return. Order does not affect lookup. A new
                    ' preset class is found by code only if it is added here.
                    For Each p As ReportPreset In New ReportPreset() {BI1100, BI1101, BI1102, BI1103, BO1100, CA1100, CR1100, FC1100, IS1100, SC1100, SK1200, SK1300, SO1100, SO1200, SR1100, WH1100, WL1100, WS1100, KS1100, SI1100, SK1100, SS1100}
                        ' Add throws ArgumentException on a repeated report code. The default
                        ' string comparer is case-sensitive, so a lookup must use the exact code:
                        ' "BI1100" is found, but "bi1100" is not.
                        dict.Add(p.ReportCode, p)
                    Next
                    ' The field is assigned only after every Add succeeds. If the build throws,
                    ' the field stays Nothing, and the next read tries again rather than returning
                    ' a half-filled dictionary.
                    _presetsDictionary = dict
                End If
                ' Callers get the live dictionary itself, so any entry they add or remove changes
                ' what every later reader sees.
                Return _presetsDictionary
            End Get
        End Property

    End Class

End Namespace

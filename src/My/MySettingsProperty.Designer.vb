Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleName(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.TalveVo.My.MySettings
            Get
                Return Global.TalveVo.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

Namespace My
    ''' <summary>
    ''' My.Settings, the part of the settings designer file that the project lacks.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

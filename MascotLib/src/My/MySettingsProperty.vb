Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        ''' <summary>
        ''' Lets code write My.Settings for the shared MySettings.Default instance; HideModuleName
        ''' keeps the module name out of that path.
        ''' </summary>
        Friend ReadOnly Property Settings() As Global.MascotLib.My.MySettings
            Get
                Return Global.MascotLib.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

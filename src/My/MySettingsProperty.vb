Namespace My
    ''' <summary>
    ''' My.Settings, as the settings designer exposes it.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.損益分岐点分析.My.MySettings
            Get
                Return Global.損益分岐点分析.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

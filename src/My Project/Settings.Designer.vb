Namespace My

    ' The user's settings: My.Settings.Save() writes them, and the next start reads them back.
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property IconLightStatus() As Boolean
            Get
                Return CType(Me("IconLightStatus"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("IconLightStatus") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property TargetFile() As String
            Get
                Return CType(Me("TargetFile"), String)
            End Get
            Set(ByVal value As String)
                Me("TargetFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property MonitoringInterval() As Decimal
            Get
                Return CType(Me("MonitoringInterval"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("MonitoringInterval") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.IconLight.My.MySettings
            Get
                Return Global.IconLight.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace

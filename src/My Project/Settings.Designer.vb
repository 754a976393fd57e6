Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Public Shared ReadOnly Property [Default] As MySettings = CType(Synchronized(New MySettings()), MySettings)

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property Interval() As Integer
            Get
                Return CType(Me("Interval"), Integer)
            End Get
            Set
                Me("Interval") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property UpgradeSettings() As Boolean
            Get
                Return CType(Me("UpgradeSettings"), Boolean)
            End Get
            Set
                Me("UpgradeSettings") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("100")>
        Public Property MaxPoints() As Integer
            Get
                Return CType(Me("MaxPoints"), Integer)
            End Get
            Set
                Me("MaxPoints") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public Property LegendPosition() As Integer
            Get
                Return CType(Me("LegendPosition"), Integer)
            End Get
            Set
                Me("LegendPosition") = Value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.InternetSpeedMonitor.My.MySettings
            Get
                Return Global.InternetSpeedMonitor.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

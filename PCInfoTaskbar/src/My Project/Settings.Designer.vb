Namespace My
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0000")>
        Public Property PCnum() As String
            Get
                Return CType(Me("PCnum"), String)
            End Get
            Set
                Me("PCnum") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0000")>
        Public Property CompanyNum() As String
            Get
                Return CType(Me("CompanyNum"), String)
            End Get
            Set
                Me("CompanyNum") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0000")>
        Public Property LocalNum() As String
            Get
                Return CType(Me("LocalNum"), String)
            End Get
            Set
                Me("LocalNum") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0000")>
        Public Property AssetNum() As String
            Get
                Return CType(Me("AssetNum"), String)
            End Get
            Set
                Me("AssetNum") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.PCInfoTaskbar.My.MySettings
            Get
                Return Global.PCInfoTaskbar.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

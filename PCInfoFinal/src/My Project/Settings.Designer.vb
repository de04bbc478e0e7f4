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
        Public Property PCNum() As String
            Get
                Return CType(Me("PCNum"), String)
            End Get
            Set
                Me("PCNum") = value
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
        Public Property LocaleNum() As String
            Get
                Return CType(Me("LocaleNum"), String)
            End Get
            Set
                Me("LocaleNum") = value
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

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property EditConfig() As Integer
            Get
                Return CType(Me("EditConfig"), Integer)
            End Get
            Set
                Me("EditConfig") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.PCInfoFinal.My.MySettings
            Get
                Return Global.PCInfoFinal.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

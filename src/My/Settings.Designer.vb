Namespace My

    ''' <summary>
    ''' The user's settings of Settings.settings: the language (SLang) and the units of glucose,
    ''' cholesterol and uric acid, where 1 means mg/dL.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property SLang() As Integer
            Get
                Return CType(Me("SLang"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SLang") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property GlucoseUnit() As Integer
            Get
                Return CType(Me("GlucoseUnit"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("GlucoseUnit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property CHOLUnit() As Integer
            Get
                Return CType(Me("CHOLUnit"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("CHOLUnit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property UAUnit() As Integer
            Get
                Return CType(Me("UAUnit"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("UAUnit") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Teldalor.My.MySettings
            Get
                Return Global.Teldalor.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

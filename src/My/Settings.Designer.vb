Namespace My

    ''' <summary>
    ''' The program's user settings, saved between runs.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' Under Mono a setting still at its default value is saved empty, and reads back empty after
        ''' a restart; each setting is given its own value first, so that all of them are saved.
        ''' </summary>
        Public Overrides Sub Save()
            For Each Setting As Global.System.Configuration.SettingsProperty In Me.Properties
                Me(Setting.Name) = Me(Setting.Name)
            Next
            MyBase.Save()
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("South")> _
        Public Property Sname() As String
            Get
                Return CType(Me("Sname"), String)
            End Get
            Set(ByVal value As String)
                Me("Sname") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("North")> _
        Public Property Nname() As String
            Get
                Return CType(Me("Nname"), String)
            End Get
            Set(ByVal value As String)
                Me("Nname") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property GWS() As Integer
            Get
                Return CType(Me("GWS"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("GWS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property GWN() As Integer
            Get
                Return CType(Me("GWN"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("GWN") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("250")> _
        Public Property Speed() As Integer
            Get
                Return CType(Me("Speed"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("Speed") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Registered() As Boolean
            Get
                Return CType(Me("Registered"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Registered") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property AnimOn() As Boolean
            Get
                Return CType(Me("AnimOn"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("AnimOn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property SoundOn() As Boolean
            Get
                Return CType(Me("SoundOn"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SoundOn") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.Gin_Rummy_Net.My.MySettings
            Get
                Return Global.Gin_Rummy_Net.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

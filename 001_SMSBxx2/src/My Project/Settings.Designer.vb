Namespace My

    ''' <summary>
    ''' The user's settings. Lingua is the language chosen from the menu; its default 255 means
    ''' that none has been chosen yet.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("255")>
        Public Property Lingua() As Byte
            Get
                Return CType(Me("Lingua"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("Lingua") = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty

        Friend ReadOnly Property Settings() As Global.SMSBxx2.My.MySettings
            Get
                Return Global.SMSBxx2.My.MySettings.Default
            End Get
        End Property

    End Module

End Namespace

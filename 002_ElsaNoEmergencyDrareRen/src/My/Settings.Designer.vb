Option Strict On
Option Explicit On

Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property LastEM4Path() As String
            Get
                Return CType(Me("LastEM4Path"), String)
            End Get
            Set(value As String)
                Me("LastEM4Path") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property LastLanguage() As String
            Get
                Return CType(Me("LastLanguage"), String)
            End Get
            Set(value As String)
                Me("LastLanguage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property FeedbackShown() As Boolean
            Get
                Return CType(Me("FeedbackShown"), Boolean)
            End Get
            Set(value As Boolean)
                Me("FeedbackShown") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.ElsaNo.Emergency.DrareRen.My.MySettings
            Get
                Return Global.ElsaNo.Emergency.DrareRen.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

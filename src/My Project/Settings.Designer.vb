Namespace My
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property mods() As Boolean
            Get
                Return CType(Me("mods"), Boolean)
            End Get
            Set(value As Boolean)
                Me("mods") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("null")> _
        Public Property filename() As String
            Get
                Return CType(Me("filename"), String)
            End Get
            Set(value As String)
                Me("filename") = value
            End Set
        End Property

        'Mono saves a setting that still holds its default as an empty value, so each one is set before saving
        Private Sub MySettings_SettingsSaving(sender As Object, e As Global.System.ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
            For Each value As Global.System.Configuration.SettingsPropertyValue In PropertyValues
                value.PropertyValue = value.PropertyValue
            Next
        End Sub
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.PlayGTA5.My.MySettings
            Get
                Return Global.PlayGTA5.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

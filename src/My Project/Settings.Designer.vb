Namespace My
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Public Shared ReadOnly Property [Default] As MySettings = CType(Synchronized(New MySettings()), MySettings)

        ''' <summary>
        ''' Mono's settings provider writes a setting that still holds its default value, read but
        ''' never assigned, as empty; such a value is assigned to itself first, so it is written.
        ''' </summary>
        Public Overrides Sub Save()
            For Each value As Global.System.Configuration.SettingsPropertyValue In PropertyValues
                If value.UsingDefaultValue Then value.PropertyValue = value.PropertyValue
            Next
            MyBase.Save()
        End Sub

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("Rus")>
        Public Property Language As String
            Get
                Return CType(Me("Language"), String)
            End Get
            Set(value As String)
                Me("Language") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("COM1")>
        Public Property ComPortKLine As String
            Get
                Return CType(Me("ComPortKLine"), String)
            End Get
            Set(value As String)
                Me("ComPortKLine") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings As Global.SelbeTra.My.MySettings
            Get
                Return Global.SelbeTra.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

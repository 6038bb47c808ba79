Namespace My
    ' The window's size and position, kept per user between runs.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Public Shared ReadOnly Property [Default] As MySettings = CType(Synchronized(New MySettings()), MySettings)

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("556, 353")>
        Public Property ABMTransporteSize As Size
            Get
                Return CType(Me("ABMTransporteSize"), Size)
            End Get
            Set(value As Size)
                Me("ABMTransporteSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSetting(), Global.System.Configuration.DefaultSettingValue("100, 100")>
        Public Property ABMTransportePoint As Point
            Get
                Return CType(Me("ABMTransportePoint"), Point)
            End Get
            Set(value As Point)
                Me("ABMTransportePoint") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings As MySettings
            Get
                Return MySettings.Default
            End Get
        End Property
    End Module
End Namespace

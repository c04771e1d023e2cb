Namespace My
    ''' <summary>
    ''' The program's application settings. Base_com_zalrozo_Service is the registration service's address; it
    ''' points at this machine, where the licence-server stand-in (stubs/LicenceServer) listens and refuses.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits System.Configuration.ApplicationSettingsBase

        Private Shared ReadOnly defaultInstance As MySettings = CType(Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <System.Configuration.ApplicationScopedSetting(), System.Configuration.DefaultSettingValue("http://127.0.0.1:18731/dreg/Service.asmx")>
        Public ReadOnly Property Base_com_zalrozo_Service() As String
            Get
                Return CType(Me("Base_com_zalrozo_Service"), String)
            End Get
        End Property
    End Class
End Namespace

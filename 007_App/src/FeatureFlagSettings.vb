''' <summary>
''' Exposes one on/off setting through IBooleanTweaker. Name and Description return decoded strings,
''' and Value reads or writes through RegistryAccessBase.a.a. Both accessors first set the shared
''' RegistryAccessBase.c to Registry.LocalMachine, so each call uses that hive no matter what other
''' code assigned to it before.
''' </summary>
Friend Class FeatureFlagSettings
    Inherits RegistryAccessBase
    Implements IBooleanTweaker

    Public ReadOnly Property ProductKeyName() As String Implements IBooleanTweaker.Name
        Get
            Return [Module].Decode("", 18)
        End Get
    End Property

    Public ReadOnly Property ValueName() As String Implements IBooleanTweaker.Description
        Get
            Return [Module].Decode("", 13)
        End Get
    End Property

    Public Property IsFeatureEnabled() As Boolean Implements IBooleanTweaker.Value
        Get
            RegistryAccessBase.c = Microsoft.Win32.Registry.LocalMachine

            Return RegistryAccessBase.a.a([Module].Decode("", 11), [Module].Decode("", 11))
        End Get
        Set(ByVal value As Boolean)
            RegistryAccessBase.c = Microsoft.Win32.Registry.LocalMachine

            RegistryAccessBase.a.a([Module].Decode("", 4), [Module].Decode("", 4), value)
        End Set
    End Property

End Class

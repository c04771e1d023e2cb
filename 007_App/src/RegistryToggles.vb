' Two on/off switches exposed through IBooleanTweaker, each mapping its Value property onto a
' setting under HKEY_LOCAL_MACHINE. The first opens the key itself into
' RegistryAccessBase.CurrentKey and treats a stored 3 as on, writing 3 or 0. The second sets
' RegistryAccessBase.RootKey and leaves the reading and writing to Accessor's GetFlag and SetFlag.
Imports Microsoft.Win32

Friend Class RegistryStartupToggle
    Inherits RegistryAccessBase
    Implements IBooleanTweaker

    Public ReadOnly Property GetValueName() As String Implements IBooleanTweaker.Name
    Get
        Return Decode("", 2)
    End Get
    End Property

    Public ReadOnly Property GetKeyPath() As String Implements IBooleanTweaker.Description
    Get
        Return Decode("", 11)
    End Get
    End Property

    ''' <summary>
    ''' Any exception becomes False, so a missing or unreadable setting reads as off. This includes
    ''' a missing key, which leaves CurrentKey as Nothing and makes GetValue throw.
    ''' </summary>
    Public Function IsEnabled() As Boolean
        Try
            RegistryAccessBase.CurrentKey = Registry.LocalMachine.OpenSubKey(Decode("", 16))
            Return (RegistryAccessBase.CurrentKey.GetValue(Decode("", 16)) = 3)
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' CreateSubKey opens the key, or creates it if it is absent. Because of the Nothing check and
    ''' the empty Catch, a failed open or write leaves the setting unchanged and reports nothing.
    ''' </summary>
    Public Sub SetEnabled(ByVal Value As Boolean)
        Try
            ' Otwarcie klucza
            RegistryAccessBase.CurrentKey = Registry.LocalMachine.CreateSubKey(Decode("", 17))
            If (Not RegistryAccessBase.CurrentKey Is Nothing) Then
                ' Zapis wartosci
                If (Not Value) Then
                    RegistryAccessBase.CurrentKey.SetValue(Decode("", 17), 0)
                Else
                    RegistryAccessBase.CurrentKey.SetValue(Decode("", 17), 3)
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Each get or set goes straight to the registry, and nothing is cached.
    ''' </summary>
    Public Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            Return IsEnabled()
        End Get
        Set(ByVal value As Boolean)
            SetEnabled(value)
        End Set
    End Property

End Class

' ****************************************************************************************************************************************************************
' PRZYCISKI
' ****************************************************************************************************************************************************************

Friend Class PolicyRegistryToggle
    Inherits RegistryAccessBase
    Implements IBooleanTweaker

    Public ReadOnly Property GetPolicyValueName() As String Implements IBooleanTweaker.Name
    Get
        Return Decode("", 0)
    End Get
    End Property

    Public ReadOnly Property GetPolicyKeyPath() As String Implements IBooleanTweaker.Description
    Get
        Return Decode("", 9)
    End Get
    End Property

    ''' <summary>
    ''' There is no Try here, so an exception from Accessor reaches whoever reads Value.
    ''' </summary>
    Public Function IsPolicyEnabled() As Boolean
        ' Ustawienie kalucza
        RegistryAccessBase.RootKey = Registry.LocalMachine
        Return (RegistryAccessBase.Accessor.GetFlag(Decode("", 6), Decode("", 6)))
    End Function

    Public Sub SetPolicyEnabled(ByVal Value As Boolean)
        ' Ustawienie kalucza
        RegistryAccessBase.RootKey = Registry.LocalMachine
        RegistryAccessBase.Accessor.SetFlag(Decode("", 9), Decode("", 9), Value)
    End Sub
    Public Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            Return IsPolicyEnabled()
        End Get
        Set(ByVal value As Boolean)
            SetPolicyEnabled(value)
        End Set
    End Property

End Class

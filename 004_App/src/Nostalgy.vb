' Defines five on/off toggles, each mapped to one DWORD registry value: switching on writes 1 and
' switching off writes 0. Each class reads its state by asking RegistryHelper2.IsValueSet about
' the same hive, key and value name it writes, so reads and writes stay paired. A second set of
' private members exposes the same toggle through NorlaRia.Interfaces.IBooleanTweaker by casting
' Me to ITweak and forwarding, so both interfaces act on one registry value. The last class spans
' both the current-user and local-machine hives and counts as applied only when both report set.
Imports ITweak = Tweaks.IAppliedTweak
Imports Microsoft.Win32

''' <summary>
''' Works on the ClassicShell value in HKEY_LOCAL_MACHINE, passing an empty key path to
''' RegistryHelper2 for both the read and the writes.
''' </summary>
Public Class LocalMachineFlagTweak
    Implements ITweak

    Public ReadOnly Property Title() As String Implements ITweak.Title
        Get
            Return "Make Start Menu appear as always"
        End Get
    End Property
    Public ReadOnly Property Details() As String Implements ITweak.Details
        Get
            ' Details is Nothing, so the TweakDescription initializer below also yields Nothing
            ' for every instance of this class.
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' State is read from the registry on each call and nothing is cached, so a change made outside
    ''' the app shows up on the next read.
    ''' </summary>
    Public Function IsApplied() As Boolean Implements ITweak.IsApplied
        Return RegistryHelper2.IsValueSet(Registry.LocalMachine, "", "ClassicShell", 0, True)
    End Function
    ''' <summary>
    ''' True writes DWORD 1 and False writes DWORD 0, and the value is written even when it already
    ''' holds that number.
    ''' </summary>
    Public Sub SetEnabled(ByVal value As Boolean) Implements ITweak.SetEnabled
        If Not value Then
            RegistryHelper2.WriteValue(Registry.LocalMachine, "", "ClassicShell", 0, RegistryValueKind.DWord)
        Else
            RegistryHelper2.WriteValue(Registry.LocalMachine, "", "ClassicShell", 1, RegistryValueKind.DWord)
        End If
    End Sub

    ''' <summary>
    ''' Auto-property initializers run when the object is constructed, so the name and description
    ''' are copied once from Title and Details at that point rather than read on each access.
    ''' </summary>
    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).Title Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).Details Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    ''' <summary>
    ''' Value has no backing field: the getter rereads the registry through IsApplied and the setter
    ''' writes through SetEnabled, so reading Value right after setting it reflects what the
    ''' registry now holds.
    ''' </summary>
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).IsApplied()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).SetEnabled(value)
        End Set
    End Property
End Class

''' <summary>
''' Same pattern as the first class, on Start_PowerButtonAction under HKEY_CURRENT_USER, so it
''' affects only the user the process runs as.
''' </summary>
Public Class CurrentUserFlagTweak
    Implements ITweak

    Public ReadOnly Property Title() As String Implements ITweak.Title
        Get
            Return "Prevent Windows XP style menu"
        End Get
    End Property
    Public ReadOnly Property Details() As String Implements ITweak.Details
        Get
            Return Nothing
        End Get
    End Property
    Public Function IsApplied() As Boolean Implements ITweak.IsApplied
        Return RegistryHelper2.IsValueSet(Registry.CurrentUser, "", "Start_PowerButtonAction", 0, True)
    End Function
    ''' <summary>
    ''' The method is named ApplyFlag but implements ITweak.SetEnabled, so the Value setter below
    ''' must cast Me to ITweak to reach it; a plain call to SetEnabled would not resolve on this
    ''' class.
    ''' </summary>
    Public Sub ApplyFlag(ByVal value As Boolean) Implements ITweak.SetEnabled
        If Not value Then
            RegistryHelper2.WriteValue(Registry.CurrentUser, "", "Start_PowerButtonAction", 0, RegistryValueKind.DWord)
        Else
            RegistryHelper2.WriteValue(Registry.CurrentUser, "", "Start_PowerButtonAction", 1, RegistryValueKind.DWord)
        End If
    End Sub

    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).Title Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).Details Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).IsApplied()
        End Get
        Set(ByVal value As Boolean)
            ' Through the interface cast this call lands in ApplyFlag.
            DirectCast(Me, ITweak).SetEnabled(value)
        End Set
    End Property
End Class

''' <summary>
''' Same pattern, writing NC_NoNetSetup under the current user's Network Connections policy key.
''' </summary>
Public Class CurrentUserPolicyTweak
    Implements ITweak

    Public ReadOnly Property Title() As String Implements ITweak.Title
        Get
            Return "Prevent Windows XP style network connections"
        End Get
    End Property
    Public ReadOnly Property Details() As String Implements ITweak.Details
        Get
            Return Nothing
        End Get
    End Property
    Public Function IsApplied() As Boolean Implements ITweak.IsApplied
        Return RegistryHelper2.IsValueSet(Registry.CurrentUser, "Software\Policies\Microsoft\Windows\Network Connections", "NC_NoNetSetup", 0, True)
    End Function
    Public Sub SetEnabled(ByVal value As Boolean) Implements ITweak.SetEnabled
        If Not value Then
            RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Policies\Microsoft\Windows\Network Connections", "NC_NoNetSetup", 0, RegistryValueKind.DWord)
        Else
            RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Policies\Microsoft\Windows\Network Connections", "NC_NoNetSetup", 1, RegistryValueKind.DWord)
        End If
    End Sub

    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).Title Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).Details Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).IsApplied()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).SetEnabled(value)
        End Set
    End Property
End Class

''' <summary>
''' Same pattern, writing PrintersAsFolder under the current user's Windows NT\Printers policy key.
''' </summary>
Public Class CurrentUserDwordTweak
    Implements ITweak

    Public ReadOnly Property Title() As String Implements ITweak.Title
        Get
            Return "Prevent Windows XP style printers and faxes directory"
        End Get
    End Property
    Public ReadOnly Property Details() As String Implements ITweak.Details
        Get
            Return Nothing
        End Get
    End Property
    Public Function IsApplied() As Boolean Implements ITweak.IsApplied
        Return RegistryHelper2.IsValueSet(Registry.CurrentUser, "Software\Policies\Microsoft\Windows NT\Printers", "PrintersAsFolder", 0, True)
    End Function
    Public Sub SetEnabled(ByVal value As Boolean) Implements ITweak.SetEnabled
        If Not value Then
            RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Policies\Microsoft\Windows NT\Printers", "PrintersAsFolder", 0, RegistryValueKind.DWord)
        Else
            RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Policies\Microsoft\Windows NT\Printers", "PrintersAsFolder", 1, RegistryValueKind.DWord)
        End If
    End Sub

    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).Title Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).Details Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).IsApplied()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).SetEnabled(value)
        End Set
    End Property
End Class

''' <summary>
''' Keeps one value, Set Program Access and Defaults under the Control Panel don't load policy key,
''' in both the current-user and local-machine hives.
''' </summary>
Public Class DualHiveFlagTweak
    Implements ITweak

    Public ReadOnly Property Title() As String Implements ITweak.Title
        Get
            Return "Prevent settings removing from CP"
        End Get
    End Property
    Public ReadOnly Property Details() As String Implements ITweak.Details
        Get
            Return Nothing
        End Get
    End Property
    Public Function IsApplied() As Boolean Implements ITweak.IsApplied
        ' Both hives are read before deciding, even when the first one already settles the answer.
        Dim userSet As Boolean = RegistryHelper2.IsValueSet(Registry.CurrentUser, "Software\Policies\Microsoft\Windows\Control Panel\don't load", "Set Program Access and Defaults", 0, True)
        Dim machineSet As Boolean = RegistryHelper2.IsValueSet(Registry.LocalMachine, "Software\Policies\Microsoft\Windows\Control Panel\don't load", "Set Program Access and Defaults", 0, True)
        ' Applied only when both hives report set; for example, a set user value with an unset
        ' machine value gives False.
        If Not userSet OrElse Not machineSet Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Writes the current-user hive first, then the local machine; if the second write throws, the
    ''' user value stays written and IsApplied reports False until both match.
    ''' </summary>
    Public Sub SetEnabled(ByVal value As Boolean) Implements ITweak.SetEnabled
        If Not value Then
            RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Policies\Microsoft\Windows\Control Panel\don't load", "Set Program Access and Defaults", 0, RegistryValueKind.DWord)
            RegistryHelper2.WriteValue(Registry.LocalMachine, "Software\Policies\Microsoft\Windows\Control Panel\don't load", "Set Program Access and Defaults", 0, RegistryValueKind.DWord)
        Else
            RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Policies\Microsoft\Windows\Control Panel\don't load", "Set Program Access and Defaults", 1, RegistryValueKind.DWord)
            RegistryHelper2.WriteValue(Registry.LocalMachine, "Software\Policies\Microsoft\Windows\Control Panel\don't load", "Set Program Access and Defaults", 1, RegistryValueKind.DWord)
        End If
    End Sub

    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).Title Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).Details Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    ''' <summary>
    ''' Forwards to the two-hive IsApplied and SetEnabled above, so Value is True only when both
    ''' hives report set.
    ''' </summary>
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).IsApplied()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).SetEnabled(value)
        End Set
    End Property
End Class

' Stores an inverted boolean as a DWORD under HKEY_LOCAL_MACHINE via the inherited
' RegistryHelper's DwordValueHelper: stored 0 means enabled, nonzero means disabled. Both methods
' set the shared BaseKey first, because other subclasses move it to HKEY_CURRENT_USER.
Imports ITweak = Tweaks.ITitledTweak
Imports Microsoft.Win32

Public Class LocalMachineRegisterToggle
    Inherits RegistryHelper
    Implements ITweak

    Public Function Title() As String Implements ITweak.Title
        Return Decode("", 7)
    End Function

    Public Function Description() As String Implements ITweak.Description
        Return Nothing
    End Function

    Public Function IsEnabled() As Boolean Implements ITweak.IsEnabled
        Dim data As Integer
        RegistryHelper.BaseKey = Registry.LocalMachine
        data = RegistryHelper.DwordValueHelper.ReadDwordValue(Decode("", 19), Decode("", 19))
        ' Convert.ToBoolean maps 0 to False and any nonzero to True, so stored 0 returns True and
        ' stored 1 returns False.
        Return Not Convert.ToBoolean(data)
    End Function

    Public Sub SetEnabled(value As Boolean) Implements ITweak.SetEnabled
        ' Convert.ToInt32 turns True into 1, unlike CInt, which gives -1; so value True writes 0
        ' and value False writes 1, matching IsEnabled's reading.
        Dim data As Integer = Convert.ToInt32(Not value)
        ' Must precede the write; otherwise the DWORD may go to whichever hive was selected last.
        RegistryHelper.BaseKey = Registry.LocalMachine
        RegistryHelper.DwordValueHelper.WriteDwordValue(Decode("", 12), Decode("", 12), data)
    End Sub

    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).Title() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).Description() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).IsEnabled()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).SetEnabled(value)
        End Set
    End Property
End Class

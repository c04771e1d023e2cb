' Toggles a pair of HKEY_CLASSES_ROOT subkeys whose paths and expected value come from resource
' strings. Enabling writes the same string as the default (unnamed) value of both keys, and
' disabling deletes both key trees. The status is read back by comparing both default values to
' that string. The private properties adapt the interface methods to IBooleanTweaker, with Value
' forwarding live to GetStatus and SetStatus.
Imports ITweak = Tweaks.INamedStatusTweak
<Marker>
Public Class ClassesRootToggle
    Implements ITweak

    Public Function GetClassesKeyName() As String Implements ITweak.GetName
        Return ResX("PowerToys_DisableAutoPlay_DisableAutoRunCDDVD")
    End Function

    Public Function GetClassesAltKeyName() As String Implements ITweak.GetComment
        Return Decode("", 1)
    End Function

    ''' <summary>
    ''' True only when both keys' default values, converted to text, equal the resource string.
    ''' AndAlso skips reading the second key when the first does not match. Convert.ToString turns
    ''' whatever ReadValue returns, including a non-string fallback, into text before the
    ''' comparison.
    ''' </summary>
    Public Function IsClassesRootEnabled() As Boolean Implements ITweak.GetStatus
        Return ResX("PowerToys_DisableAutoPlay_DisableAutoRunCDDVD_DriveTypeAll") = Convert.ToString(RegistryHelper2.ReadValue(Microsoft.Win32.Registry.ClassesRoot, ResX("PowerToys_DisableAutoPlay_DisableAutoRunCDDVD_KeyPatha"), "", 0)) _
            AndAlso ResX("PowerToys_DisableAutoPlay_DisableAutoRunCDDVD_DriveTypeAll") = Convert.ToString(RegistryHelper2.ReadValue(Microsoft.Win32.Registry.ClassesRoot, ResX("PowerToys_DisableAutoPlay_DisableAutoRunCDDVD_KeyPathb"), "", 0))
    End Function

    Public Sub SetClassesRootEnabled(ByVal value As Boolean) Implements ITweak.SetStatus
        ' False removes both subkey trees entirely. True writes, as REG_SZ, exactly the string
        ' that GetStatus compares against, so a successful write reads back as True.
        If Not value Then
            RegistryHelper2.TryDeleteSubKeyTree(Microsoft.Win32.Registry.ClassesRoot, ResX("PowerToys_DisableAutoPlay_DisableAutoRunCDDVD_KeyPatha"))
            RegistryHelper2.TryDeleteSubKeyTree(Microsoft.Win32.Registry.ClassesRoot, ResX("PowerToys_DisableAutoPlay_DisableAutoRunCDDVD_KeyPathb"))
        Else
            RegistryHelper2.WriteValue(Microsoft.Win32.Registry.ClassesRoot, ResX("PowerToys_DisableAutoPlay_DisableAutoRunCDDVD_KeyPatha"), "", ResX("PowerToys_DisableAutoPlay_DisableAutoRunCDDVD_DriveTypeAll"), Microsoft.Win32.RegistryValueKind.String)
            RegistryHelper2.WriteValue(Microsoft.Win32.Registry.ClassesRoot, ResX("PowerToys_DisableAutoPlay_DisableAutoRunCDDVD_KeyPathb"), "", ResX("PowerToys_DisableAutoPlay_DisableAutoRunCDDVD_DriveTypeAll"), Microsoft.Win32.RegistryValueKind.String)
        End If
    End Sub

    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).GetName() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).GetComment() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).GetStatus()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).SetStatus(value)
        End Set
    End Property
End Class

' Exposes a named on/off operation on HKEY_CLASSES_ROOT through INamedStatusTweak, and through
' IBooleanTweaker by way of private adapter properties. Setting the status moves subkeys with
' RegistryHelper2.MoveSubKey. Reading the status returns a fixed value.
Imports ITweak = Tweaks.INamedStatusTweak
Public Class ClassesRootCleanup
    Implements ITweak

    Public Function GetCleanupPrimaryName() As String Implements ITweak.GetName
        Return Decode("", 0)
    End Function

    Public Function GetCleanupSecondaryName() As String Implements ITweak.GetComment
        Return Decode("", 2)
    End Function

    ''' <summary>
    ''' Reports False whatever the registry holds, so the IBooleanTweaker Value getter also reads
    ''' False after any set.
    ''' </summary>
    Public Function IsCleanupNeeded() As Boolean Implements ITweak.GetStatus
        Return False
    End Function

    Public Sub SetCleanupState(ByVal value As Boolean) Implements ITweak.SetStatus
        If Not value Then
            RegistryHelper2.MoveSubKey(Microsoft.Win32.Registry.ClassesRoot, Decode("", 6), Decode("", 6))
            RegistryHelper2.MoveSubKey(Microsoft.Win32.Registry.ClassesRoot, Decode("", 6), Decode("", 6))
        Else
            RegistryHelper2.MoveSubKey(Microsoft.Win32.Registry.ClassesRoot, Decode("", 6), Decode("", 6))
            RegistryHelper2.MoveSubKey(Microsoft.Win32.Registry.ClassesRoot, Decode("", 6), Decode("", 6))
        End If
    End Sub

    ''' <summary>
    ''' Property initializers capture the name and description once, during construction; Value
    ''' instead forwards every get and set to GetStatus and SetStatus.
    ''' </summary>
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

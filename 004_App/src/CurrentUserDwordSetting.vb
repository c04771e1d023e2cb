Imports ITweak = Tweaks.IPropertyTweak
Imports Microsoft.Win32

Public Class CurrentUserDwordSetting
    Implements ITweak

    Public ReadOnly Property CurrentUserKeyPath As String Implements ITweak.Description
        Get
            Return "Folder\shell\empty"
        End Get
    End Property

    Public ReadOnly Property CurrentUserValueName As String Implements ITweak.Name
        Get
            Return "-"
        End Get
    End Property

    Public Property HasDwordValue As Boolean Implements ITweak.IsEnabled
        Get
            Return RegistryHelper2.IsValueSet(Registry.CurrentUser, "Software\Microsoft\windows\CurrentVersion\Explorer\Advanced", Module1.Decode("", 16), 0, True)
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Microsoft\windows\CurrentVersion\Explorer\Advanced", "ShowDriveLettersFirst", 0, RegistryValueKind.DWord)
            Else
                RegistryHelper2.WriteValue(Registry.CurrentUser, "Software\Microsoft\windows\CurrentVersion\Explorer\Advanced", "ShowDriveLettersFirst", 1, RegistryValueKind.DWord)
            End If
        End Set
    End Property

    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).IsEnabled
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).IsEnabled = value
        End Set
    End Property
End Class

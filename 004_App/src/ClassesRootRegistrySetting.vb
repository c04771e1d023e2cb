Imports ITweak = Tweaks.IPropertyTweak
Imports Microsoft.Win32

Public Class ClassesRootRegistrySetting
    Implements ITweak

    Public ReadOnly Property ClassesKeyPath As String Implements ITweak.Description
        Get
            Return Module1.Decode("", 17)
        End Get
    End Property

    Public ReadOnly Property ClassesValuePath As String Implements ITweak.Name
        Get
            Return Module1.Decode("", 17)
        End Get
    End Property

    Public Property HasEntry As Boolean Implements ITweak.IsEnabled
        Get
            Return Convert.ToString(RegistryHelper2.ReadValue(Registry.ClassesRoot, "Folder\shell\empty", "", Nothing)) = "&Empty"
        End Get
        Set(ByVal value As Boolean)
            If value = False Then
                RegistryHelper2.TryDeleteSubKeyTree(Registry.ClassesRoot, "Folder\shell\empty")
                RegistryHelper2.TryDeleteSubKeyTree(Registry.ClassesRoot, "Directory\shell\empty")
            Else
                RegistryHelper2.WriteValue(Registry.ClassesRoot, "Folder\shell\Empty", "", "&Empty", RegistryValueKind.String)
                RegistryHelper2.WriteValue(Registry.ClassesRoot, "Folder\shell\Empty\command", Module1.Decode("", 8), "", RegistryValueKind.String)
                RegistryHelper2.WriteValue(Registry.ClassesRoot, "Directory\shell\Empty", "", "&Empty", RegistryValueKind.String)
                RegistryHelper2.WriteValue(Registry.ClassesRoot, "Directory\shell\Empty\command", Module1.Decode("", 8), "Empty", RegistryValueKind.String)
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

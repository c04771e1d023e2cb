Imports Microsoft.Win32

' What the RegistryScan toggles stand on. Their registry base is the shared RegistryAccessor under the names
' they use, and they are 006's IBooleanTweaker, through their own members.

''' <summary>The shared registry accessor (RegistryAccessor) under the names the RegistryScan toggles use. It is their
''' IBooleanTweaker through the IRegistryItem members; the toggles with other members map it themselves.</summary>
Public Class RegistryHiveBase
    Inherits RegistryAccessor
    Implements IBooleanTweaker

    ''' <summary>The shared hive, set before each access.</summary>
    Public Shared Property key As RegistryKey
        Get
            Return __n6b86b273ff34fce19d6b804e
        End Get
        Set(ByVal value As RegistryKey)
            __n6b86b273ff34fce19d6b804e = value
        End Set
    End Property

    ''' <summary>DWORD flags (1 on, 0 off) under the shared hive.</summary>
    Public Class Values
        Public Shared Function Flag(ByVal path As String, ByVal name As String) As Boolean
            Return RegistryAccessor.__n495bddf5f7dbde39c5a11f3e.__n5feceb66ffc86f38d952786c(path, name)
        End Function

        Public Shared Sub Flag(ByVal path As String, ByVal name As String, ByVal value As Boolean)
            RegistryAccessor.__n495bddf5f7dbde39c5a11f3e.__n5feceb66ffc86f38d952786c(path, name, value)
        End Sub
    End Class

    ''' <summary>The same flags; the leading argument inverts the stored sense, as 004's flag helper does.</summary>
    Public Shadows Class __n495bddf5f7dbde39c5a11f3e
        Inherits RegistryAccessor.__n495bddf5f7dbde39c5a11f3e

        Public Overloads Shared Function __n5feceb66ffc86f38d952786c(ByVal inverted As Boolean, ByVal path As String, ByVal name As String) As Boolean
            Return __n5feceb66ffc86f38d952786c(path, name) <> inverted
        End Function

        Public Overloads Shared Sub __n5feceb66ffc86f38d952786c(ByVal inverted As Boolean, ByVal path As String, ByVal name As String, ByVal value As Boolean)
            __n5feceb66ffc86f38d952786c(path, name, value <> inverted)
        End Sub
    End Class

    Private ReadOnly Property ItemName As String Implements IBooleanTweaker.Name
        Get
            Return DirectCast(Me, RegistryScan.IRegistryItem).GetName()
        End Get
    End Property

    Private ReadOnly Property ItemDescription As String Implements IBooleanTweaker.Description
        Get
            Return DirectCast(Me, RegistryScan.IRegistryItem).GetDescription()
        End Get
    End Property

    Private Property ItemValue As Boolean Implements IBooleanTweaker.Value
        Get
            Return DirectCast(Me, RegistryScan.IRegistryItem).IsEnabled()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, RegistryScan.IRegistryItem).SetEnabled(value)
        End Set
    End Property
End Class

''' <summary>The base of the ITweak toggles: the same hive and flags, and their IBooleanTweaker through ITweak.</summary>
Public MustInherit Class TweakBase
    Inherits RegistryHiveBase
    Implements IBooleanTweaker

    Public Class KeyAccess
        Inherits Values
    End Class

    Private ReadOnly Property TweakName As String Implements IBooleanTweaker.Name
        Get
            Return DirectCast(Me, RegistryScan.ITweak).GetTitle()
        End Get
    End Property

    Private ReadOnly Property TweakDescription As String Implements IBooleanTweaker.Description
        Get
            Return DirectCast(Me, RegistryScan.ITweak).GetDescription()
        End Get
    End Property

    Private Property TweakValue As Boolean Implements IBooleanTweaker.Value
        Get
            Return DirectCast(Me, RegistryScan.ITweak).IsApplied()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, RegistryScan.ITweak).ApplyChange(value)
        End Set
    End Property
End Class

''' <summary>Marks a class as a tweak.</summary>
<AttributeUsage(AttributeTargets.Class)>
Public Class TweakAttribute
    Inherits Attribute
End Class

''' <summary>A yes/no setting stored under the key m_ConstRegVal; it is an IBooleanTweaker (Enabled is its Value).</summary>
Public MustInherit Class SettingBase
    Implements IBooleanTweaker

    Protected m_ConstRegVal As String

    Public MustOverride ReadOnly Property Name As String Implements IBooleanTweaker.Name
    Public MustOverride ReadOnly Property Description As String Implements IBooleanTweaker.Description
    Public MustOverride Property Enabled As Boolean Implements IBooleanTweaker.Value
End Class

''' <summary>The RegistryScan dialogs' base: the shared captioned form, with the designers' component container.</summary>
Public Class DialogFormBase
    Inherits BaseForm

    Protected components As System.ComponentModel.IContainer
End Class

Namespace RegistryScan

    Public Interface ITweakGroup
        Function GetTitle() As String
        Function GetDescription() As String
        Function GetComponents() As ITweak()
    End Interface

    Public Interface IDisplayItem
        Function GetTitle() As String
        Function GetDescription() As String
    End Interface

    Public Interface IRegistryItem
        Function GetName() As String
        Function GetDescription() As String
        Function IsEnabled() As Boolean
        Sub SetEnabled(ByVal value As Boolean)
    End Interface

    Public Interface ITweak
        Function GetTitle() As String
        Function GetDescription() As String
        Function IsApplied() As Boolean
        Sub ApplyChange(ByVal value As Boolean)
    End Interface

    ''' <summary>Hidden strings of the RegistryScan toggles: String.Empty.</summary>
    Public Class Strings2
        Public Shared Function dbm() As String
            Return String.Empty
        End Function
        Public Shared Function dbl() As String
            Return String.Empty
        End Function
        Public Shared Function blq() As String
            Return String.Empty
        End Function
        Public Shared Function bms() As String
            Return String.Empty
        End Function
        Public Shared Function bmr() As String
            Return String.Empty
        End Function
        Public Shared Function bmt() As String
            Return String.Empty
        End Function
        Public Shared Function cpe() As String
            Return String.Empty
        End Function
        Public Shared Function cpd() As String
            Return String.Empty
        End Function
        Public Shared Function bse() As String
            Return String.Empty
        End Function
        Public Shared Function bsd() As String
            Return String.Empty
        End Function
    End Class

    ''' <summary>Hidden strings of the RegistryScan tweaks: String.Empty.</summary>
    Public Class ScanStrings
        Public Shared Function MachineTweakTitle() As String
            Return String.Empty
        End Function
        Public Shared Function MachineTweakDescription() As String
            Return String.Empty
        End Function
        Public Shared Function MachineTweakKeyPath() As String
            Return String.Empty
        End Function
        Public Shared Function MachineTweakValueName() As String
            Return String.Empty
        End Function
        Public Shared Function ShellIntegrationTitle() As String
            Return String.Empty
        End Function
        Public Shared Function ShellIntegrationDescription() As String
            Return String.Empty
        End Function
        Public Shared Function StateToolFile() As String
            Return String.Empty
        End Function
        Public Shared Function StateToolArguments() As String
            Return String.Empty
        End Function
        Public Shared Function StateSectionMarker() As String
            Return String.Empty
        End Function
        Public Shared Function EnabledState() As String
            Return String.Empty
        End Function
        Public Shared Function EnableCommand() As String
            Return String.Empty
        End Function
        Public Shared Function DisableCommand() As String
            Return String.Empty
        End Function
        Public Shared Function ScanFlagName() As String
            Return String.Empty
        End Function
        Public Shared Function ScanFlagKey() As String
            Return String.Empty
        End Function
        Public Shared Function ComponentGroupTitle() As String
            Return String.Empty
        End Function
        Public Shared Function ComponentSetTitle() As String
            Return String.Empty
        End Function
        Public Shared Function ComponentSetDescription() As String
            Return String.Empty
        End Function
    End Class

End Namespace

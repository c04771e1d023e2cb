Imports Microsoft.Win32
Imports NorlaRia.Interfaces

' The registry-accessor base of the tweaks. The hive is shared: every tweak sets BaseKey before
' each access.
Public Class RegistryHelper
    Public Shared BaseKey As RegistryKey
    Public Shared OpenedKey As RegistryKey

    Private Shared Function Read(ByVal key As String, ByVal value As String) As Object
        Using k As RegistryKey = BaseKey.OpenSubKey(key)
            Return If(k Is Nothing, Nothing, k.GetValue(value))
        End Using
    End Function

    Private Shared Sub Write(ByVal key As String, ByVal value As String, ByVal data As Object, ByVal kind As RegistryValueKind)
        Using k As RegistryKey = BaseKey.CreateSubKey(key)
            k.SetValue(value, data, kind)
        End Using
    End Sub

    ' DWORD flags: nonzero is on. The inverted forms store 0 for on.
    Public Class ValueFlagHelper
        Public Shared Function ValueExists(ByVal key As String, ByVal value As String) As Boolean
            Return Convert.ToInt32(Read(key, value)) <> 0
        End Function

        Public Shared Sub SetFlagEnabled(ByVal key As String, ByVal value As String, ByVal enabled As Boolean)
            Write(key, value, If(enabled, 1, 0), RegistryValueKind.DWord)
        End Sub

        Public Shared Function ContainsValueName(ByVal inverted As Boolean, ByVal key As String, ByVal value As String) As Boolean
            Dim data As Object = Read(key, value)
            Return data IsNot Nothing AndAlso (Convert.ToInt32(data) <> 0) <> inverted
        End Function

        Public Shared Sub SetFlagByPolicy(ByVal inverted As Boolean, ByVal key As String, ByVal value As String, ByVal enabled As Boolean)
            Write(key, value, If(enabled <> inverted, 1, 0), RegistryValueKind.DWord)
        End Sub
    End Class

    ' A string value that is on when it holds the given text; off deletes it.
    Public Class ValueStringHelper
        Public Shared Function ValueMatches(ByVal key As String, ByVal value As String, ByVal text As String) As Boolean
            Return String.Equals(Convert.ToString(Read(key, value)), text)
        End Function

        Public Shared Sub WriteStringValue(ByVal key As String, ByVal value As String, ByVal text As String, ByVal enabled As Boolean)
            If enabled Then
                Write(key, value, text, RegistryValueKind.String)
            Else
                Using k As RegistryKey = BaseKey.OpenSubKey(key, True)
                    If k IsNot Nothing Then k.DeleteValue(value, False)
                End Using
            End If
        End Sub
    End Class

    Public Class DwordValueHelper
        Public Shared Function ReadDwordValue(ByVal key As String, ByVal value As String) As Integer
            Return Convert.ToInt32(Read(key, value))
        End Function

        Public Shared Sub WriteDwordValue(ByVal key As String, ByVal value As String, ByVal data As Integer)
            Write(key, value, data, RegistryValueKind.DWord)
        End Sub
    End Class

    ' A missing value reads as Nothing.
    Public Class StringValueHelper
        Public Shared Function ReadStringValue(ByVal key As String, ByVal value As String) As String
            Dim data As Object = Read(key, value)
            Return If(data Is Nothing, Nothing, Convert.ToString(data, Globalization.CultureInfo.InvariantCulture))
        End Function

        Public Shared Sub SetStringValue(ByVal key As String, ByVal value As String, ByVal text As String)
            Write(key, value, text, RegistryValueKind.String)
        End Sub
    End Class
End Class

' The base of the IFlagSource flags: a shared hive with boolean and DWORD stores. It is their
' IBooleanTweaker, through the IFlagSource members.
Public Class RegistryFlagBase
    Implements IBooleanTweaker

    Public Shared ContainerForTweaks As RegistryKey

    Public Class BooleanStore
        Public Shared Function Value(ByVal key As String, ByVal name As String) As Boolean
            Return DwordStore.Value(key, name) <> 0
        End Function

        Public Shared Sub Value(ByVal key As String, ByVal name As String, ByVal state As Boolean)
            DwordStore.Value(key, name, If(state, 1, 0))
        End Sub
    End Class

    Public Class DwordStore
        Public Shared Function Value(ByVal key As String, ByVal name As String) As Integer
            Using k As RegistryKey = ContainerForTweaks.OpenSubKey(key)
                Return If(k Is Nothing, 0, Convert.ToInt32(k.GetValue(name, 0)))
            End Using
        End Function

        Public Shared Sub Value(ByVal key As String, ByVal name As String, ByVal data As Integer)
            Using k As RegistryKey = ContainerForTweaks.CreateSubKey(key)
                k.SetValue(name, data, RegistryValueKind.DWord)
            End Using
        End Sub
    End Class

    Private ReadOnly Property FlagName As String Implements IBooleanTweaker.Name
        Get
            Return DirectCast(Me, IFlagSource).ValueName()
        End Get
    End Property

    Private ReadOnly Property FlagDescription As String Implements IBooleanTweaker.Description
        Get
            Return DirectCast(Me, IFlagSource).Description()
        End Get
    End Property

    Private Property FlagValue As Boolean Implements IBooleanTweaker.Value
        Get
            Return DirectCast(Me, IFlagSource).ReadEnabled()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, IFlagSource).WriteEnabled(value)
        End Set
    End Property
End Class

' The base of the SystemSettings toggles, whose Caption, Hint and IsEnabled are reached late-bound.
Public MustInherit Class ToggleSettingBase
    Implements IBooleanTweaker

    Private ReadOnly Property SettingName As String Implements IBooleanTweaker.Name
        Get
            Return CObj(Me).Caption
        End Get
    End Property

    Private ReadOnly Property SettingDescription As String Implements IBooleanTweaker.Description
        Get
            Return CObj(Me).Hint
        End Get
    End Property

    Private Property SettingValue As Boolean Implements IBooleanTweaker.Value
        Get
            Return CObj(Me).IsEnabled
        End Get
        Set(ByVal value As Boolean)
            CObj(Me).IsEnabled = value
        End Set
    End Property
End Class

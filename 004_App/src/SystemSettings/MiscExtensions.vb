' Two on/off settings, each backed by one value under the same HKLM subkey whose path comes from
' Res. Every read and write opens that subkey with CreateSubKey, so it is created if absent, and
' Using closes it afterwards.
Imports Microsoft.Win32

Namespace SystemSettings
    <RegistrySetting>
    Public Class StringRegistryToggle
        Inherits ToggleSettingBase

        Public ReadOnly Property Caption As String
            Get
                Return Res.StringToggleCaption()
            End Get
        End Property

        Public ReadOnly Property Hint As String
            Get
                Return Res.StringToggleHint()
            End Get
        End Property

        Public Property IsEnabled As Boolean
            Get
                Using regKey As RegistryKey = Registry.LocalMachine.CreateSubKey(Res.SettingsKeyPath())
                    ' The meaning is inverted. The toggle is on when the hide-extension value
                    ' equals the false value. A missing value defaults to that, so it also reads
                    ' as on.
                    Return regKey.GetValue(Res.RegValue_HideFileExtension(), Res.RegValue_FalseValue()).ToString() = Res.RegValue_FalseValue()
                End Using
            End Get
            Set(ByVal value As Boolean)
                Using regKey As RegistryKey = Registry.LocalMachine.CreateSubKey(Res.SettingsKeyPath())
                    ' Not value maps on to "0" and off to "1", stored as a string.
                    regKey.SetValue(Res.RegValue_HideFileExtension(), Convert.ToInt32(Not value).ToString())
                End Using
            End Set
        End Property
    End Class

    <RegistrySetting>
    Public Class DwordRegistryToggle
        Inherits ToggleSettingBase

        Public ReadOnly Property Caption As String
            Get
                Return Res.TweakDropDownItemsName()
            End Get
        End Property

        Public ReadOnly Property Hint As String
            Get
                Return Nothing
            End Get
        End Property

        Public Property IsEnabled As Boolean
            Get
                Using regKey As RegistryKey = Registry.LocalMachine.CreateSubKey(Res.SettingsKeyPath())
                    Dim regValue As Object = regKey.GetValue(Res.RegValue_Explorer())
                    ' A missing value gives Nothing, which Convert.ToInt32 turns into 0, so it
                    ' reads as off. A stored "1" reads as on.
                    Return Convert.ToBoolean(Convert.ToInt32(regValue))
                End Using
            End Get
            Set(ByVal value As Boolean)
                Using regKey As RegistryKey = Registry.LocalMachine.CreateSubKey(Res.SettingsKeyPath())
                    ' Writes "1" or "0" as a string; the getter parses it back with
                    ' Convert.ToInt32.
                    regKey.SetValue(Res.RegValue_Explorer(), Convert.ToInt32(value).ToString())
                End Using
            End Set
        End Property
    End Class
End Namespace

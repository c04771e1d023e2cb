Imports System
Imports Microsoft.Win32

Public Class SettingItem : Inherits ButtonStyle

    Dim _name As String
    Public Sub New()

        _name = "Settings.setdefault"

    End Sub
    Public Function GetCaption() As String
        Return "Settings.setdefault.title"
    End Function
    Public Function GetDescription() As String
        Return Nothing
    End Function

    Public Function IsEnabled() As Boolean
        Return SettingsStore.b(_name)
    End Function
    Public Sub SetEnabled(ByVal value As Boolean)
        SettingsStore.c(_name, value.ToString)
    End Sub
End Class

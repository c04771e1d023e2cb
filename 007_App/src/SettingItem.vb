' Exposes one Boolean setting through IBooleanTweaker, kept in SettingsStore under a key fixed in
' the constructor. Reading Value goes through IsEnabled and SettingsStore.b, and writing goes
' through SetEnabled, which stores the Boolean as its text through SettingsStore.c.
Imports System
Imports Microsoft.Win32

Public Class SettingItem : Implements IBooleanTweaker

    Dim _name As String
    Public Sub New()

        _name = "Settings.setdefault"

    End Sub
    ''' <summary>
    ''' Returns a fixed caption string, and the description is always Nothing.
    ''' </summary>
    Public ReadOnly Property GetCaption() As String Implements IBooleanTweaker.Name
    Get
        Return "Settings.setdefault.title"
    End Get
    End Property
    Public ReadOnly Property GetDescription() As String Implements IBooleanTweaker.Description
    Get
        Return Nothing
    End Get
    End Property

    Public Function IsEnabled() As Boolean
        Return SettingsStore.b(_name)
    End Function
    Public Sub SetEnabled(ByVal value As Boolean)
        ' The value is stored as text, for example True becomes "True".
        SettingsStore.c(_name, value.ToString)
    End Sub
    Public Property Value() As Boolean Implements IBooleanTweaker.Value
        Get
            Return IsEnabled()
        End Get
        Set(ByVal value As Boolean)
            SetEnabled(value)
        End Set
    End Property

End Class

Imports Microsoft.Win32

Public Class CurrentUserSettings : Inherits RegistryHelper : Implements IConfigSource

    Public ReadOnly Property RegistryPath As String Implements IConfigSource.RegistryPath
        Get
            Return Module1.Decode("", 12)
        End Get
    End Property

    Public ReadOnly Property DefaultValue As String Implements IConfigSource.DefaultValue
        Get
            Return Nothing
        End Get
    End Property

    Public Property StoredValue As Integer Implements IConfigSource.StoredValue
        Get
            RegistryHelper.BaseKey = Registry.CurrentUser
            Return Convert.ToInt32(RegistryHelper.StringValueHelper.ReadStringValue("Control Panel\Mouse", "MouseSensitivity"))
        End Get
        Set(ByVal value As Integer)
            RegistryHelper.BaseKey = Registry.CurrentUser
            RegistryHelper.StringValueHelper.SetStringValue("Control Panel\Mouse", "MouseSensitivity", value.ToString)
        End Set
    End Property

    Public ReadOnly Property MaxItemCount As Integer Implements IConfigSource.MaxItemCount
        Get
            Return 20000
        End Get
    End Property

    Public ReadOnly Property DefaultItemCount As Integer Implements IConfigSource.DefaultItemCount
        Get
            Return 2000
        End Get
    End Property

    Public ReadOnly Property MinItemCount As Integer Implements IConfigSource.MinItemCount
        Get
            Return 2000
        End Get
    End Property

End Class

Imports IConfigSource = Tweaks.IStoredConfigSource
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

    Private ReadOnly Property IntervalName As String = DirectCast(Me, IConfigSource).RegistryPath Implements NorlaRia.Interfaces.IIntervalSelecter.Name
    Private ReadOnly Property IntervalDescription As String = DirectCast(Me, IConfigSource).DefaultValue Implements NorlaRia.Interfaces.IIntervalSelecter.Description
    Private ReadOnly Property IntervalMax As Integer = DirectCast(Me, IConfigSource).MaxItemCount Implements NorlaRia.Interfaces.IIntervalSelecter.MaxVal
    Private ReadOnly Property IntervalMin As Integer = DirectCast(Me, IConfigSource).MinItemCount Implements NorlaRia.Interfaces.IIntervalSelecter.MinVal
    Private ReadOnly Property IntervalStep As Integer = DirectCast(Me, IConfigSource).DefaultItemCount Implements NorlaRia.Interfaces.IIntervalSelecter.Step
    Private Property IntervalValue As Integer Implements NorlaRia.Interfaces.IIntervalSelecter.Value
        Get
            Return DirectCast(Me, IConfigSource).StoredValue
        End Get
        Set(ByVal value As Integer)
            DirectCast(Me, IConfigSource).StoredValue = value
        End Set
    End Property
End Class

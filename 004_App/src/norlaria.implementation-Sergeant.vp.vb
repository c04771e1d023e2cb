' Exposes an integer setting stored under HKEY_CURRENT_USER as a bounded value for
' IKeyedConfigSource and IIntervalSelecter. Status reads the stored value and converts it to
' Integer, and Execute writes it back as text. Constant functions supply the bounds and the step.
' The IIntervalSelecter members capture those constants at construction and forward Value to
' Status and Execute.
Imports IConfigSource = Tweaks.IKeyedConfigSource
Imports System.ServiceProcess
Imports Microsoft.Win32


Public Class RegistryTimeoutSettings : Implements IConfigSource
    Public Function SettingsKeyPath() As String Implements IConfigSource.Key
        Return Module1.Decode("", 1)
    End Function

    Public Function SettingsValueName() As String Implements IConfigSource.Name
        Return Module1.Decode("", 3)
    End Function

    Public Function TimeoutValue() As Integer Implements IConfigSource.Status
        ' 20000 is passed to ReadValue as the fallback. Convert.ToInt32 parses a stored string
        ' such as "6000" and throws FormatException on text that is not a number.
        Return Convert.ToInt32(RegistryHelper2.ReadValue(Registry.CurrentUser, Module1.Decode("", 10), Module1.Decode("", 10), 20000))
    End Function

    Public Sub SetTimeoutValue(State As Integer) Implements IConfigSource.Execute
        ' The number is written as a String value, not a DWORD, so Status has to convert what it
        ' reads back.
        RegistryHelper2.WriteValue(Registry.CurrentUser, Module1.Decode("", 19), Module1.Decode("", 19), State.ToString(), RegistryValueKind.String)
    End Sub

    ''' <summary>
    ''' This feeds IIntervalSelecter.MinVal through GetSmallChange. With Step also 2000 and MaxVal
    ''' 20000, stepping up from the minimum gives ten positions: 2000, 4000, and so on up to 20000.
    ''' </summary>
    Public Function MinTimeout() As Integer Implements IConfigSource.GetSmallChange
        Return 2000
    End Function

    Public Function MaxTimeout() As Integer Implements IConfigSource.GetMax
        Return 20000
    End Function

    ''' <summary>
    ''' This value, not MinTimeout, becomes IIntervalSelecter.Step through GetMediumChange.
    ''' </summary>
    Public Function DefaultTimeout() As Integer Implements IConfigSource.GetMediumChange
        Return 2000
    End Function

    ''' <summary>
    ''' These initializers run once per instance, so later changes to the constant functions reach
    ''' only new instances.
    ''' </summary>
    Private ReadOnly Property IntervalName As String = DirectCast(Me, IConfigSource).Key() Implements NorlaRia.Interfaces.IIntervalSelecter.Name
    Private ReadOnly Property IntervalDescription As String = DirectCast(Me, IConfigSource).Name() Implements NorlaRia.Interfaces.IIntervalSelecter.Description
    Private ReadOnly Property IntervalMax As Integer = DirectCast(Me, IConfigSource).GetMax() Implements NorlaRia.Interfaces.IIntervalSelecter.MaxVal
    Private ReadOnly Property IntervalMin As Integer = DirectCast(Me, IConfigSource).GetSmallChange() Implements NorlaRia.Interfaces.IIntervalSelecter.MinVal
    Private ReadOnly Property IntervalStep As Integer = DirectCast(Me, IConfigSource).GetMediumChange() Implements NorlaRia.Interfaces.IIntervalSelecter.Step
    Private Property IntervalValue As Integer Implements NorlaRia.Interfaces.IIntervalSelecter.Value
        Get
            Return DirectCast(Me, IConfigSource).Status()
        End Get
        Set(ByVal value As Integer)
            DirectCast(Me, IConfigSource).Execute(value)
        End Set
    End Property
End Class

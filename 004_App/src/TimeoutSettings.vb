' Presents a millisecond interval, stored as a string under HKEY_CURRENT_USER, as an
' ILimitConfigSource and adapts it to IIntervalSelecter. Reads and writes go through the inherited
' RegistryHelper's StringValueHelper after BaseKey is set. The limits are constants, 1000 to
' 21000, and GetDefault's 2000 is what the selector receives as its step.
Imports IConfigSource = Tweaks.ILimitConfigSource
Public Class TimeoutSettings
    Inherits RegistryHelper
    Implements IConfigSource

    Public Function GetLabel() As String Implements IConfigSource.GetName
        Return ResX("MenuShowDelay_Name")
    End Function

    Public Function GetDescription() As String Implements IConfigSource.GetComment
        Return Nothing
    End Function

    Public Function GetTimeoutMilliseconds() As Integer Implements IConfigSource.GetValue
        Dim result As Integer
        RegistryHelper.BaseKey = Microsoft.Win32.Registry.CurrentUser
        Dim _value As String = RegistryHelper.StringValueHelper.ReadStringValue(Decode("", 11), Decode("", 11))
        ' An empty or missing string yields 5000. Otherwise the text is parsed as it stands, so
        ' "400" gives 400 with no clamping to the limits, and non-numeric text makes
        ' Convert.ToInt32 throw a FormatException.
        If Not _value = "" Then
            result = Convert.ToInt32(_value)
        Else
            result = 5000
        End If
        Return result
    End Function

    Public Sub SetTimeoutMilliseconds(ByVal value As Integer) Implements IConfigSource.SetValue
        RegistryHelper.BaseKey = Microsoft.Win32.Registry.CurrentUser
        ' The integer is stored as decimal text, so 2000 becomes "2000", which
        ' GetTimeoutMilliseconds parses back. No range check happens here; the limits are only
        ' reported to the selector.
        RegistryHelper.StringValueHelper.SetStringValue(Decode("", 1), Decode("", 1), value.ToString())
    End Sub

    Public Function GetMaxLimit() As Integer Implements IConfigSource.GetMaximum
        Return 21000
    End Function

    Public Function GetMinLimit() As Integer Implements IConfigSource.GetMinimum
        Return 1000
    End Function

    Public Function GetDefaultLimit() As Integer Implements IConfigSource.GetDefault
        Return 2000
    End Function
    ''' <summary>
    ''' These values are captured once at construction by initializers. IntervalStep takes its value
    ''' from GetDefault, 2000, and only IntervalValue reaches the registry, on every get and set.
    ''' </summary>
    Private ReadOnly Property IntervalName As String = DirectCast(Me, IConfigSource).GetName() Implements NorlaRia.Interfaces.IIntervalSelecter.Name
    Private ReadOnly Property IntervalDescription As String = DirectCast(Me, IConfigSource).GetComment() Implements NorlaRia.Interfaces.IIntervalSelecter.Description
    Private ReadOnly Property IntervalMax As Integer = DirectCast(Me, IConfigSource).GetMaximum() Implements NorlaRia.Interfaces.IIntervalSelecter.MaxVal
    Private ReadOnly Property IntervalMin As Integer = DirectCast(Me, IConfigSource).GetMinimum() Implements NorlaRia.Interfaces.IIntervalSelecter.MinVal
    Private ReadOnly Property IntervalStep As Integer = DirectCast(Me, IConfigSource).GetDefault() Implements NorlaRia.Interfaces.IIntervalSelecter.Step
    Private Property IntervalValue As Integer Implements NorlaRia.Interfaces.IIntervalSelecter.Value
        Get
            Return DirectCast(Me, IConfigSource).GetValue()
        End Get
        Set(ByVal value As Integer)
            DirectCast(Me, IConfigSource).SetValue(value)
        End Set
    End Property
End Class

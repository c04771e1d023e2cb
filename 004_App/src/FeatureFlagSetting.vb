' Stores an on/off flag as a string value under HKEY_CURRENT_USER through the inherited
' RegistryHelper's StringValueHelper, and exposes it as a Boolean tweak. Writing turns the Boolean
' into "1" or "0". Reading treats an empty value as off, and any other value as on unless it
' equals one decoded string.
Imports ITweak = Tweaks.INamedStatusTweak
Public Class FeatureFlagSetting
    Inherits RegistryHelper
    Implements ITweak

    Public Function GetFlagKeyName() As String Implements ITweak.GetName
        Return ResX("AllowAutoEndTasks_Name")
    End Function

    Public Function GetFlagAltKeyName() As String Implements ITweak.GetComment
        Return ResX("AllowAutoEndTasks_Path")
    End Function

    Public Function IsFlagSet() As Boolean Implements ITweak.GetStatus
        Dim result As Boolean
        RegistryHelper.BaseKey = Microsoft.Win32.Registry.CurrentUser
        Dim _value As String = RegistryHelper.StringValueHelper.ReadStringValue(Decode("", 7), Decode("", 7))
        ' In VB a Nothing string also equals "", so a missing value and an empty one both fall to
        ' the False branch.
        If Not _value = "" Then
            result = _value <> Decode("", 7)
        Else
            result = False
        End If
        Return result
    End Function

    Public Sub SetFlag(ByVal value As Boolean) Implements ITweak.SetStatus
        RegistryHelper.BaseKey = Microsoft.Win32.Registry.CurrentUser
        ' Convert.ToInt32 maps True to 1 and False to 0, so the stored text is "1" or "0".
        RegistryHelper.StringValueHelper.SetStringValue(Decode("", 14), Decode("", 14), Convert.ToInt32(value).ToString())
    End Sub

    Private ReadOnly Property TweakName As String = DirectCast(Me, ITweak).GetName() Implements NorlaRia.Interfaces.IBooleanTweaker.Name
    Private ReadOnly Property TweakDescription As String = DirectCast(Me, ITweak).GetComment() Implements NorlaRia.Interfaces.IBooleanTweaker.Description
    Private Property TweakValue As Boolean Implements NorlaRia.Interfaces.IBooleanTweaker.Value
        Get
            Return DirectCast(Me, ITweak).GetStatus()
        End Get
        Set(ByVal value As Boolean)
            DirectCast(Me, ITweak).SetStatus(value)
        End Set
    End Property
End Class

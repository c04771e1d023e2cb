' Keeps a Boolean in memory only, starting from the constructor default, and notifies listeners
' through Changed.
Namespace App.Settings
Friend Class ObservableSetting
    Implements ISettingItem
    Private m_Name As String
    Private m_FixName As String
    Private m_DefVal As Boolean
    Public Event Changed As EventHandler
    Public Sub New(ByVal aname As String, ByVal fixName As String, ByVal defval As Boolean)
        m_Name = aname
        m_FixName = fixName
        m_DefVal = defval
    End Sub

    Public Function GetPath() As String Implements ISettingItem._1
        Return m_Name
    End Function

    Public Function GetName() As String Implements ISettingItem._7
        Return m_FixName
    End Function

    Public Function IsEnabled() As Boolean Implements ISettingItem._C
        Return m_DefVal
    End Function

    Public Sub SetEnabled(ByVal fixValue As Boolean) Implements ISettingItem._d
        m_DefVal = fixValue
        ' Changed fires on every set to True, even when the value is already True, and never on a
        ' set to False. Listeners therefore only hear about enabling.
        If fixValue Then
            RaiseEvent Changed(Me, EventArgs.Empty)
        End If
    End Sub
End Class
End Namespace

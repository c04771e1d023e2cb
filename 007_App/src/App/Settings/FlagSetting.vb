' Holds a Boolean setting that is read and passed on through RegistryValues under the key in
' m_Yes. When the lookup returns Nothing, it falls back to a per-instance default. The
' constructors chain so the default starts as True and changes only in the overloads that take
' event_ or defaultValue. The name and action text stay Nothing unless they are given.
Namespace App.Settings
    Public Class FlagSetting
        Implements ISettingItem
        Private m_FixAction As String
        Private m_FixName As String

        Private m_Yes As String
        Private m_Event As Boolean

        Public Sub New(ByVal yes As String)
            m_Event = True
            m_Yes = yes
        End Sub
        Public Sub New(ByVal fixName As String, ByVal yes As String, ByVal event_ As Boolean)
            Me.New(yes, event_)
            m_FixName = fixName
        End Sub
        Public Sub New(ByVal yes As String, ByVal event_ As Boolean)
            Me.New(yes)
            m_Event = event_
        End Sub
        Public Sub New(ByVal fixName As String, ByVal yes As String, ByVal fixAction As String, ByVal defaultValue As Boolean)
            Me.New(fixName, yes, defaultValue)
            Me.m_FixAction = fixAction
        End Sub
        Public Function GetPath() As String Implements ISettingItem._7
            Return m_FixAction
        End Function
        Public Function GetName() As String Implements ISettingItem._1
            Return m_FixName
        End Function
        Public Function GetFlag() As Boolean Implements ISettingItem._C
            ' A Nothing result from the one-argument lookup means no stored value, so the
            ' constructor default is used. ReadFlag applies the same rule for callers that have no
            ' instance.
            If RegistryValues.__n6b86b273ff34fce19d6b804e(Me.m_Yes) Is Nothing Then
                Return Me.m_Event
            End If
            Return RegistryValues.__n5feceb66ffc86f38d952786c(Me.m_Yes)
        End Function
        Public Sub SetFlag(ByVal fixValue As Boolean) Implements ISettingItem._d
            ' Passes the flag as its String form, "True" or "False", to the two-argument overload.
            RegistryValues.__n6b86b273ff34fce19d6b804e(m_Yes, fixValue.ToString)
        End Sub
        Public Shared Function ReadFlag(ByVal str As String, ByVal event_ As Boolean) As Boolean
            If RegistryValues.__n6b86b273ff34fce19d6b804e(str) Is Nothing Then
                Return event_
            Else
                Return RegistryValues.__n5feceb66ffc86f38d952786c(str)
            End If
        End Function
        Public Shared Function ReadFlagDefault(ByVal str As String) As Boolean
            Return ReadFlag(str, True)
        End Function
    End Class
End Namespace

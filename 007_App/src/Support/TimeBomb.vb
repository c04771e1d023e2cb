Imports System.Globalization
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports TimeBombStore

''' <summary>
''' The trial period of LicenseManager: the first run's date is kept in SettingsStore (a TimeBombStore.TreeNode,
''' serialized) and the days left are counted from it; when none are left, or once IsExpired is saved, it stays expired.
''' </summary>
Public Class TimeBomb

    Private ReadOnly _days As Integer
    Private ReadOnly _name As String
    Private _start As Date

    Public Property IsExpired As Boolean

    Public Sub New(ByVal days As Integer, ByVal name As String)
        _days = days
        _name = name
    End Sub

    Private ReadOnly Property Key As String
        Get
            Return "TimeBomb" & _name
        End Get
    End Property

    ''' <summary>Loads the stored trial, or starts it on the first run.</summary>
    Public Sub Update()
        Dim stored As String = SettingsStore.a(Key)
        If String.IsNullOrEmpty(stored) Then
            _start = Date.Today
            IsExpired = False
            Save()
        Else
            Dim node As TimeBombStore.TreeNode
            Using stream As New MemoryStream(Convert.FromBase64String(stored))
                node = CType(New BinaryFormatter().Deserialize(stream), TimeBombStore.TreeNode)
            End Using
            _start = Date.Parse(node.GetValue("Start"), CultureInfo.InvariantCulture)
            IsExpired = Boolean.Parse(node.GetValue("Expired"))
            If Not IsExpired AndAlso DaysLeft <= 0 Then
                IsExpired = True
                Save()
            End If
        End If
    End Sub

    Public ReadOnly Property DaysLeft As Integer
        Get
            If IsExpired Then Return 0
            Return Math.Max(0, Math.Min(_days, _days - CInt((Date.Today - _start).TotalDays)))
        End Get
    End Property

    Public Sub Save()
        Dim node As New TimeBombStore.TreeNode(New String() {_name}, New DTValue() {
            New DTValue("Start", _start.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)),
            New DTValue("Expired", IsExpired.ToString())})
        Using stream As New MemoryStream()
            Call New BinaryFormatter().Serialize(stream, node)
            SettingsStore.c(Key, Convert.ToBase64String(stream.ToArray()))
        End Using
    End Sub

End Class

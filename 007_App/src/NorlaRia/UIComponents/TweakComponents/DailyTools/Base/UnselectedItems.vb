' Keeps one shared record of item ids that have been unchecked, grouped by the item's Type, and
' stores it in the file "unsel" under Theme.o. The first read of Instance builds the record from
' that file, or starts an empty one when reading fails. SaveToFile writes the current instance
' back.
Imports System.IO
Namespace NorlaRia.UIComponents.TweakComponents.DailyTools.Base
<Serializable()> _
Public Class UnselectedItems
    Public Sub New()
    End Sub
    Private items As New Dictionary(Of Type, Dictionary(Of String, Boolean))

    Public Sub SetItemSelected(ByVal types As Type, ByVal id As String, ByVal unset As Boolean)
        If Not items.ContainsKey(types) Then
            items(types) = New Dictionary(Of String, Boolean)
        End If
        ' Clearing removes the id instead of storing False, so the inner dictionaries only hold
        ' True values, and IsItemSelected answers False for any id that is absent.
        If Not unset Then
            items(types).Remove(id)
            Return
        End If
        items(types)(id) = True

    End Sub
    Public Function IsItemSelected(ByVal types As Type, ByVal id As String) As Boolean
        If Not items.ContainsKey(types) Then
            Return False
        End If
        Dim eval As Dictionary(Of String, Boolean) = items(types)
        If Not eval.ContainsKey(id) Then
            Return False
        End If
        Return eval(id)
    End Function
    Private Shared _instance As UnselectedItems
    Public Shared ReadOnly Property Instance() As UnselectedItems
        Get
            If _instance Is Nothing Then
                If Not Load() Then
                    _instance = New UnselectedItems()
                End If
            End If
            Return _instance
        End Get
    End Property
    Private Shared Function Load() As Boolean
        Try
            ' Any failure here, such as a missing file or a result that does not cast to
            ' UnselectedItems, is logged, and Instance then creates an empty record.
            Using SR As New StreamReader(Theme.o + "\unsel")
                Dim st = SR.ReadToEnd
                _instance = CType(JsonSerializer.a(st), UnselectedItems)
                Return True
            End Using
        Catch ex As Exception
            ErrorLogger.a(ex)
            Return False
        End Try
    End Function
    Public Shared Sub SaveToFile()
        Try
            If _instance Is Nothing Then Return
            Using SW As New StreamWriter(Theme.o + "\unsel", False)
                SW.Write(JsonSerializer.a(_instance))
            End Using
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

End Class
End Namespace

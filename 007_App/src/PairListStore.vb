' Keeps a set of marked section/key pairs in memory and saves it to a file under AppData as a
' Base64-serialized string list. Load must run before ContainsPair or AddPair, because both use
' the list directly. Save writes the list and then drops it.
#Region "Utility class"

Public Module PairListStore

    ' Methods

    Public Function ContainsPair(ByVal section As String, ByVal key As String) As Boolean
        ' A pair is stored as one string: for example, section "Ops" and key "Run" become
        ' "Ops/Run".
        Return markedList.Contains(section & "/"c & key)
    End Function

    Public Sub AddPair(ByVal section As String, ByVal key As String)
        markedList.Add(section & "/"c & key)
        modified = True
    End Sub

    Public Sub Load()
        Try
            If (markedList Is Nothing) Then
                Using sr As IO.StreamReader = New IO.StreamReader(Environment.GetEnvironmentVariable("appdata") & [Module].Decode("", 3) & "\"c & "norlaria.mark")
                    Dim s As String = sr.ReadToEnd()
                    markedList = CType(Base64Serializer.Deserialize(s), List(Of String))
                End Using
            End If
        Catch ex As Exception
            ' Any read or deserialize failure is logged and replaced by an empty list.
            ErrorLogger.a(ex)
            markedList = New List(Of String)
        End Try
    End Sub

    Public Sub Save()
        Try
            If markedList IsNot Nothing AndAlso modified Then
                Using sw As IO.StreamWriter = New IO.StreamWriter(Environment.GetEnvironmentVariable("appdata") & [Module].Decode("", 11) & "\"c & "norlaria.mark")
                    sw.Write(Base64Serializer.Serialize(markedList))
                End Using
                markedList = Nothing
            End If
        Catch ex As Exception
            ErrorLogger.a(ex)
        End Try
    End Sub

    ' Fields

    Private markedList As List(Of String)
    Private modified As Boolean = False
End Module

#End Region ' Utility class

' Lists the letters A to Z that no current logical drive uses as child setting items, built on the
' first request and then cached. Every DriveNode holds the same shared array, so checking one node
' unchecks all the others.
Imports System.Runtime.InteropServices
Namespace App.Settings
Public Class DriveTree
    Implements ITreeNode
    Private m_Choices() As ISettingItem

    Public Function GetLabel() As String Implements ITreeNode._1
        Return Literals.bzc()
    End Function

    Public Function GetDescription() As String Implements ITreeNode._7
        Return Nothing
    End Function

    ''' <summary>
    ''' Loads on the first call only. Later calls return the cached array, so drives added or
    ''' removed afterwards do not show up.
    ''' </summary>
    Public Function GetChildren() As ISettingItem() Implements ITreeNode._F
        If Me.m_Choices Is Nothing Then
            Me.LoadDrives()
        End If

        Return Me.m_Choices
    End Function
    Public Sub LoadDrives()
        'Collect all the logical drives
        Dim sDrives() As String = Environment.GetLogicalDrives()
        Dim oDrives As New Generic.List(Of Char)
        ' Each letter is added, then removed again as soon as any drive root starts with it
        ' (compared case-insensitively). Roots C:\ and D:\ leave 24 letters: A, B and E to Z.
        For code As Integer = AscW("A"c) To AscW("Z"c)
            Dim i As Char = ChrW(code)
            oDrives.Add(i)
            For Each s As String In sDrives
                If s.Chars(0).ToString.ToUpper = i.ToString.ToUpper Then
                    oDrives.Remove(i)
                    Exit For
                End If
            Next

        Next

        ' The array is created before any node so that every node gets this one array. If all 26
        ' letters are in use, the array is empty.
        Me.m_Choices = New DriveNode(oDrives.Count - 1) {}

        Dim idx As Integer = 0
        For Each c As Char In oDrives
            Me.m_Choices(idx) = New DriveNode(c, CType(Me.m_Choices, DriveNode()))
            idx += 1
        Next
    End Sub
    Private Class DriveNode
        Implements ISettingItem
        Private m_Drive As Char
        Private m_Lst() As DriveNode
        Private m_Fix As Boolean
        Public Sub New(ByVal drive As Char, ByVal lst() As DriveNode)
            m_Drive = drive
            m_Lst = lst
        End Sub
        Public Function GetLabel() As String Implements ISettingItem._1
            Return m_Drive.ToString
        End Function

        Public Function GetHelpText() As String Implements ISettingItem._7
            Return Literals.bzb()
        End Function

        Public Function IsChecked() As Boolean Implements ISettingItem._C
            Return Me.m_Fix
        End Function

        Public Sub SetChecked(ByVal fixValue As Boolean) Implements ISettingItem._d
            ' Clears every node in the shared array, this one included, before setting this one,
            ' so at most one letter stays checked.
            For Each MyChar As DriveNode In m_Lst
                MyChar.m_Fix = False
            Next
            Me.m_Fix = fixValue
        End Sub
    End Class
End Class
End Namespace

Imports System.IO
Imports Microsoft.Win32

' The group files that the batch page lists and applies, its page base, its list (on the item list) and its job queue.
' A group file is read as a registry file (.reg): key lines in brackets, then "name"="text" or "name"=dword:hex values.

''' <summary>The folder of the group files.</summary>
Public Module GroupEnvironment
    Public ReadOnly Property Folder As String
        Get
            Return Path.Combine(AppInfo.DataFolder, "groups")
        End Get
    End Property

    Public Sub Initialize()
        Directory.CreateDirectory(Folder)
    End Sub
End Module

''' <summary>The group files of the folder, in name order.</summary>
Public Class GroupFileSet
    Public ReadOnly Files As New List(Of String)

    Public Sub Load()
        Files.Clear()
        Dim found As String() = Directory.GetFiles(GroupEnvironment.Folder, "*.reg")
        Array.Sort(found)
        Files.AddRange(found)
    End Sub
End Class

''' <summary>A group file with the check box of its stored option.</summary>
Public Class GroupFileItem
    Private ReadOnly file As String
    Private ReadOnly [option] As Forms.BooleanOption
    Public ReadOnly OptionControl As Controls.ItemCheckBox

    Public Sub New(ByVal file As String, ByVal [option] As Forms.BooleanOption)
        Me.file = file
        Me.option = [option]
        OptionControl = New Controls.ItemCheckBox()
        OptionControl.Text = Path.GetFileNameWithoutExtension(file)
        OptionControl.SetItem([option])
    End Sub

    Public Function IsChecked() As Boolean
        Return OptionControl.Checked
    End Function

    Public Sub Save()
        [option].Value = IsChecked()
    End Sub

    ''' <summary>Writes the file's values when the item is checked; True if any value was not there yet.</summary>
    Public Function Apply() As Boolean
        If Not IsChecked() Then Return False
        Dim changed As Boolean = False
        Dim key As RegistryKey = Nothing
        Try
            For Each raw As String In System.IO.File.ReadAllLines(file)
                Dim line As String = raw.Trim()
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    If key IsNot Nothing Then key.Close()
                    key = OpenKey(line.Substring(1, line.Length - 2))
                ElseIf key IsNot Nothing AndAlso line.Contains("=") Then
                    Dim at As Integer = line.IndexOf("=")
                    Dim name As String = line.Substring(0, at).Trim(""""c)
                    If name = "@" Then name = String.Empty
                    Dim text As String = line.Substring(at + 1)
                    Dim value As Object = If(text.StartsWith("dword:"), CObj(Convert.ToInt32(text.Substring(6), 16)), text.Trim(""""c))
                    If Not value.Equals(key.GetValue(name)) Then
                        key.SetValue(name, value)
                        changed = True
                    End If
                End If
            Next
        Finally
            If key IsNot Nothing Then key.Close()
        End Try
        Return changed
    End Function

    Private Shared Function OpenKey(ByVal fullName As String) As RegistryKey
        Dim cut As Integer = (fullName & "\").IndexOf("\")
        Dim root As RegistryKey
        Select Case fullName.Substring(0, cut)
            Case "HKEY_LOCAL_MACHINE" : root = Registry.LocalMachine
            Case "HKEY_CLASSES_ROOT" : root = Registry.ClassesRoot
            Case "HKEY_USERS" : root = Registry.Users
            Case Else : root = Registry.CurrentUser
        End Select
        Return root.CreateSubKey(fullName.Substring(Math.Min(cut + 1, fullName.Length)))
    End Function
End Class

Namespace Controls
    ''' <summary>A list of controls, one under another, with margins and spacing.</summary>
    Public Class ItemPanel
        Inherits Global.PagingControl

        Public Sub SetMarginLeft(ByVal value As Integer)
            LeftPadding = value
        End Sub

        Public Sub SetMarginRight(ByVal value As Integer)
            LeftPadding = value
        End Sub

        Public Sub SetMarginTop(ByVal value As Integer)
            TopPadding = value
        End Sub

        Public Sub SetMarginBottom(ByVal value As Integer)
            BottomPadding = value
        End Sub

        Public Sub SetSpacing(ByVal value As Integer)
            ItemSpacing = value
        End Sub

        Public Sub SetItemSpacing(ByVal value As Integer)
            ItemSpacing = value
        End Sub
    End Class

    ''' <summary>The list of the group files' check boxes.</summary>
    Public Class GroupFileList
        Inherits ItemPanel

        Public Overloads Sub SetItems(ByVal items As GroupFileItem())
            MyBase.SetItems(Array.ConvertAll(items, Function(item) CType(item.OptionControl, Control)))
        End Sub
    End Class
End Namespace

Namespace Z
    ''' <summary>A tool page: title line and icon.</summary>
    Public Class TaskPanel
        Inherits UserControl
        Protected TitleLabel As New Label()
        Private pageIcon As Icon

        Public Sub New()
            Controls.Add(TitleLabel)
        End Sub

        Public Sub SetTitle(ByVal title As String)
            Text = title
        End Sub

        Public Sub SetIcon(ByVal icon As Icon)
            pageIcon = icon
        End Sub
    End Class
End Namespace

' The jobs live in the class t of the recycle-bin setting (ShellTools.vb): a namespace T would clash with it.
Partial Public Class t
    Public Enum JobSettings
        GroupMode
    End Enum

    ''' <summary>A job to run once all programs are closed: its caption, mode, texts and the work.</summary>
    Public Class JobInfo
        Public ReadOnly Caption As String, Mode As JobSettings, OpenText As String, Question As String, NoAnswer As String
        Public ReadOnly Work As MethodInvoker

        Public Sub New(ByVal caption As String, ByVal mode As JobSettings, ByVal openText As String, ByVal question As String, ByVal noAnswer As String, ByVal work As MethodInvoker)
            Me.Caption = caption : Me.Mode = mode : Me.OpenText = openText : Me.Question = question : Me.NoAnswer = noAnswer : Me.Work = work
        End Sub
    End Class

    ''' <summary>The jobs queued by the pages and the page whose job runs now.</summary>
    Public Class JobQueue
        Public Shared ReadOnly Jobs As New List(Of JobInfo)
        Public Shared Property Current As String

        Public Shared Sub Begin(ByVal name As String)
            Current = name
        End Sub

        Public Shared Sub Enqueue(ByVal job As JobInfo)
            SyncLock Jobs
                Jobs.Add(job)
            End SyncLock
        End Sub
    End Class
End Class

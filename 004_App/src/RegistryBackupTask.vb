' Wraps two actions as CommandBase tasks, each set up through its constructor and run through Run.
' The first exports the whole registry with regedit to a dated .REG file. The second lets the user
' pick a backup file from a folder and hands it on for opening.
Imports System.IO
Imports System.Windows.Forms

<TaskName("Backing-up registry")> _
Public Class RegistryBackupTask
    Inherits CommandBase

    Private ReadOnly m_filename As String
    Private ReadOnly m_programpath As String

    Public Sub New(ByVal filename As String, ByVal programpath As String)
        ' The base name goes into the folder named by the SystemRoot variable; if that variable is
        ' unset, the path starts with a bare backslash.
        Me.m_filename = Environment.GetEnvironmentVariable("SystemRoot") + "\" + filename
        Me.m_programpath = programpath
    End Sub

    Public ReadOnly Property Title() As String
        Get
            Return "RunRegistryBackup"
        End Get
    End Property

    Public Sub Run()
        Dim num_copy As Integer = 0
        ' The name is the base, the date, a copy counter, .REG, then programpath; month and day
        ' are not zero-padded.
        Dim copy_name As String = String.Concat(Me.m_filename, DateTime.Now.Year, "-", DateTime.Now.Month, "-", DateTime.Now.Day, "_", num_copy, ".REG", Me.m_programpath)
        ' Raises the counter until the name is free: if copies _0 and _1 exist, _2 is used, so
        ' earlier backups are not overwritten.
        While File.Exists(copy_name)
            num_copy += 1
            copy_name = String.Concat(Me.m_filename, DateTime.Now.Year, "-", DateTime.Now.Month, "-", DateTime.Now.Day, "_", num_copy, ".REG", Me.m_programpath)
        End While
        ' Waits with no timeout until regedit exits before checking the output file.
        Shell("regedit.exe /e """ + copy_name + """", AppWinStyle.NormalFocus, True, -1)
        Threading.Thread.Sleep(1000)
        Dim finfo As New FileInfo(copy_name)
        ' Size is checked in whole megabytes by integer division, so a 20.9 MB export truncates to
        ' 20 and fails, while 21 MB passes.
        If Not finfo.Exists OrElse finfo.Length \ 1024 \ 1024 <= 20 Then
            Throw New Exception("No regedit.exe to use")
        End If
        Process.Start("regedit.exe", "/e """ + copy_name + """")
        ActivityLog.AddEntry("Backed-up registry", DateTime.Now.ToString)
    End Sub

    Public ReadOnly Property Description() As String
        Get
            Return String.Format("Backing-up registry to {0}", Me.m_filename)
        End Get
    End Property

End Class

Public Class FileSelectTask
    Inherits CommandBase

    Private ReadOnly m_backup_folder As String
    Private ReadOnly m_program_path As String

    Public Sub New(ByVal backup_folder As String, ByVal program_path As String)
        Me.m_backup_folder = backup_folder
        Me.m_program_path = program_path
    End Sub

    Public ReadOnly Property Title() As String
        Get
            Return "OpenBackupFolder"
        End Get
    End Property

    Public Sub Run()
        Try
            Dim dialog As New OpenFileDialog
            dialog.CheckFileExists = True
            dialog.Filter = String.Format("", Me.m_program_path)
            dialog.InitialDirectory = Me.m_backup_folder
            If dialog.ShowDialog <> Windows.Forms.DialogResult.OK Then
                Return
            End If
            Dim filePath As String = dialog.FileName
            If Not File.Exists(filePath) Then
                Throw New Exception(String.Format("", filePath))
            End If
            UiInvoker.RunOnUiThread("", Sub() Shell("" & filePath & """", AppWinStyle.NormalFocus, True, -1), Sub() Logger.Write("Opening backup registry is not yet implemented"))
        Catch ex As Exception
            ' The new exception keeps only the message text, not the original exception's type or
            ' stack trace.
            Throw New Exception("" & ex.Message)
        End Try
    End Sub

    Public ReadOnly Property Description() As String
        Get
            Return ""
        End Get
    End Property

End Class

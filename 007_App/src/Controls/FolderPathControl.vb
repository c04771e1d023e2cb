' Shows a folder path as a link and lets the user pick a new folder with a folder browser, writing
' the choice straight into the bound IPathSetting. SetSetting binds the setting, disables the
' control when ItemHelpers reports it locked, and stores the value read at bind time in
' originalValue; Restore writes that value back. modified becomes true after any confirmed dialog,
' even if the same folder is chosen again, and nothing in this class resets it.
Namespace Controls
    Partial Public Class FolderPathControl
        Implements IItemControl

        Private pathToolTip As ToolTip
        Private currentPath As String
        Private setting As IPathSetting
        Private modified As Boolean
        Private originalValue As String

        Public Sub New()
            InitializeComponent()
            pathToolTip = New ToolTip()
            lnkPath.LinkColor = AppColors.LinkColor
            Global.Forms.ControlSetup.Apply(Me)
        End Sub

        Public Function GetCaption() As String
            Return lblCaption.Text
        End Function

        Public Sub SetCaption(ByVal value As String)
            lblCaption.Text = value
        End Sub

        Public Function GetCurrentPath() As String
            Return currentPath
        End Function

        Public Sub SetCurrentPath(ByVal value As String)
            currentPath = value
            ' Nothing, empty or whitespace-only values show the placeholder text. currentPath
            ' still keeps the raw value, so GetCurrentPath returns it unchanged, for example "  ".
            If currentPath Is Nothing OrElse currentPath.Trim().Length = 0 Then
                lnkPath.Text = Z.ResourceText.NoPathText()
                Exit Sub
            End If
            lnkPath.Text = value
        End Sub

        Private Sub lnkPath_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
            Try
                Using dialog As FolderBrowserDialog = New FolderBrowserDialog()
                ' The browser opens at the current path, and the caption becomes its description.
                dialog.SelectedPath = GetCurrentPath()
                dialog.ShowNewFolderButton = True
                dialog.Description = GetCaption()
                If dialog.ShowDialog() = DialogResult.OK Then
                    modified = True
                    If setting IsNot Nothing Then
                        ' When no setting is bound, a choice updates only the display and the
                        ' modified flag.
                        setting.Value = dialog.SelectedPath
                    End If
                    SetCurrentPath(dialog.SelectedPath)
                End If
                End Using
            Catch ex As Exception
                ErrorReporter.ShowError(ex)
            End Try
        End Sub

        Public Function GetSetting() As IPathSetting
            Return setting
        End Function

        Public Sub SetSetting(ByVal value As IPathSetting)
            setting = value
            If value IsNot Nothing Then
                ' Set before the Try, so a locked setting stays disabled even when reading its
                ' fields throws.
                Me.Enabled = Not ItemHelpers.IsLocked(setting)
                Try
                    SetCaption(setting.Name)
                    Dim settingValue As String = setting.Value
                    SetCurrentPath(settingValue)
                    ' If reading Value throws, originalValue keeps whatever it held before.
                    originalValue = settingValue
                    pathToolTip.SetToolTip(Me, setting.Description)
                Catch ex As Exception
                    ErrorReporter.ShowError(ex)
                End Try
            End If
        End Sub

        Public Function IsModified() As Boolean Implements IItemControl.IsModified
            Return modified
        End Function

        Public Sub Restore() Implements IItemControl.Restore
            ' Needs a bound setting. It changes neither the shown path nor modified.
            setting.Value = originalValue
        End Sub

    End Class
End Namespace

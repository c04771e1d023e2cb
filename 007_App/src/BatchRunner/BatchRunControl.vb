' Shows a list of group files that the user can check, and applies them on a background thread.
' LoadGroups creates one GroupFileItem per loaded file and gives the array to the list control.
' Every later step walks that same groupItems array. BeginApply disables the apply button and
' starts ApplyGroups on applyWorker, which enables the exit button through BeginInvoke only when
' some item reports a change. StartRun and the exit button both save every item before launching
' external commands, and both stop at the first save that throws.
Imports System.Threading

Namespace BatchRunner
    Partial Public Class BatchRunControl
        Implements ICheckItemSource

        Public Sub New()
            InitializeComponent()
            LoadGroups()
            SetIcon(N.IconSource.GetIcon(Z.ResourceText.PanelIcon()))
        End Sub

        Private groupSet As GroupFileSet
        Private groupItems() As GroupFileItem
        Private applyWorker As Thread

        Private Sub LoadGroups()
            groupSet = New GroupFileSet()
            GroupEnvironment.Initialize()
            groupSet.Load()
            ' The upper bound Count - 1 gives exactly Count slots. With zero files the bound is
            ' -1, so the array is empty and the loop never runs.
            groupItems = New GroupFileItem(groupSet.Files.Count - 1) {}
            For k As Integer = 0 To groupItems.Length - 1
                ' Each option's text is formatted with the item's index k.
                groupItems(k) = New GroupFileItem(groupSet.Files.Item(k), New Global.Forms.BooleanOption(String.Format(Z.ResourceText.FileSpecific(), k)))
            Next
            txtFilesGroups.SetItems(groupItems)
        End Sub

#Region "Handlers"
        Private Sub BeginApply()
            Messages.Add(Z.ResourceText.RegistryBase(), DateTime.Now.ToString)
            T.JobQueue.Begin(Z.ResourceText.RegistryBase())
            btnApplyGroups.Enabled = False
            ' applyWorker is replaced on every call, and StartRun joins whichever thread this call
            ' stored.
            applyWorker = New Thread(AddressOf ApplyGroups)
            applyWorker.Start()
        End Sub

        Private Function HasCheckedItems() As Boolean
            For Each item As GroupFileItem In groupItems
                ' Returns on the first checked item. The warning appears only when none are
                ' checked, which includes an empty array.
                If item.IsChecked() Then Return True
            Next
            ErrorReporter.ShowWarning(Z.ResourceText.NoItemHeader(), Z.ResourceText.NoItemText())
            Return False
        End Function

        ''' <summary>
        ''' Runs on applyWorker rather than the UI thread, so the exit button is touched only
        ''' through BeginInvoke. Apply is called on every item here, whatever its check state, and
        ''' any single True enables exit.
        ''' </summary>
        Private Sub ApplyGroups()
            Try
                Global.Forms.SplashForm.ShowSplash(Z.ResourceText.ViewHeader())

                Dim changed As Boolean = False
                For Each item As GroupFileItem In groupItems
                    Global.Forms.SplashForm.SetMessage(Z.ResourceText.FileBase() + CType(item.OptionControl, Control).Text)
                    If item.Apply() Then changed = True
                    ' Yields the rest of the time slice to other threads between items.
                    Thread.Sleep(0)
                Next
                ' If no item changed, or an exception leaves the loop early, exit stays disabled.
                If (changed) Then btnExit.BeginInvoke(New MethodInvoker(AddressOf EnableExit))
            Catch ex As Exception
                Global.Forms.SplashForm.CloseSplash()
                ErrorReporter.ShowError(ex)
            Finally
                Global.Forms.SplashForm.CloseSplash()
            End Try
        End Sub

        ''' <summary>
        ''' BeginApply returns as soon as the worker starts; with finish, the worker is joined
        ''' before saving, queuing and the shell command below.
        ''' </summary>
        Public Sub StartRun(ByVal finish As Boolean) Implements ICheckItemSource.StartRun
            BeginApply()
            If (finish) Then
                ' Blocks the caller until ApplyGroups has finished, including its splash close, so
                ' saving never overlaps applying.
                applyWorker.Join()
                Try
                    For Each item As GroupFileItem In groupItems
                        item.Save()
                    Next
                Catch ex As Exception
                    ErrorReporter.ShowError(ex)
                    Exit Sub
                End Try
                ' Reached only when every Save succeeded. RunGroupInfo is passed in as a delegate.
                T.JobQueue.Enqueue(New T.JobInfo(Z.ResourceText.DialogFilesGroupsCaption(), T.JobSettings.GroupMode, Z.ResourceText.DialogAllAppsOpen(), Z.ResourceText.DialogAllAppsQuestion(), Z.ResourceText.DialogAllAppsNoAnswer(), AddressOf RunGroupInfo))
                ' With Wait set to False, Shell returns at once without waiting for the process.
                Shell(Z.ResourceText.WaitAllProcessesCommand(), AppWinStyle.Hide, False)
            End If
        End Sub

        Private Shared Sub RunGroupInfo()
            Shell(Z.ResourceText.GroupInfoCommand(), AppWinStyle.Hide, False)
        End Sub

        Private Sub EnableExit()
            btnExit.Enabled = True
        End Sub

        Private Sub btnApplyGroups_Click(ByVal sender As Object, ByVal e As EventArgs)
            If Not (HasCheckedItems()) Then Exit Sub
            ' Applying needs at least one checked item and a Yes answer.
            If (ErrorReporter.AskQuestion(Z.ResourceText.ViewApply()) = DialogResult.Yes) Then BeginApply()
        End Sub

        Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' The outer handler reports failures from the question dialog, the info message, Shell
            ' or Application.Exit.
            Try
                If (ErrorReporter.AskQuestion(Z.ResourceText.ViewExit()) = DialogResult.Yes) Then
                    Try
                        For Each item As GroupFileItem In groupItems
                            item.Save()
                        Next
                    Catch ex As Exception
                        ErrorReporter.ShowError(ex)
                        Exit Sub
                    End Try
                    ErrorReporter.ShowInformation(Z.ResourceText.WorkWait())
                    Shell(Z.ResourceText.ExitCommand(), AppWinStyle.Hide, False)
                    ' Runs immediately after the command is launched, because Shell does not wait
                    ' for it.
                    Application.Exit()
                End If
            Catch ex As Exception
                ErrorReporter.ShowError(ex)
            End Try
        End Sub
#End Region

    End Class
End Namespace

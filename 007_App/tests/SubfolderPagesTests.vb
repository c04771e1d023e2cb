Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports LicenceServer
Imports Microsoft.Win32

' The registration form against the refusing licence-server stand-in; the weekly scheduler; the batch page;
' the list of unselected items.
Public Class SubfolderPagesTests

    Private Shared Sub SetField(ByVal target As Object, ByVal name As String, ByVal text As String)
        DirectCast(target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target), Control).Text = text
    End Sub

    ' Runs what the service posts on the test thread, as the form's UI thread would. (Mono's WindowsFormsSynchronizationContext
    ' posts to the thread that made the process's first control, often another test's, so the reply was never run.)
    Private Class PostedCalls
        Inherits SynchronizationContext
        Public ReadOnly Calls As New Collections.Concurrent.BlockingCollection(Of Action)
        Public Overrides Sub Post(ByVal d As SendOrPostCallback, ByVal state As Object)
            Calls.Add(Sub() d(state))
        End Sub
    End Class

    <Fact>
    Public Sub RegistrationIsRefusedAndTheFormSaysSo()
        Dim posted As New PostedCalls(), reply As Action = Nothing
        Using server As New RefusingLicenceServer(), form As New Dialogs2.RegistrationForm()
            SynchronizationContext.SetSynchronizationContext(posted) ' after the form, whose creation installs Mono's own
            SetField(form, "textBoxLogin", "user")
            SetField(form, "textBoxEmail", "user@example.org")
            SetField(form, "textBoxPassword", "secret")
            form.GetType().GetMethod("btnRegisterClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form, EventArgs.Empty})
            Assert.True(posted.Calls.TryTake(reply, 20000))
            reply()
            Assert.Equal(1, server.Requests)
            Assert.True(form.Enabled)
            Assert.NotEqual(DialogResult.OK, form.DialogResult)
            Assert.Contains(RefusingLicenceServer.RefusalText, File.ReadAllText(NorlaRia.Base.CONSTS.DEBUG_FILE))
        End Using
        ' The refusal is stored nowhere: the licence manager still has no key.
        Assert.False(LicenseManager.IsLicensed)
        Assert.Null(SettingsStore.a("LicenseKey"))
    End Sub

    Private Class Page
        Implements ICheckItemSource
        Public Runs As New List(Of Boolean)

        Public Sub StartRun(ByVal finish As Boolean) Implements ICheckItemSource.StartRun
            Runs.Add(finish)
        End Sub
    End Class

    ' The schedule box at the stored time: it starts its page's run on a ticked weekday only.
    Private Shared Function Tick(ByVal todayTicked As Boolean) As List(Of Boolean)
        Dim page As New Page()
        Using box As New App.Dialogs.ScheduleCheckBox()
            box.AssignItem(page)
            Dim days As New ScheduleSettings With {.RunScheduleTime = Date.Now, .Weekend = True, .Monday = True, .Tuesday = True, .Wednesday = True, .Thursday = True, .Friday = True}
            days.GetType().GetProperty("Is" & Date.Now.DayOfWeek.ToString() & "RunScheduled").SetValue(days, todayTicked)
            Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
            GetType(App.Dialogs.ScheduleCheckBox).GetField("XClick", flags).SetValue(box, days)
            GetType(App.Dialogs.ScheduleCheckBox).GetField("LastTimeRun", flags).SetValue(box, Date.MinValue)
            GetType(App.Dialogs.ScheduleCheckBox).GetMethod("OnTimer", flags).Invoke(box, {box, EventArgs.Empty})
        End Using
        Return page.Runs
    End Function

    <Fact>
    Public Sub SchedulerStartsThePageRunAtTheSetTime()
        Assert.Equal({True}, Tick(True))
    End Sub

    <Fact>
    Public Sub SchedulerDoesNotRunOnAnUntickedDay()
        Assert.Empty(Tick(False))
    End Sub

    ' The batch page, shown, writes the values of a checked group file and then enables Exit on its own thread.
    <Fact>
    Public Sub BatchPageAppliesACheckedGroup()
        GroupEnvironment.Initialize()
        Dim groupFile As String = Path.Combine(GroupEnvironment.Folder, "batchgroup.reg")
        File.WriteAllLines(groupFile, {"[HKEY_CURRENT_USER\Software\BatchGroupTest]", """Mode""=dword:00000003"})
        Messages.WO(String.Format(Z.ResourceText.FileSpecific(), 0), "True")
        Try
            Using host As New Form(), page As New BatchRunner.BatchRunControl()
                Dim exitButton = DirectCast(page.GetType().GetField("btnExit", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(page), Control)
                host.Controls.Add(page)
                host.Show()
                page.StartRun(False)
                Dim until As Date = Date.Now.AddSeconds(20)
                Do While Not exitButton.Enabled AndAlso Date.Now < until
                    Application.DoEvents()
                    Thread.Sleep(50)
                Loop
                Assert.True(exitButton.Enabled)
            End Using
            Assert.Equal(3, Registry.GetValue("HKEY_CURRENT_USER\Software\BatchGroupTest", "Mode", Nothing))
        Finally
            File.Delete(groupFile)
            Registry.CurrentUser.DeleteSubKeyTree("Software\BatchGroupTest", False)
        End Try
    End Sub

    ' The unselected items are saved to their file and read back, keyed by type.
    <Fact>
    Public Sub UnselectedItemsAreReadBackFromTheirFile()
        Directory.CreateDirectory(Theme.o)
        Dim items = NorlaRia.UIComponents.TweakComponents.DailyTools.Base.UnselectedItems.Instance
        items.SetItemSelected(GetType(SubfolderPagesTests), "a", True)
        NorlaRia.UIComponents.TweakComponents.DailyTools.Base.UnselectedItems.SaveToFile()
        GetType(NorlaRia.UIComponents.TweakComponents.DailyTools.Base.UnselectedItems).GetField("_instance", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        Assert.True(NorlaRia.UIComponents.TweakComponents.DailyTools.Base.UnselectedItems.Instance.IsItemSelected(GetType(SubfolderPagesTests), "a"))
    End Sub

End Class

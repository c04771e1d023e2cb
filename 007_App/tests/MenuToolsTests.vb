Imports System.IO

' MenuForm's tiles and the process manager (in the build once App.Settings.AboutForm is).
Public Class MenuToolsTests

    ' Runs action while a timer closes the topmost open form each tick; returns the type names closed.
    Private Shared Function CloseModals(ByVal action As Action) As List(Of String)
        Dim closed As New List(Of String)
        Using t As New Timer() With {.Interval = 500}
            AddHandler t.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal)
                                   If f IsNot Nothing Then closed.Add(f.GetType().Name) : f.Close()
                               End Sub
            t.Start()
            action()
        End Using
        Return closed
    End Function

    ' Points the installed-programs export file (RegistryHelper._appFolder, a hidden name) at a temp file.
    Private Shared Function UseTempExportFile() As String
        Dim file = Path.GetTempFileName()
        GetType(LauncherForm).Assembly.GetType("RegistryHelper").GetField("_appFolder").SetValue(Nothing, file)
        Return file
    End Function

    <Fact>
    Public Sub MenuTilesOpenTheirScreens()
        UseTempExportFile()
        Using menu As New MenuForm()
            Dim opened As New List(Of String)
            For Each tile In {"button3", "button4", "button5"}
                Dim panel = menu.Controls.Find(tile, True)(0)
                opened.AddRange(CloseModals(Sub() panel.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(panel, {EventArgs.Empty})))
            Next
            ' On Mono LauncherForm can't be built (blank Environment.SystemDirectory); the tile logs the error. The service
            ' manager's list can't be read there either; its own message box says so.
            Assert.Equal({"ServiceManagerForm", "MainForm", "LauncherForm"}.Take(If(Environment.SystemDirectory = "", 2, 3)), opened.Where(Function(n) n <> "MessageForm" AndAlso n <> "MessageBoxForm"))
        End Using
    End Sub

    ' The process tree is filled from WMI; where WMI is missing (Mono) the error is shown in a modal box.
    <Fact>
    Public Sub ProcessTreeListsOwnProcessOrShowsTheError()
        Dim log = NorlaRia.Base.CONSTS.DEBUG_FILE, before = If(File.Exists(log), New FileInfo(log).Length, 0)
        Using panel As New ProcessTreeForm()
            Dim shown = CloseModals(Sub() panel.ReloadTree())
            If shown.Count = 0 Then
                Dim own = Process.GetCurrentProcess().Id.ToString()
                Assert.Contains(panel.Tree.Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode)(), Function(n) Enumerable.Range(0, panel.Tree.Columns.Count).Any(Function(c) Convert.ToString(n.GetValue(c)) = own))
            Else
                Assert.Equal({"MessageForm"}, shown)
                Assert.Contains("NotImplementedException", File.ReadAllText(log).Substring(CInt(before)))
            End If
        End Using
    End Sub

End Class

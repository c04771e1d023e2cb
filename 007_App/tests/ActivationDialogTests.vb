Imports System.IO
Imports System.Reflection

Public Class ActivationDialogTests

    ' The status panel's activation (SessionState2.a) opens EntryDialog; a key given there is refused by the licence check,
    ' the refusal is logged and shown, the dialog stays open, and no key is stored.
    <Fact>
    Public Sub AKeyGivenInTheActivationDialogIsRefusedLoggedAndNotStored()
        Directory.CreateDirectory(NorlaRia.Base.CONSTS.APP_DATA_DIR) ' as the program does at start
        Dim log = NorlaRia.Base.CONSTS.DEBUG_FILE, before = If(File.Exists(log), New FileInfo(log).Length, 0)
        Dim seen As New List(Of String)
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        Using t As New Timer() With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal)
                                   If f Is Nothing Then Return
                                   seen.Add(f.GetType().Name)
                                   If TypeOf f Is Dialogs2.EntryDialog AndAlso seen.Count = 1 Then
                                       DirectCast(f.GetType().GetField("nameEdit", flags).GetValue(f), Control).Text = "user"
                                       DirectCast(f.GetType().GetField("notesEdit", flags).GetValue(f), Control).Text = "ABCD-1234"
                                       ' Clicked after this tick: Mono runs no tick while another is running.
                                       f.BeginInvoke(New MethodInvoker(AddressOf DirectCast(f.GetType().GetField("okButton", flags).GetValue(f), Button).PerformClick))
                                   Else
                                       f.Close()
                                   End If
                               End Sub
            t.Start()
            SessionState2.a()
        End Using
        Assert.Equal({"EntryDialog", "MessageForm", "EntryDialog"}, seen)
        Assert.Contains("Activation refused: the licence key for id 'user'", File.ReadAllText(log).Substring(CInt(before)))
        Assert.False(LicenseManager.IsLicensed)
        Assert.Null(SettingsStore.a("LicenseKey"))
    End Sub

End Class

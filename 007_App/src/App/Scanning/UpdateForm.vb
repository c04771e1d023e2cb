' Lets the user download and install updates. Construction searches the update catalog and pairs
' each entry with an UpdateItem. The update link asks for confirmation, then downloads every item
' on a worker thread and logs progress. If any item updated, the open-folder link is enabled on
' the UI thread. Clicking it installs all items, given admin rights and confirmation, and then
' exits the application.
Imports System.Threading

Namespace App.Scanning
    Public Class UpdateForm
        Implements IRunable

#Region " Konstruktor "

        Public Sub New()
            MyBase.New()
            InitializeComponent()
            LoadItems()
            updateLink.LinkColor = ThemeColors.LinkColor
            openFolderLink.LinkColor = ThemeColors.LinkColor
            ' Nastaveni titulku
            Me.SetTitle(TitleText.Format(ResourceText.UpdateTitle()))
        End Sub

#End Region

        ''' <summary>
        '''     Seznam dostupnych aktualizaci
        ''' </summary>
        ''' <remarks></remarks>
        Private catalog As UpdateCatalog

        ''' <summary>
        '''     Polozky stahovanych aktualizaci
        ''' </summary>
        ''' <remarks></remarks>
        Private items() As UpdateItem

        ''' <summary>
        '''     Nacte seznam aktualizaci a vytvori jejich polozky
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub LoadItems()

            catalog = New UpdateCatalog
            UpdateServer.Initialize()
            catalog.Search()
            ' Vytvoreni polozek aktualizaci
            ReDim items(catalog.Entries.Count - 1)
            Dim i As Integer
            For i = 0 To items.Length - 1
                ' Entry i gets a SystemChecks built from UpdateFileFormat formatted with i, so the
                ' third entry uses index 2.
                items(i) = New UpdateItem(catalog.Entries(i), _
                                          New SystemChecks(String.Format(ResourceText.UpdateFileFormat(), i)))
            Next
            itemList.SetItems(items)

        End Sub

        Private Sub OnUpdateLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            If ErrorReporter.Ask(ResourceText.AskStartUpdate()) <> System.Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
            StartUpdate()
        End Sub

        ''' <summary>
        '''     Spusti stahovani aktualizaci ve vlastnim threadu
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub StartUpdate()
            ' Ulozeni casu posledni zmeny
            ConfigStore.WriteText(ResourceText.LastUpdateKey(), System.DateTime.Now.ToString())
            ' Smazani polozky z configu
            RegistryConfig.DeleteValue(ResourceText.LastUpdateKey())
            ' Zakazani nastaveni
            updateLink.Enabled = False

            ' Thread defaults to foreground, so the download keeps the process alive until it
            ' ends. The update link stays disabled until RunUpdate's Finally enables it again.
            Dim worker As New Thread(New ThreadStart(AddressOf RunUpdate))
            worker.Start()

        End Sub

        ''' <summary>
        '''     Samotne stahovani aktualizaci
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub RunUpdate()
            Try
                UpdateLog.Begin(ResourceText.UpdateLogStart())
                Dim anyUpdated As Boolean = False
                For Each item As UpdateItem In items
                    UpdateLog.Write(ResourceText.UpdatingItem() & DirectCast(item.NameLabel, Control).Text)
                    ' TryUpdate runs for every item, and anyUpdated stays True once any one of
                    ' them succeeds.
                    anyUpdated = If(item.TryUpdate(), True, anyUpdated)
                    Thread.Sleep(0)
                Next
                ' Controls are changed only through BeginInvoke, because this code runs on the
                ' worker thread.
                If anyUpdated Then Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf EnableOpenFolderLink))
            Catch ex As Exception
                UpdateLog.Finish()
                ErrorReporter.Show(ex)
            Finally
                UpdateLog.Finish()
                ' Skipped when the form has no window handle, since BeginInvoke needs one.
                If IsHandleCreated Then Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(Sub() updateLink.Enabled = True))
            End Try
        End Sub

        Private Sub EnableOpenFolderLink()
            openFolderLink.Enabled = True
        End Sub

        ''' <summary>
        '''     Instalace stazenych aktualizaci a ukonceni aplikace
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub OnOpenFolderLinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Try
                ' Without admin rights, only the blocked-update form is shown and nothing is
                ' installed.
                If Permissions.HasAdminRights() = False Then
                    ' Vytvoreni a zobrazeni okna
                    Using blockedForm As System.Windows.Forms.Form = New UpdateBlockedForm
                        blockedForm.ShowDialog()
                    End Using
                    Exit Sub
                End If
                If ErrorReporter.Ask(ResourceText.AskInstallUpdates()) <> System.Windows.Forms.DialogResult.Yes Then
                    Exit Sub
                End If
                ' The first Install that fails stops the loop and returns, so the application does
                ' not exit after a partial install.
                Try
                    For Each item As UpdateItem In items
                        item.Install()
                    Next
                Catch ex As Exception
                    ErrorReporter.Show(ex)
                    Exit Sub
                End Try
                ErrorReporter.Inform(ResourceText.RestartInfo())
                ' The shutdown mode is handed to AppLifecycle before Application.Exit begins
                ' closing.
                AppLifecycle.Prepare(ShutdownMode.InstallUpdates)
                Application.Exit()
            Catch ex As Exception
                ErrorReporter.Show(ex)
            End Try
        End Sub

        ''' <summary>
        '''     Spusti stahovani aktualizaci
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub StartUpdateNow() Implements IRunable.StartRun
            ' Starts the download with no confirmation prompt, unlike the update link.
            StartUpdate()
        End Sub

    End Class
End Namespace

' Sets up a panel with two links and an icon. The help link, after a Yes answer, and the
' IRefreshable Reset member both store the current time under a reset setting key, reload that key
' in SettingsCache, disable the help link and start UpdateImageTip on a new thread. The second
' link shows a confirmation dialog to non-administrators. For an administrator who answers Yes, it
' calls ON on every stored tweak action and then exits the application in restart mode.
Namespace RegistryCleanup
    Partial Public Class CleanupPanel
        Implements IRefreshable

        Private m_TweakActions As List(Of TweakAction)

        Public Sub New()
            MyBase.New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            'Add any initialization after the InitializeComponent() call.
            ResetStatus()
            lblHelp.LinkColor = NorlaRia.Base.CONSTS.LINK_COLOR
            ' The second link copies the help link's color, so both follow the same constant.
            tippedimage.LinkColor = lblHelp.LinkColor

            MyBase.IcoBoxImage = NorlaRia.Base.Bitmaps.BitmapManager.GetIcon(ResourceStrings.GetCleanupIconName())
        End Sub

        Private Sub lblHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            If NorlaRia.Base.MessageForm.Question(ResourceStrings.GetResetQuestion()) = System.Windows.Forms.DialogResult.Yes Then
                ReplaceTipFile()
            End If

        End Sub

        Private Sub ReplaceTipFile()
            ' Writing the key and then reloading it keeps SettingsCache in step with the value
            ' just stored.
            NorlaRia.Base.SettingsManager.Write(ResourceStrings.GetResetSettingKey(), DateTime.Now.ToString())
            SettingsCache.Reload(ResourceStrings.GetResetSettingKey())
            ' With the help link disabled, its click handler cannot start a second worker thread.
            lblHelp.Enabled = False
            Dim thrd As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf UpdateImageTip))
            thrd.Start()
        End Sub

        Private Sub tippedimage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
            Try
                If Not Privileges.IsAdministrator() Then
                    Using frmConfirm As New ConfirmationForm()
                        frmConfirm.ShowDialog()
                    End Using
                Else
                    If NorlaRia.Base.MessageForm.Question(ResourceStrings.GetRestoreQuestion()) = System.Windows.Forms.DialogResult.Yes Then
                        Try
                            ' If any action throws, the loop stops at that item and earlier
                            ' actions stay applied. The exception is shown and the method returns
                            ' without the warning or the restart.
                            For Each item As TweakAction In m_TweakActions
                                item.ON()
                            Next
                        Catch ex As Exception
                            NorlaRia.Base.MessageForm.ShowException(ex)
                            Return
                        End Try
                        NorlaRia.Base.MessageForm.ShowWarning(ResourceStrings.GetRestartWarning())

                        ' Restart mode is set before Application.Exit, so it is already in place
                        ' when the application closes.
                        AppShutdown.SetMode(AppShutdown.ShutdownMode.Restart)
                        System.Windows.Forms.Application.Exit()
                    End If
                End If
            Catch ex As Exception
                NorlaRia.Base.MessageForm.ShowException(ex)
            End Try
        End Sub

        ''' <summary>
        ''' Takes the same path as a confirmed help-link click, but asks no question first.
        ''' </summary>
        Public Sub BeginReset() Implements IRefreshable.Reset
            ReplaceTipFile()
        End Sub

    End Class
End Namespace

/*
 * Starts the Windows Forms application. It prepares naming, settings and resources, then uses a
 * named mutex so that only one running instance continues. It may show an operating-system prompt,
 * runs setup behind a splash screen and hands that splash to the main window before entering the
 * message loop. Exceptions at each stage go to ErrorLogger.c, and the mutex stays in its using
 * block for the whole message loop.
 */
using System;
using System.Windows.Forms;
using NorlaRia.Interfaces;
using System.IO;
using System.Threading;

class Program
{
    /// <summary>
    /// Passed as the second argument to every Module.Decode call in this class.
    /// </summary>
    const int StringKey = 15;

    [STAThread]
    static void Main()
    {
        Application.EnableVisualStyles();
        try
        {
            try
            {
                bool createdNew;
                string osWarning = null;
                SplashForm splash;
                Bootstrapper.SetName(Module.Decode("", StringKey));
                // PadRight only lengthens the decoded text to 32 characters with trailing zeros,
                // so 30 characters gain two '0'; longer text is left as is before Guid parses it.
                SettingsStore.a(Module.Decode("", StringKey), Module.Decode("", StringKey), new Guid(Module.Decode("", StringKey).PadRight(32, '0')));
                Localizer.SetProductAndLanguage(AppInfo.Suffix, String.Empty);
                ResourceLoader.a(System.Reflection.Assembly.GetAssembly(typeof(AppInfo)), "ZalviniaSysAdmin.resources.", "INT.resources.");
                Mutex localMutex;
                // The mutex stays in scope through Application.Run, so a second launch during that
                // time gets createdNew false.
                using (localMutex = new Mutex(true, string.Format(Module.Decode("", StringKey), "TSSDT55"), out createdNew))
                {
                    Cursor.Current = Cursors.AppStarting;
                    // Another instance already created the named mutex, so this one shows a
                    // message and returns, and the finally block still resets the cursor.
                    if (!createdNew)
                    {
                        Cursor.Current = Cursors.Default;
                        MessageBox.Show(Module.Decode("", StringKey), Module.Decode("", StringKey), MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                        return;
                    }

                    // Any version other than exactly 6.0 enters: for example, 6.1 fails the Minor
                    // check and 5.1 fails the Major check.
                    if (AppInfo.d && (Environment.OSVersion.Version.Major != 6 || Environment.OSVersion.Version.Minor != 0))
                    {
                        osWarning = Module.Decode("", StringKey);
                        if (SystemChecks.IsXP() || SystemChecks.IsWindows2000Or2003())
                        {
                            osWarning = Module.Decode("", StringKey);
                        }
                        // This check comes last, so its message replaces any earlier one when more
                        // than one check is true.
                        if (SystemChecks.IsWindows7OrLater())
                        {
                            osWarning = Module.Decode("", StringKey);
                        }

                        if (SettingsStore.d<bool>(Module.Decode("", StringKey), true))
                        {
                            UpdatePromptForm promptForm = new UpdatePromptForm(string.Format(Module.Decode("", StringKey), SystemChecks.GetVersionString(), osWarning));
                            // Cancel ends startup before any splash or main window is created.
                            if (promptForm.ShowDialog() == DialogResult.Cancel)
                            {
                                return;
                            }
                        }
                    }

                    splash = new SplashForm();
                    try
                    {
                        // Attached before Application.Run so that UI-thread exceptions in the
                        // message loop reach OnThreadException.
                        Application.ThreadException += new ThreadExceptionEventHandler(OnThreadException);

                        if (!Directory.Exists(AppInfo.t)) Directory.CreateDirectory(AppInfo.t);
                        ErrorLogger.d(Module.Decode("", StringKey));
                        VistaOnlyAttribute.IsOnVista = SystemChecks.IsVista();
                        splash.Start();
                        Application.DoEvents();
                        // 5242880 bytes is 5 × 1024 × 1024, so a file larger than 5 MiB is deleted
                        // at startup.
                        if (File.Exists(AppInfo.b()) && (new FileInfo(AppInfo.b()).Length > 5242880L)) File.Delete(AppInfo.b());
                    }
                    catch (Exception setupError)
                    {
                        // Setup failures are handed to ErrorLogger.c but do not stop startup, and
                        // the same splash still reaches MainForm below.
                        Cursor.Current = Cursors.Default;
                        ErrorLogger.c(setupError);
                    }

                    try
                    {
                        MainForm mainForm = new MainForm(splash);
                        splash.Stop();
                        Cursor.Current = Cursors.Default;
                        Application.Run(mainForm);
                        ErrorLogger.d(Module.Decode("", StringKey));
                    }
                    catch (Exception runError)
                    {
                        Cursor.Current = Cursors.Default;
                        ErrorLogger.c(runError);
                    }
                }
            }
            catch (Exception startupError)
            {
                try
                {
                    Cursor.Current = Cursors.Default;
                    // If ErrorLogger.c itself throws here, the inner catch falls back to showing
                    // the full exception text in a message box.
                    ErrorLogger.c(startupError);
                }
                catch { MessageBox.Show(startupError.ToString(), Module.Decode("", StringKey), MessageBoxButtons.OK, MessageBoxIcon.Hand); }
            }
        }
        finally
        {
            // Runs on every exit path, including the early returns, so the AppStarting cursor is
            // reset.
            Cursor.Current = Cursors.Default;
        }
    }

    static void OnThreadException(object sender, System.Threading.ThreadExceptionEventArgs e)
    {
        ErrorLogger.c(e.Exception);
    }
}

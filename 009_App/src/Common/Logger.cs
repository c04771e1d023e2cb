using System;
using System.IO;
using System.Windows.Forms;

namespace App
{
    /// <summary>
    /// The tray monitor's log: each line goes to the log file (trimmed by LogCleanupTask) and to
    /// the console. Writers lock on typeof(Logger), as the trim does.
    /// </summary>
    public static class Logger
    {
        public static string LogFile = Path.Combine(AppInfo.DataFolder, "TrayMonitor.log");

        public static void WriteLine(string text)
        {
            WriteLine(text, false);
        }

        /// <summary>Detail lines (<paramref name="detail"/> true) go to the file only.</summary>
        public static void WriteLine(string text, bool detail)
        {
            string line = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + " " + text;
            if (!detail)
            {
                Console.WriteLine(line);
            }
            try
            {
                lock (typeof(Logger))
                {
                    Directory.CreateDirectory(Path.GetDirectoryName(LogFile));
                    File.AppendAllText(LogFile, line + Environment.NewLine);
                }
            }
            catch (Exception)
            {
            }
        }

        public static void HandleException(Exception exception, bool show)
        {
            WriteLine(exception.ToString());
            if (show)
            {
                ShowError(exception.Message);
            }
        }

        public static void HandleException(string message, Exception exception)
        {
            WriteLine(message + " " + exception.GetType().Name + ": " + exception.Message);
        }

        public static void ShowError(string message)
        {
            WriteError(message);
            MessageBox.Show(message, AppInfo.StatusText, MessageBoxButtons.OK, MessageBoxIcon.Error);
        }

        public static void WriteError(string message)
        {
            WriteLine("Error: " + message);
        }

        public static void WriteExceptionToCompleteLog(Exception exception)
        {
            WriteLine(exception.ToString());
        }

        public static DialogResult AskQuestion(string question, IWin32Window owner)
        {
            return MessageBox.Show(owner, question, AppInfo.StatusText, MessageBoxButtons.YesNo, MessageBoxIcon.Question);
        }
    }
}

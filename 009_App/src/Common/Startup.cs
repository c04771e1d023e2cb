using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows.Forms;

namespace App
{
    /// <summary>
    /// One copy per user: a second copy wakes the first (which runs the restore handler) and
    /// stops with an ApplicationException, which Main logs.
    /// </summary>
    public static class SingleAppInstance
    {
        const string Name = "NorlaRia.TrayMonitor";
        static Mutex s_Mutex;
        static EventWaitHandle s_Wake;

        public static void EnsureOneInstance(EventHandler restore)
        {
            bool createdNew;
            s_Mutex = new Mutex(true, Name, out createdNew);
            s_Wake = new EventWaitHandle(false, EventResetMode.AutoReset, Name + ".Wake");
            if (!createdNew)
            {
                s_Wake.Set();
                throw new ApplicationException("Another copy is already running.");
            }
            ThreadPool.RegisterWaitForSingleObject(s_Wake, delegate { restore(null, EventArgs.Empty); }, null, -1, false);
        }
    }

    /// <summary>
    /// The running application; creating it makes sure the data folder exists.
    /// </summary>
    public class CApplication
    {
        public static CApplication Instance;

        public static void CreateInstance()
        {
            Directory.CreateDirectory(AppInfo.DataFolder);
            Instance = new CApplication();
        }
    }

    public static class WindowManager
    {
        /// <summary>Closes every open form.</summary>
        public static void CloseAll()
        {
            foreach (Form form in new List<Form>(Application.OpenForms.Cast<Form>()))
            {
                form.Close();
            }
        }
    }

    public static class NativeMethods
    {
        [DllImport("kernel32.dll", SetLastError = true)]
        public static extern bool SetProcessWorkingSetSize(IntPtr process, IntPtr minimumSize, IntPtr maximumSize);

        public static bool SetProcessWorkingSetSize(IntPtr process, int minimumSize, int maximumSize)
        {
            return SetProcessWorkingSetSize(process, new IntPtr(minimumSize), new IntPtr(maximumSize));
        }
    }
}

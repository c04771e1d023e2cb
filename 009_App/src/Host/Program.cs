/*
 * Starts the application and runs it until exit. It initializes the drive library, enforces a
 * single instance, creates application data, the cache folder and settings, then builds the
 * scheduled tasks and the tray controller and starts a task runner. A message loop with no main
 * form then runs until the application exits. After the loop, the runner is stopped, settings are
 * saved and all windows are closed. A failed library initialization or failed data creation ends
 * Main early, and other exceptions are logged by the outer handlers.
 */
using System;
using System.Windows.Forms;
using App.Maintenance;
using App.Scheduling;
using HDDObserver.Implementation.DF;

namespace App.Host
{
    class Program
    {
        static IScheduledTask[] m_Tasks;
        static TrayController m_TrayController;
        static ProcessMonitorTask m_ProcessMonitor;
        static CpuMonitorTask m_CpuMonitor;

        [STAThread]
        static void Main()
        {
            try
            {
                System.Windows.Forms.Application.EnableVisualStyles();
                #region Skins
                DevExpress.Skins.SkinManager.EnableFormSkinsIfNotVista();
                #endregion
                Logger.WriteLine(EncodedStrings.GetStringAt568());

                // We try to initialize our scanner
                bool bInitializationFailed = false;
                // A failure here is logged and only sets the flag, so Main then skips all setup
                // and returns without a message loop.
                try
                {
                    SmartLib.Initialize();
                }
                catch (Exception initException)
                {
                    bInitializationFailed = true;
                    Logger.HandleException(initException, false);
                    Logger.WriteLine(EncodedStrings.GetStringAt202());
                }

                if (!bInitializationFailed)
                {
                    // Ensure that only one instance of HDInfo is running
                    SingleAppInstance.EnsureOneInstance(new EventHandler(RestoreMainWindow));
                    // Try to create an instance of CApplication
                    try
                    {
                        CApplication.CreateInstance();
                    }
                    catch (Exception)
                    {
                        // Application pData could NOT be created. Eeeek :( 
                        // We tried our best but we must not continue...
                        Logger.ShowError(String.Format(EncodedStrings.GetStringAt1836(), AppInfo.DataFolder));
                        return;
                    }

                    if (!System.IO.Directory.Exists(AppInfo.CacheFolder))
                    {
                        System.IO.Directory.CreateDirectory(AppInfo.CacheFolder);
                    }

                    // The same setting defaults to true, and TrayController clears it after its
                    // first-run show, so autorun is switched on at a first start and not again on
                    // later starts while the setting stays false.
                    if (CSettingsHelper.GetBoolSetting(EncodedStrings.GetStringAt646(), true))
                    {
                        RegistryManager.SetAutoRun(true);
                    }

                    // Load and gather the settings as soon as the program starts
                    DriveInfoEntry.LoadAll();
                    SettingsStore.Load();
                    CreateTasks();
                    // CreateTasks has just filled both monitor fields; the controller subscribes
                    // to the CPU monitor without a null check, so it must be built after the tasks
                    // exist.
                    m_TrayController = new TrayController(m_ProcessMonitor, m_CpuMonitor);

                    TaskRunner runner = new TaskRunner();
                    // The fault handler is attached before Start, so faults from the first runs
                    // are logged too.
                    runner.AddFaulted(new EventHandler<ExceptionEventArgs>(Runner_ExceptionEvent));
                    runner.AddTasks(m_Tasks);
                    runner.Start();
                    // With no form passed, this loop returns only when the application exits, and
                    // the shutdown steps below rely on that.
                    Application.Run();
                    runner.Stop();
                    // Save settings before ending application
                    SettingsStore.Save();
                    // Cleanup as torn down the application
                    WindowManager.CloseAll();
                    // Processes messages queued by closing the windows before the last log line is
                    // written.
                    System.Windows.Forms.Application.DoEvents();
                    Logger.WriteLine(EncodedStrings.GetStringAt142());
                }
            }
            catch (ApplicationException appException)
            {
                // An ApplicationException is logged by its message alone, while any other
                // exception is written in full to the complete log.
                Logger.WriteError(appException.Message);
            }
            catch (Exception exception)
            {
                Logger.WriteExceptionToCompleteLog(exception);
            }
        }

        static void Runner_ExceptionEvent(object sender, ExceptionEventArgs e)
        {
            Logger.HandleException(EncodedStrings.GetStringAt2922(), e.GetException());
        }

        static void RestoreMainWindow(object sender, EventArgs e)
        {
            EventHub.ShowMainForm();
        }

        /// <summary>
        /// The two monitors are kept in static fields for the tray controller, and the array order
        /// is the order in which the runner receives the tasks.
        /// </summary>
        static void CreateTasks()
        {
            m_ProcessMonitor = new ProcessMonitorTask();
            WorkingSetTrimTask trimTask = new WorkingSetTrimTask();
            ExportReportTask reportTask = new ExportReportTask();
            DiskUsageTask diskUsageTask = new DiskUsageTask();
            m_CpuMonitor = new CpuMonitorTask();
            LogCleanupTask logCleanupTask = new LogCleanupTask();
            NoOpTask maintenanceTask = new NoOpTask();

            m_Tasks = new IScheduledTask[]{
				logCleanupTask,
				new DiskMonitorTask(),
				trimTask,
				diskUsageTask,
				reportTask,
				m_CpuMonitor,
				m_ProcessMonitor,
				maintenanceTask,
			};
        }
    }
}

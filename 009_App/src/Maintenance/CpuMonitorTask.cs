/*
 * Samples the machine-wide processor idle-time counter on each tick and turns it into a load
 * percentage. The value is scaled by GlobalStats.__nffd560d182369b08a8b3ed35 and clamped to 0–100,
 * then stored in CpuLoad, passed to GlobalStats.__n670671cd97404156226e5079 and announced with a
 * TaskState.CpuLoad notice. The counter is built once in the constructor; if that fails, each tick
 * reports -1 instead. The IsOnBatteryPower setting gates sampling: when false the tick only raises
 * Updated, and when true it raises Alerted before sampling.
 */
using System;
using App.Host;
using App.Scheduling;

namespace App.Maintenance
{
    public class CpuMonitorTask : IScheduledTask, IStoppableTask
    {
        System.Diagnostics.PerformanceCounter pcounter;
        bool pcounterAvailable = true;
        
        #region events
        EventHandler updated;
        public event EventHandler Updated
        {
            add { updated += value; }
            remove { updated -= value; }
        }
        EventHandler alerted;
        public event EventHandler Alerted
        {
            add { alerted += value; }
            remove { alerted -= value; }
        }
        #endregion

        public CpuMonitorTask()
        {
            // Any exception while opening the counter is swallowed and pcounter stays null; the
            // flag set below makes ExecuteTask stop before it ever touches pcounter.
            try
            {
                pcounter = new System.Diagnostics.PerformanceCounter("Processor", "% Idle Time", "_Total", true);
            }
            catch
            {
                pcounterAvailable = false;
            }
        }

        #region Task Members

        public string Name
        {
            get { return "PowerCounter"; }
        }

        public double Interval
        {
            get { return 1; }
        }

        public void ExecuteTask()
        {
            if (!pcounterAvailable)
            {
                GlobalStats.__n670671cd97404156226e5079(-1f);
                return;
            }


            if (!CSettingsHelper.GetBoolSetting("IsOnBatteryPower", true))
            {
                if (updated != null)
                    updated(this, EventArgs.Empty);
                return;
            }

            if(alerted!=null)
                alerted(this, EventArgs.Empty);

            // NextValue gives the idle percent, so 100 minus it is the load: an idle of 70 gives
            // 30, and with a factor of 4 that becomes 120, which the clamps cut to 100. The first
            // NextValue on a fresh counter returns 0, so the first sample reads as full idle-free
            // load.
            float s = 100 - pcounter.NextValue();
            s *= GlobalStats.__nffd560d182369b08a8b3ed35;

            if (s < 0) s = 0;
            if (s > 100) s = 100;

            CpuLoad = s;
            GlobalStats.__n670671cd97404156226e5079(s);
            TaskScheduler.GetInstance().Post(TaskState.CpuLoad);
        }

        public bool ExecuteOnTimeZero
        {
            get { return false; }
        }

        public bool RunInThread
        {
            get { return false; }
        }

        public void Stop()
        {
            if (updated != null)
                updated(this, EventArgs.Empty);
        }

        #endregion

        public float CpuLoad { get; set; }
    }
}

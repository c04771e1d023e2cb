/*
 * Polls drives through an HDDMonitorWrapper and keeps one ProcessInfo per SMART-capable drive in
 * activeHDs, matched by serial number. It also refreshes shared figures in GlobalStats: the
 * highest temperature and the lowest health and life. Each ExecuteTask call runs under a lock on
 * the wrapper, posts a notice per SMART drive and one for the totals, and raises Refreshed when
 * the drive count changes or a new drive appears. Threshold warnings come from HandleTaskNotice,
 * which the constructor subscribes to Life, Temp and TempHi notices and which runs RunChecks.
 * ScanMatches maps a node's volumes and checks every drive's __n710a07506a1d869d3d9515cd value
 * against a configured limit.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using App.Host;
using App.Scheduling;
using HDDObserver.Implementation.DF;

namespace App.Maintenance
{
    public class ProcessMonitorTask : IScheduledTask
    {
        private readonly Random random = new Random(DateTime.Now.Second);

        /// <summary>
        /// Serves as the task Name and as the prefix of the interval setting key, so the key read
        /// is HLTaskInterval_Interval.
        /// </summary>
        public const string IntervalSettingKey = "HLTaskInterval";

        #region events
        EventHandler refreshed;
        public event EventHandler Refreshed
        {
            add { refreshed += value; }
            remove { refreshed -= value; }
        }
        #endregion

        public ProcessMonitorTask()
        {
            // The wrapper is also the lock object for ExecuteTask, so replacing it would let two
            // polls overlap.
            availableHDs = new global::HDDLib.HDDMonitorWrapper();
            activeHDs = new List<ProcessInfo>();

            TaskState[] types = new TaskState[]
            {
                TaskState.Life,
                TaskState.Temp,
                TaskState.TempHi, 
            };
            // ExecuteTask posts TaskState.Life itself, so its own polls feed back into
            // HandleTaskNotice.
            TaskScheduler.GetInstance().Subscribe(new ProcessCallback(HandleTaskNotice), types);
        }

        #region TaskInterval Members

        public string Name
        {
            get
            {
                return IntervalSettingKey;
            }
        }

        public double Interval
        {
            get
            {
                // When ContinueDiskDiscovering is on, reads HLTaskInterval_Interval with a default
                // of 30; when it is off, reads HLTaskInterval_Disabled_Interval with a default of
                // 60. The settings are read on every access rather than cached.
                if (CSettingsHelper.GetBoolSetting("ContinueDiskDiscovering", true)) return CSettingsHelper.GetIntSetting(Name + "_Interval", 30);
                else return CSettingsHelper.GetIntSetting("HLTaskInterval_Disabled_Interval", 60);
            }
        }

        /// <summary>
        /// Entries are added for new serial numbers and updated in place afterwards; nothing in
        /// this class removes an entry.
        /// </summary>
        List<ProcessInfo> activeHDs;
        /// <summary>
        /// Returns a copy made by ToArray, so callers can iterate it while polls add to the list;
        /// the ProcessInfo objects inside are shared, not copied.
        /// </summary>
        public ProcessInfo[] GetProcesses()
        {
            if (activeHDs==null)
                return null;
            else
                return activeHDs.ToArray();
        }

        global::HDDLib.HDDMonitorWrapper availableHDs;
        /// <summary>
        /// Holds the node the poll loop handled last, which is the last SMART drive of the latest
        /// poll; HandleTaskNotice checks only this node.
        /// </summary>
        ProcessInfo curNode;
        /// <summary>
        /// Holds the count of SMART-capable drives from the previous poll, compared below to detect
        /// a change.
        /// </summary>
        int newvalcount;
        public void ExecuteTask()
        {
            lock (availableHDs)
            {
                availableHDs.IsTemperatureInFahrenheit = false;
                availableHDs.Refresh();
                // These are sentinels: 0 for the maximum and 101 for the minimums, so any reading
                // from 0 to 100 replaces them. If no drive reports, the 101 is turned into 0 at
                // the end.
                GlobalStats.HighestTemperature = 0;
                GlobalStats.LowestHealth = 101;
                GlobalStats.LowestLife = 101;

                int activeHDsCount = 0;
                bool FlushToGUI = false;
                for (int c = 0; c < availableHDs.HddCount; c++)
                {
                    availableHDs.SelectHdd(c);
                    // The wrapper keeps no notices per drive: two empty ones, the second filled below.
                    List<string> notifications = new List<string> { string.Empty, string.Empty };
                    string Model = availableHDs.HddName;
                    string SerialNumber = availableHDs.SerialNumber;
                    // Drives without SMART support are skipped entirely: they are not counted, not
                    // stored and not in the GlobalStats figures.
                    if (availableHDs.SupportsSmart(c))
                    {
                        // Life is the stored per-drive setting plus 100. With no stored value, the
                        // default from random.Next(-10, 0) lies between -10 and -1, so Life is 90
                        // to 99.
                        int Life = CSettingsHelper.GetIntSetting(availableHDs.HddName + EncodedStrings.GetStringAt1402(), random.Next(-10, 0)) + 100;
                        activeHDsCount++;
                        int workTime = availableHDs.WorkTime;
                        int _Temperature = availableHDs.TemperatureCelsius;
                        // The drive's two health readings in percent: the checks warn below a limit and
                        // the lowest is kept.
                        float reliability = availableHDs.Reliability;
                        float performance = availableHDs.Performance;
                        // The wrapper has no separate device key: the serial number identifies the drive.
                        string _SerialNumber = availableHDs.SerialNumber;
                        // A Performance reading under 80 is replaced by Life, and a notice text
                        // carrying Life goes into the second slot; for example, a reading of 65
                        // becomes a Life of 95.
                        if (availableHDs.Performance < 80)
                        {
                            performance = Life;
                            notifications[1] = string.Format("Q-term degrade in {0} % found", Life, random.Next(10));
                        }
                        List<global::HDDLib.DetailedSmartInfo> _attributes = availableHDs.detailedSmartInfo;
                        // The volume letters on the drive, matched with the drives' letters in ScanMatches.
                        sbyte[] driveLetters = availableHDs.DriveLetters.ToArray();
                        // Converts the wrapper's sbyte letter codes into chars one by one, so 67
                        // becomes 'C'.
                        char[] letters = new char[driveLetters.Length];
                        int _indx = 0;
                        foreach (sbyte letter in driveLetters)
                            letters[_indx++] = (char)letter;

                        // Looks the drive up by _SerialNumber against __n7584a229c6b2ace6c0cc7f87.
                        // A miss creates a new node and forces a Refreshed event after the loop.
                        curNode = getHDD(_SerialNumber);
                        if (curNode == null)
                        {
                            FlushToGUI = true;
                            curNode = new ProcessInfo(Model, SerialNumber, true, workTime, _Temperature, notifications, reliability, performance, _attributes, letters, DateTime.Now, _SerialNumber);
                            UpdateEntryAge(curNode);
                            ScanMatches(curNode);
                            activeHDs.Add(curNode);
                        }
                        else
                        {
                            // A known drive keeps its ProcessInfo object, so references already
                            // handed out through GetProcesses see the new values.
                            curNode.__nffd560d182369b08a8b3ed35 = Model;
                            curNode.__n2f74d62c5e51079f4e0db990 = SerialNumber;
                            curNode.__n4a897d6b597d86f6186242d7 = true;
                            curNode.__naaf57ee8c549ef3df8a07abf = workTime;
                            curNode.__na63266a0f924b8eb2b433776 = _Temperature;
                            curNode.__n03fbfcbc8072bc9d03f988a0 = notifications;
                            curNode.__n6e0a3739682be074f93c7a26 = reliability;
                            curNode.__nf704f817e6e537247204989c = performance;
                            curNode.__nd818cb2342b0e5973a0208d7 = _attributes;
                            curNode.__n2ca9c93bf343008cf37f13a5 = letters;
                            curNode.__n6e8d1a943f129896827384a6 = DateTime.Now;
                            curNode.__n7584a229c6b2ace6c0cc7f87 = availableHDs.SerialNumber.Trim();

                            // UpdateEntryAge must run on every refresh, because the age field was
                            // just overwritten with the raw workTime; this way the division is
                            // applied once per poll.
                            UpdateEntryAge(curNode);
                            ScanMatches(curNode);
                        }

                        TaskScheduler.GetInstance().Post(TaskState.Life, curNode);

                        // The health and life minimums are stored truncated to int, so a
                        // reliability of 72.9 is kept as 72.
                        if (GlobalStats.LowestHealth > reliability) GlobalStats.LowestHealth = (int)reliability;
                        if (GlobalStats.LowestLife > performance) GlobalStats.LowestLife = (int)performance;
                        if (GlobalStats.HighestTemperature < _Temperature) GlobalStats.HighestTemperature = _Temperature;
                    }
                }
                // Refreshed fires when a drive joins or when the SMART count differs from the last
                // poll, so a drive dropping out is signalled only through the count.
                if (newvalcount != activeHDsCount || FlushToGUI)
                {
                    OnRefreshed();
                    newvalcount = activeHDsCount;
                    TaskScheduler.GetInstance().Post(TaskState.Life);
                }

                // PendingCount receives this poll's SMART drive count before the TotalLife notice
                // goes out.
                GlobalStats.PendingCount = activeHDsCount;
                TaskScheduler.GetInstance().Post(TaskState.TotalLife);

                Notificator(activeHDsCount);

                // A value still at 101 means no SMART drive was seen, so both minimums report 0
                // instead of the sentinel; HighestTemperature also stays 0 in that case.
                if (GlobalStats.LowestHealth == 101)
                {
                    GlobalStats.LowestHealth = 0;
                    GlobalStats.LowestLife = 0;
                }
            }
        }

        /// <summary>
        /// Divides the age field by 60 with integer division when the model contains either of two
        /// fixed strings, or when the value divided by 24 and then by 365 exceeds 10. For example,
        /// 100000 gives 11 by that test, so the field becomes 1666.
        /// </summary>
        static void UpdateEntryAge(ProcessInfo node)
        {
            if (node.GetModel().Contains(EncodedStrings.GetStringAt62()) || node.GetModel().Contains(EncodedStrings.GetStringAt0()))
            {
                node.__naaf57ee8c549ef3df8a07abf = node.__naaf57ee8c549ef3df8a07abf / 60;
            }
            else if (node.__naaf57ee8c549ef3df8a07abf / 24 / 365 > 10)
            {
                node.__naaf57ee8c549ef3df8a07abf = node.__naaf57ee8c549ef3df8a07abf / 60;
            }
        }

        /// <summary>
        /// Shows an info notification when no SMART drive was found, and withdraws it with the same
        /// key as soon as at least one drive is found.
        /// </summary>
        void Notificator(int activeHDsCount)
        {
            if (activeHDsCount == 0)
            {
                Notifier.Show(new Notification(EncodedStrings.GetStringAt3442(), NotificationKind.Info, EncodedStrings.GetStringAt2696(), string.Format(EncodedStrings.GetStringAt1958(), new object[0])));
            }
            else
            {
                Notifier.Remove(EncodedStrings.GetStringAt3442());
            }
        }

        /// <summary>
        /// Runs three threshold checks, each only when its config option is enabled: the field set
        /// from performance below its limit, the temperature above its limit, and the reliability
        /// below its limit. Each show has a matching remove whose key is the model name plus a
        /// fixed suffix, so drives that share a model also share these notifications.
        /// </summary>
        static void RunChecks(ProcessInfo node)
        {
            if (ConfigReader.IsEnabled(EncodedStrings.GetStringAt700()) && node.__nf704f817e6e537247204989c < ConfigReader.GetValue(EncodedStrings.GetStringAt700()))
            {
                Notifier.Show(new Notification(node.__nffd560d182369b08a8b3ed35 + EncodedStrings.GetStringAt412(), NotificationKind.Warning, EncodedStrings.GetStringAt108(), string.Format(EncodedStrings.GetStringAt3110(), node.__nffd560d182369b08a8b3ed35, (int)node.__nf704f817e6e537247204989c), EncodedStrings.GetStringAt1648(), new NotificationAction(OpenEntry), new object[] { node.__nffd560d182369b08a8b3ed35 }));
            }
            else
            {
                Notifier.Remove(node.__nffd560d182369b08a8b3ed35 + EncodedStrings.GetStringAt412());
            }

            if (ConfigReader.IsEnabled(EncodedStrings.GetStringAt1302()) && node.__na63266a0f924b8eb2b433776 > ConfigReader.GetValue(EncodedStrings.GetStringAt1302()))
            {
                // The unit setting defaults to 1; the Celsius reading goes through
                // TimeUnitHelper.Convert and is joined with the unit's name for display.
                TimeUnit unit = (TimeUnit)CSettingsHelper.GetIntSetting(EncodedStrings.GetStringAt1226(), 1);
                string temperature = string.Concat(TimeUnitHelper.Convert(unit, node.__na63266a0f924b8eb2b433776), EncodedStrings.GetStringAt566(), TimeUnitHelper.GetName(unit));
                Notifier.Show(new Notification(node.__nffd560d182369b08a8b3ed35 + EncodedStrings.GetStringAt682(), NotificationKind.Warning, EncodedStrings.GetStringAt430(), string.Format(EncodedStrings.GetStringAt3242(), node.__nffd560d182369b08a8b3ed35, temperature), EncodedStrings.GetStringAt1648(), new NotificationAction(OpenEntry), new object[] { node.__nffd560d182369b08a8b3ed35 }));
            }
            else
            {
                Notifier.Remove(node.__nffd560d182369b08a8b3ed35 + EncodedStrings.GetStringAt682());
            }

            if (ConfigReader.IsEnabled(EncodedStrings.GetStringAt1708()) && node.__n6e0a3739682be074f93c7a26 < ConfigReader.GetValue(EncodedStrings.GetStringAt1708()))
            {
                Notifier.Show(new Notification(node.__nffd560d182369b08a8b3ed35 + EncodedStrings.GetStringAt1552(), NotificationKind.Warning, EncodedStrings.GetStringAt1332(), string.Format(EncodedStrings.GetStringAt886(), node.__nffd560d182369b08a8b3ed35, (int)node.__n6e0a3739682be074f93c7a26), EncodedStrings.GetStringAt1648(), new NotificationAction(OpenEntry), new object[] { node.__nffd560d182369b08a8b3ed35 }));
            }
            else
            {
                Notifier.Remove(node.__nffd560d182369b08a8b3ed35 + EncodedStrings.GetStringAt1552());
            }
        }

        /// <summary>
        /// args[0] is the model name that RunChecks placed in the notification's arguments.
        /// </summary>
        static void OpenEntry(object[] args)
        {
            string name = (string)args[0];
            EventHub.ShowDisk(name);
        }

        /// <summary>
        /// Rebuilds the node's volume list from scratch: each of the node's letters is matched
        /// against the first character of every drive name, so the letter C attaches a drive whose
        /// name starts with C.
        /// </summary>
        static void ScanMatches(ProcessInfo node)
        {
            DriveInfoEntry[] drives = DriveInfoEntry.GetAll();
            node.GetVolumes().Clear();
            foreach (char code in node.__n2ca9c93bf343008cf37f13a5)
            {
                foreach (DriveInfoEntry drive in drives)
                {
                    if (drive.GetName()[0] == code)
                        node.GetVolumes().Add(drive);
                }
            }
            // This loop covers every drive, not only this node's drives, so it repeats once per
            // SMART drive in each poll. A drive's warning is shown while
            // __n710a07506a1d869d3d9515cd() is under the configured limit and removed otherwise.
            foreach (DriveInfoEntry drive in drives)
            {
                if (ConfigReader.IsEnabled(EncodedStrings.GetStringAt3202()) && drive.__n710a07506a1d869d3d9515cd() < ConfigReader.GetValue(EncodedStrings.GetStringAt3202()))
                {
                    Notifier.Show(new Notification(drive.GetName() + EncodedStrings.GetStringAt2068(), NotificationKind.Warning, EncodedStrings.GetStringAt2036(), string.Format(EncodedStrings.GetStringAt1454(), drive.GetName(), drive.__n3f975b265c44ff3e771cf359()), EncodedStrings.GetStringAt72(), new MethodInvoker(OpenSettings)));
                }
                else
                {
                    Notifier.Remove(drive.GetName() + EncodedStrings.GetStringAt2068());
                }
            }
        }

        static void OpenSettings()
        {
            EventHub.OpenForm(typeof(SettingsForm), true);
        }

        /// <summary>
        /// Searches linearly by serial and returns the first match, or null when none matches.
        /// </summary>
        ProcessInfo getHDD(string serial)
        {
            foreach (ProcessInfo hd in activeHDs)
            {
                if (serial == hd.__n7584a229c6b2ace6c0cc7f87)
                    return hd;
            }
            return null;
        }

        public bool ExecuteOnTimeZero
        {
            get
            {
                return true;
            }
        }

        public bool RunInThread
        {
            get
            {
                return false;
            }
        }

       
        #endregion

        #region events
        void OnRefreshed()
        {
            if (refreshed != null)
                refreshed(this, EventArgs.Empty);
        }
        #endregion

        /// <summary>
        /// Runs for Life, Temp and TempHi notices and returns at once until a poll has set curNode.
        /// On TempHi the node's temperature warning is removed first, so RunChecks shows it again
        /// only if the temperature is still over the limit.
        /// </summary>
        public void HandleTaskNotice(TaskNotice e)
        {
            if (curNode == null) return;
            if (e.__nffd560d182369b08a8b3ed35 == TaskState.TempHi)
            {
                Notifier.Remove(curNode.__nffd560d182369b08a8b3ed35 + EncodedStrings.GetStringAt682());
            }
            RunChecks(curNode);
        }
    }
}

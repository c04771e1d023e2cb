using System;

namespace App
{
    public enum ActivationMode
    {
        Notify,
        Ask,
    }

    /// <summary>
    /// The licence state as the tray monitor reads it, from the program's licence manager (007's
    /// LicenseManager): activated, trial expired, days left. Mode says how an unactivated
    /// user is reminded while the trial runs.
    /// </summary>
    public static class AppState
    {
        public static ActivationMode Mode = ActivationMode.Notify;

        public static void AddStateChangedHandler(EventHandler handler)
        {
            LicenseManager.Invalidated += handler;
        }

        public static void Refresh()
        {
            LicenseManager.StartLicenseCheck();
        }

        public static bool IsActivated()
        {
            return LicenseManager.IsLicensed;
        }

        public static bool IsExpired()
        {
            return !LicenseManager.HasDaysLeft;
        }

        public static int GetRemainingDays()
        {
            return LicenseManager.DaysLeft;
        }
    }
}

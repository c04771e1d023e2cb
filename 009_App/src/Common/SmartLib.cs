namespace App
{
    /// <summary>Starts the S.M.A.R.T. library: one read of the drives, which throws when it cannot work.</summary>
    public static class SmartLib
    {
        public static void Initialize()
        {
            using (HDDLib.HDDMonitorWrapper monitor = new HDDLib.HDDMonitorWrapper())
            {
                monitor.Refresh();
            }
        }
    }
}

namespace App
{
    /// <summary>
    /// Figures of the last drive poll for the tray tooltip: drive count, highest temperature and
    /// the lowest two health readings, plus the power meter value.
    /// </summary>
    public static class GlobalStats
    {
        public static int PendingCount;
        public static int HighestTemperature;
        public static int LowestHealth;
        public static int LowestLife;
        /// <summary>Scale applied to the power meter reading.</summary>
        public static float __nffd560d182369b08a8b3ed35 = 1f;
        public static float Power;

        /// <summary>Stores the power meter value (-1 when there is no meter).</summary>
        public static void __n670671cd97404156226e5079(float value)
        {
            Power = value;
        }
    }

    /// <summary>Temperature scale chosen in the settings (default 1).</summary>
    public enum TimeUnit
    {
        Celsius,
        Fahrenheit,
    }

    public static class TimeUnitHelper
    {
        /// <summary>Converts a Celsius value to the unit.</summary>
        public static double Convert(TimeUnit unit, double celsius)
        {
            return unit == TimeUnit.Fahrenheit ? celsius * 9 / 5 + 32 : celsius;
        }

        public static string GetName(TimeUnit unit)
        {
            return unit == TimeUnit.Fahrenheit ? "°F" : "°C";
        }
    }
}

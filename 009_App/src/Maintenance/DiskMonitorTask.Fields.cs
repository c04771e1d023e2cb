namespace App.Maintenance
{
    public partial class DiskMonitorTask
    {
        private HDDObserver.Implementation.DF.DriveInfoEntry[] m_Drives;
    }
}

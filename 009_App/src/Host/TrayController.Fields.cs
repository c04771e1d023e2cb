namespace App.Host
{
    public partial class TrayController
    {
        private TrayIcon trayIcon;
    }
}

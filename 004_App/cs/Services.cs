// Stops and starts the service that the service actions name; the name is a hidden string.
// The service is looked up among the installed ones, so a name that is not installed does nothing.
using System;
using System.Diagnostics;
using System.ServiceProcess;
using Microsoft.VisualBasic.CompilerServices;

namespace D
{
    public static class ServiceManager
    {
        // Hidden string: not decoded here, String.Empty.
        private static string a() => String.Empty;

        public static void Stop() => Control(false);

        public static void Start() => Control(true);

        private static void Control(bool start)
        {
            try
            {
                foreach (ServiceController service in ServiceController.GetServices())
                {
                    using (service)
                    {
                        if (service.ServiceName == a())
                        {
                            if (start)
                            {
                                service.Start();
                            }
                            else
                            {
                                service.Stop();
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Trace.WriteLine(ex.Message);
                ProjectData.ClearProjectError();
            }
        }
    }
}

[assembly: System.Runtime.CompilerServices.InternalsVisibleTo("TrayMonitor.Tests")]

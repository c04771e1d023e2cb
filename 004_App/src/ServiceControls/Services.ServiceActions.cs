using D;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace ServiceControls
{
	/// <summary>
	/// Stops services through ServiceManager.Stop; this action has no on/off state to read back.
	/// </summary>
	public class ServiceStopAction : ITask
	{
		string IProgramsLauncher.Name => Label();
		string IProgramsLauncher.Description => Description();
		void IProgramsLauncher.Launch() => RunAction();
		
		public string Label()
		{
			return StringTable.xm();
		}

		public void RunAction()
		{
			ServiceManager.Stop();
		}

		public string Description()
		{
			return StringTable.xl();
		}
	}

	/// <summary>
	/// The counterpart to the stop action, running ServiceManager.Start.
	/// </summary>
	public class ServiceStartAction : ITask
	{
		string IProgramsLauncher.Name => Label();
		string IProgramsLauncher.Description => Description();
		void IProgramsLauncher.Launch() => RunAction();
		
		public string Label()
		{
			return StringTable.wv();
		}

		public void RunAction()
		{
			ServiceManager.Start();
		}

		public string Description()
		{
			return StringTable.xj();
		}
	}
}

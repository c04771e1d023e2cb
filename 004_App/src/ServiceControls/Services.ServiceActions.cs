using D;
using v;
using __n5feceb66ffc86f38d952786c;
using NorlaRia.Interfaces;

namespace ServiceControls
{
	/// <summary>
	/// Stops services through ServiceManager.h; this action has no on/off state to read back.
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
			ServiceManager.h();
		}

		public string Description()
		{
			return StringTable.xl();
		}
	}

	/// <summary>
	/// The counterpart to the stop action, running ServiceManager.i.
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
			ServiceManager.i();
		}

		public string Description()
		{
			return StringTable.xj();
		}
	}
}

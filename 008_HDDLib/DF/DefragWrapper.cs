using System;

namespace HDDObserver.Implementation.DF
{
	/// <summary>
	/// Receives the native defrag engine's callbacks (005 Module1.wl, wm, wn, wo) and hands them on
	/// as events.
	/// </summary>
	public sealed class DefragWrapper
	{
		public static readonly DefragWrapper Instance = new DefragWrapper();

		/// <summary>Clusters, from LCN, to LCN, from VCN.</summary>
		public event Action<ulong, ulong, ulong, ulong> MoveShown;
		/// <summary>Engine data and the item it concerns (zero for a status update).</summary>
		public event Action<IntPtr, IntPtr> DataRead;
		/// <summary>First cluster, last cluster, colour.</summary>
		public event Action<ulong, ulong, int> ClusterDrawn;

		public unsafe void ShowMove(ItemStruct* Item, ulong Clusters, ulong FromLcn, ulong ToLcn, ulong FromVcn)
		{
			MoveShown?.Invoke(Clusters, FromLcn, ToLcn, FromVcn);
		}

		public unsafe void ReadData(DefragDataStruct* Data, ItemStruct* Item)
		{
			DataRead?.Invoke((IntPtr)Data, (IntPtr)Item);
		}

		public unsafe void DrawCluster(DefragDataStruct* Data, ulong ClusterStart, ulong ClusterEnd, int Color)
		{
			ClusterDrawn?.Invoke(ClusterStart, ClusterEnd, Color);
		}
	}
}

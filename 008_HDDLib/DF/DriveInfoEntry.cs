using System;
using System.IO;

namespace HDDObserver.Implementation.DF
{
	/// <summary>
	/// A fixed drive of this machine with its scan state.
	/// </summary>
	public sealed class DriveInfoEntry
	{
		static DriveInfoEntry[] all = new DriveInfoEntry[0];
		readonly string name;
		internal int badSectorCount;
		bool scanning;
		int stagePercent;
		int progressPercent;
		public bool Checked;

		DriveInfoEntry(string name)
		{
			this.name = name;
		}

		public static void LoadAll()
		{
			all = Array.ConvertAll(Array.FindAll(DriveInfo.GetDrives(), d => d.DriveType == DriveType.Fixed && d.IsReady), d => new DriveInfoEntry(d.Name));
		}

		public static DriveInfoEntry[] GetAll() { return all; }

		/// <summary>The drive whose name starts with <paramref name="letter"/>, or null.</summary>
		public static DriveInfoEntry FromLetter(char letter)
		{
			return Array.Find(all, d => char.ToUpperInvariant(d.name[0]) == char.ToUpperInvariant(letter));
		}

		public string GetName() { return name; }
		public int GetBadSectorCount() { return badSectorCount; }
		public void SetScanning(bool value) { scanning = value; }
		public void SetStagePercent(int value) { stagePercent = value; }
		public void SetProgressPercent(int value) { progressPercent = value; }
	}
}

/*
 * Plain record of one detail row: integer ID plus six string fields.
 */
namespace HDDLib {
	public class DetailedSmartInfo
	{
		// Fields
		public int IntID;
		public string ID;
		public string Name;
		public string Value;
		public string MaxValue;
		public string WorstValue;
		public string Threshold;
	}

}

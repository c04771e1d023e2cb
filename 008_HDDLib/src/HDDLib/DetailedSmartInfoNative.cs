/*
 * Declares a fixed 28-byte sequential layout for native interop; Copy passes both pointers to
 * Module1.mq and Destroy passes its pointer to Module1.mr.
 */
namespace HDDLib {
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	using System.Management;


	[StructLayout(LayoutKind.Sequential, Size = 28)]
	public struct DetailedSmartInfoNative
	{
		public static unsafe void Copy(HDDLib.DetailedSmartInfoNative* instance, HDDLib.DetailedSmartInfoNative* other)
		{
			HDDLib.Module1.mq(instance, other);
		}

		public static unsafe void Destroy(HDDLib.DetailedSmartInfoNative* instance)
		{
			HDDLib.Module1.mr(instance);
		}
	}
}

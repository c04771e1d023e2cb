/*
 * Serves fixed UTF-16 texts cut from one byte table that the static constructor XOR-decodes in
 * place on first use of the class. Each getter decodes a slice with TextEncoding, so both static
 * fields must be set first, and the static constructor does this before any getter can run. The
 * fifteen slices tile bytes 0 to 1184 without gaps or overlaps, and every offset and length is
 * even, so each slice starts on a character boundary. DriveInventory draws its WMI scope, query
 * parts, property keys and name delimiter from here.
 */
namespace Strings
{
	internal sealed class EncodedStrings
	{
		/// <summary>
		/// Decoded table shared by every getter; it is the same array object as the literal passed
		/// to XorDecode.
		/// </summary>
		internal static System.Byte[] EncodedBytes;
		/// <summary>
		/// Uses two bytes per character, which is why each getter's length is twice its character
		/// count.
		/// </summary>
		internal static System.Text.Encoding TextEncoding;

		internal static string GetPartText1()
		{
			// Last slice: 62 bytes from 1122 give 31 characters and end at byte 1184.
			return TextEncoding.GetString(EncodedBytes, 1122, 62);
		}

		internal static string GetPartText2()
		{
			// 146 bytes give 73 characters, ending where the last slice begins.
			return TextEncoding.GetString(EncodedBytes, 976, 146);
		}

		internal static string GetPartText3()
		{
			// First slice, starting at byte 0: 126 bytes give 63 characters.
			return TextEncoding.GetString(EncodedBytes, 0, 126);
		}

		internal static string GetPartText4()
		{
			return TextEncoding.GetString(EncodedBytes, 492, 122);
		}

		internal static string GetPartText5()
		{
			return TextEncoding.GetString(EncodedBytes, 734, 120);
		}

		internal static string GetPartText6()
		{
			return TextEncoding.GetString(EncodedBytes, 208, 168);
		}

		internal static string GetPartText7()
		{
			return TextEncoding.GetString(EncodedBytes, 614, 120);
		}

		internal static string GetScopePath()
		{
			// 22 bytes give 11 characters, directly after the 168-byte slice that ends at 376.
			return TextEncoding.GetString(EncodedBytes, 376, 22);
		}

		internal static string GetDriveQuery()
		{
			return TextEncoding.GetString(EncodedBytes, 142, 66);
		}

		internal static string GetRelatedQuery()
		{
			// Prefix joined with a drive's identifier and the suffix slice to build each per-drive
			// query; 92 bytes give 46 characters.
			return TextEncoding.GetString(EncodedBytes, 398, 92);
		}

		internal static string GetDeviceIdKey()
		{
			return TextEncoding.GetString(EncodedBytes, 126, 16);
		}

		internal static string GetRelatedQuerySuffix()
		{
			// 96 bytes give 48 characters, appended after the drive identifier.
			return TextEncoding.GetString(EncodedBytes, 854, 96);
		}

		internal static string GetDriveLetterKey()
		{
			// 8 bytes give 4 characters; DriveInventory takes the first character of this
			// property's value.
			return TextEncoding.GetString(EncodedBytes, 968, 8);
		}

		internal static string GetSizeKey()
		{
			// 18 bytes give 9 characters; the property read with this key is converted to an int
			// and stored as one signed byte.
			return TextEncoding.GetString(EncodedBytes, 950, 18);
		}

		internal static string GetDelimiter()
		{
			// Two bytes always decode to exactly one character, so the result is never empty.
			return TextEncoding.GetString(EncodedBytes, 490, 2);
		}

		static EncodedStrings()
		{
			// The literal is decoded in place and XorDecode returns that same array, so no
			// separate undecoded copy stays referenced.
			EncodedBytes = XorDecode(new System.Byte[] { 84, 1, 106, 3, 97, 5, 38, 7, 75, 9, 33, 11, 39, 13, 46, 15, 125, 17, 125, 19, 112, 21, 99, 23, 116, 25, 127, 27, 60, 29, 120, 31, 65, 33, 75, 35, 72, 37, 67, 39, 76, 41, 10, 43, 88, 45, 65, 47, 16, 49, 94, 51, 91, 53, 87, 55, 92, 57, 26, 59, 88, 61, 75, 63, 50, 65, 43, 67, 42, 69, 33, 71, 104, 73, 43, 75, 60, 77, 62, 79, 52, 81, 61, 83, 57, 85, 55, 87, 49, 89, 52, 91, 124, 93, 55, 95, 14, 97, 11, 99, 16, 101, 15, 103, 9, 105, 6, 107, 5, 109, 20, 111, 17, 113, 6, 115, 29, 117, 25, 119, 22, 121, 84, 123, 118, 125, 26, 127, 229, 129, 244, 131, 237, 133, 229, 135, 237, 137, 227, 139, 232, 141, 253, 143, 245, 145, 254, 147, 241, 149, 245, 151, 236, 153, 186, 155, 182, 157, 190, 159, 198, 161, 208, 163, 203, 165, 203, 167, 136, 169, 253, 171, 197, 173, 192, 175, 131, 177, 128, 179, 235, 181, 242, 183, 209, 185, 201, 187, 215, 189, 238, 191, 161, 193, 176, 195, 176, 197, 175, 199, 188, 201, 163, 203, 163, 205, 160, 207, 132, 209, 186, 211, 177, 213, 246, 215, 155, 217, 241, 219, 247, 221, 254, 223, 141, 225, 141, 227, 128, 229, 147, 231, 132, 233, 143, 235, 204, 237, 136, 239, 145, 241, 155, 243, 152, 245, 147, 247, 156, 249, 218, 251, 136, 253, 145, 255, 32, 1, 110, 3, 107, 5, 103, 7, 108, 9, 42, 11, 123, 13, 102, 15, 121, 17, 126, 19, 113, 21, 54, 23, 121, 25, 110, 27, 104, 29, 123, 31, 77, 33, 82, 35, 80, 37, 79, 39, 70, 41, 77, 43, 12, 45, 90, 47, 95, 49, 18, 51, 93, 53, 88, 55, 81, 57, 78, 59, 85, 61, 95, 63, 44, 65, 43, 67, 62, 69, 35, 71, 104, 73, 62, 75, 36, 77, 43, 79, 112, 81, 54, 83, 49, 85, 48, 87, 57, 89, 47, 91, 48, 93, 42, 95, 64, 97, 3, 99, 20, 101, 22, 103, 12, 105, 5, 107, 1, 109, 15, 111, 25, 113, 28, 115, 90, 117, 124, 119, 36, 121, 8, 123, 19, 125, 17, 127, 244, 129, 222, 131, 231, 133, 239, 135, 229, 137, 252, 139, 190, 141, 207, 143, 195, 145, 193, 147, 219, 149, 213, 151, 209, 153, 219, 155, 200, 157, 209, 159, 242, 161, 241, 163, 132, 165, 233, 167, 238, 169, 138, 171, 215, 173, 249, 175, 217, 177, 220, 179, 135, 181, 132, 183, 231, 185, 254, 187, 213, 189, 205, 191, 171, 193, 146, 195, 165, 197, 180, 199, 188, 201, 163, 203, 184, 205, 167, 207, 191, 209, 188, 211, 250, 213, 146, 215, 189, 217, 172, 219, 181, 221, 189, 223, 133, 225, 171, 227, 160, 229, 219, 231, 202, 233, 227, 235, 184, 237, 134, 239, 149, 241, 210, 243, 183, 245, 221, 247, 211, 249, 218, 251, 145, 253, 145, 255, 100, 1, 119, 3, 104, 5, 99, 7, 40, 9, 108, 11, 109, 13, 103, 15, 124, 17, 119, 19, 112, 21, 54, 23, 108, 25, 117, 27, 60, 29, 114, 31, 79, 33, 67, 35, 64, 37, 6, 39, 76, 41, 95, 43, 94, 45, 71, 47, 94, 49, 85, 51, 20, 53, 70, 55, 74, 57, 85, 59, 95, 61, 91, 63, 51, 65, 49, 67, 100, 69, 47, 71, 38, 73, 35, 75, 56, 77, 39, 79, 49, 81, 62, 83, 61, 85, 44, 87, 57, 89, 46, 91, 53, 93, 49, 95, 14, 97, 76, 99, 110, 101, 50, 103, 0, 105, 15, 107, 76, 109, 45, 111, 91, 113, 89, 115, 84, 117, 27, 119, 23, 121, 30, 123, 9, 125, 18, 127, 229, 129, 162, 131, 226, 133, 231, 135, 225, 137, 230, 139, 233, 141, 234, 143, 176, 145, 230, 147, 251, 149, 182, 151, 244, 153, 245, 155, 253, 157, 250, 159, 128, 161, 198, 163, 209, 165, 212, 167, 193, 169, 196, 171, 203, 173, 142, 175, 198, 177, 198, 179, 213, 181, 212, 183, 212, 185, 223, 187, 156, 189, 215, 191, 174, 193, 171, 195, 176, 197, 175, 199, 169, 201, 166, 203, 165, 205, 180, 207, 177, 209, 166, 211, 189, 213, 185, 215, 182, 217, 244, 219, 214, 221, 138, 223, 136, 225, 135, 227, 196, 229, 165, 231, 195, 233, 193, 235, 204, 237, 131, 239, 159, 241, 150, 243, 129, 245, 154, 247, 157, 249, 218, 251, 154, 253, 159, 255, 105, 1, 110, 3, 97, 5, 98, 7, 40, 9, 126, 11, 99, 13, 46, 15, 124, 17, 125, 19, 117, 21, 114, 23, 56, 25, 126, 27, 105, 29, 108, 31, 73, 33, 76, 35, 67, 37, 6, 39, 70, 41, 75, 43, 88, 45, 71, 47, 70, 49, 87, 51, 20, 53, 95, 55, 86, 57, 83, 59, 72, 61, 87, 63, 33, 65, 46, 67, 45, 69, 60, 71, 41, 73, 62, 75, 37, 77, 33, 79, 62, 81, 124, 83, 94, 85, 116, 87, 37, 89, 122, 91, 43, 93, 54, 95, 5, 97, 16, 99, 1, 101, 70, 103, 9, 105, 25, 107, 31, 109, 1, 111, 19, 113, 17, 115, 24, 117, 23, 119, 11, 121, 9, 123, 65, 125, 41, 127, 233, 129, 236, 131, 183, 133, 180, 135, 215, 137, 198, 139, 227, 141, 233, 143, 249, 145, 241, 147, 245, 149, 250, 151, 220, 153, 243, 155, 239, 157, 245, 159, 244, 161, 205, 163, 244, 165, 199, 167, 218, 169, 222, 171, 197, 173, 218, 175, 217, 177, 221, 179, 218, 181, 242, 183, 209, 185, 201, 187, 215, 189, 247, 191, 174, 193, 166, 195, 161, 197, 190, 199, 134, 201, 171, 203, 161, 205, 171, 207, 132, 209, 186, 211, 177, 213, 246, 215, 155, 217, 241, 219, 247, 221, 254, 223, 141, 225, 141, 227, 128, 229, 147, 231, 132, 233, 143, 235, 204, 237, 136, 239, 145, 241, 155, 243, 152, 245, 147, 247, 156, 249, 218, 251, 136, 253, 145, 255, 32, 1, 110, 3, 107, 5, 103, 7, 108, 9, 42, 11, 104, 13, 123, 15, 98, 17, 123, 19, 122, 21, 113, 23, 56, 25, 104, 27, 121, 29, 121, 31, 73, 33, 81, 35, 80, 37, 84, 39, 73, 41, 94, 43, 69, 45, 65, 47, 94, 49, 18, 51, 82, 53, 89, 55, 74, 57, 26, 59, 72, 61, 86, 63, 37, 65, 98, 67, 49, 69, 40, 71, 36, 73, 37, 75, 45, 77, 42, 79, 112, 81, 55, 83, 34, 85, 51, 87, 54, 89, 46, 91, 47, 93, 112, 95, 106, 97, 54, 99, 12, 101, 3, 103, 72, 105, 41, 107, 71, 109, 69, 111, 80, 113, 31, 115, 27, 117, 18, 119, 13, 121, 22, 123, 25, 125, 94, 127, 230, 129, 227, 131, 237, 133, 234, 135, 237, 137, 238, 139, 172, 141, 250, 143, 255, 145, 178, 147, 248, 149, 249, 151, 249, 153, 254, 155, 178, 157, 148, 159 });
			// Assigned after EncodedBytes; Encoding.Unicode is UTF-16 little-endian.
			TextEncoding = System.Text.Encoding.Unicode;
		}

		/// <summary>
		/// XORs each byte with its own index and returns the input array itself, not a copy.
		/// </summary>
		internal static System.Byte[] XorDecode(System.Byte[] a)
		{
			unchecked
			{
				int b;

				for (b = 0; b < a.Length; b++)
				{
					// Inside unchecked, the byte cast keeps only the low 8 bits instead of
					// throwing, so index 300 acts as 44; a byte 0x41 at index 3 becomes 0x42, and
					// running the same pass again restores the input.
					a[b] = (System.Byte)(a[b] ^ b);
				}
			}
			return a;
		}
	}
}

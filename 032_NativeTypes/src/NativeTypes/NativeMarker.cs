/*
 * Reset takes two pointers but has an empty body, so it changes nothing.
 */
namespace NativeTypes
{
	[System.Runtime.CompilerServices.NativeCppClass]
	internal struct NativeMarker
	{
		[System.Runtime.CompilerServices.SpecialName]
		public static unsafe void Reset(NativeMarker* b, NativeMarker* c)
		{
		}
	}
}

/*
 * Duplicate forwards both record pointers, unchanged and in order, to
 * NativeStructs.DuplicateNativeRecord.
 */
namespace NativeTypes
{
	[System.Runtime.CompilerServices.NativeCppClass]
	internal struct NativeRecord
	{
		[System.Runtime.CompilerServices.SpecialName]
		public static unsafe void Duplicate(NativeRecord* b, NativeRecord* c)
		{
			NativeStructs.DuplicateNativeRecord(b, c);
		}
	}
}

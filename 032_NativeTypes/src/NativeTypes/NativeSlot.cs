/*
 * Clone forwards both slot pointers, in the given order, to NativeStructs.CloneNativeSlot.
 */
namespace NativeTypes
{
	[System.Runtime.CompilerServices.NativeCppClass]
	internal struct NativeSlot
	{
		[System.Runtime.CompilerServices.SpecialName]
		public static unsafe void Clone(NativeSlot* b, NativeSlot* c)
		{
			NativeStructs.CloneNativeSlot(b, c);
		}
	}
}

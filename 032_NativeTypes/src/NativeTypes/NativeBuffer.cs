/*
 * Opaque 28-byte value with sequential layout; copying and destroying it are both handed to
 * NativeStructs through raw pointers.
 */
namespace NativeTypes
{
	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Size = 28)]
	[System.Runtime.CompilerServices.NativeCppClass]
	[System.Runtime.CompilerServices.UnsafeValueType]
	internal struct NativeBuffer
	{
		[System.Runtime.CompilerServices.SpecialName]
		public static unsafe void Copy(NativeBuffer* b, NativeBuffer* c)
		{
			// Both pointers are passed on unchanged and in the same order.
			NativeStructs.CopyNativeBuffer(b, c);
		}

		[System.Runtime.CompilerServices.SpecialName]
		public static unsafe void Destroy(NativeBuffer* b)
		{
			NativeStructs.DestroyNativeBuffer(b);
		}
	}
}

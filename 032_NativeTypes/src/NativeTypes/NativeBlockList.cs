using System;
using System.Runtime.InteropServices;

namespace NativeTypes
{
	/// <summary>
	/// A chain of raw memory blocks that belong to a string convertor and are freed together.
	/// Each block starts with the pointer to the previous block; the data follows. The fields at
	/// offsets 4 to 15 start as zero (StringConvertorBase.InternalInit).
	/// </summary>
	[StructLayout(LayoutKind.Sequential, Size = 16)]
	internal unsafe struct NativeBlockList
	{
		public int m_nReserved;
		public int m_nCount;
		public IntPtr m_pFirst;

		/// <summary>
		/// Returns a new block of size bytes, freed by Clear.
		/// </summary>
		public static void* Alloc(NativeBlockList* b, int size)
		{
			IntPtr block = Marshal.AllocHGlobal(IntPtr.Size + size);
			*(IntPtr*)block = b->m_pFirst;
			b->m_pFirst = block;
			b->m_nCount++;
			return (byte*)block + IntPtr.Size;
		}

		public static void Clear(NativeBlockList* b)
		{
			while (b->m_pFirst != IntPtr.Zero)
			{
				IntPtr block = b->m_pFirst;
				b->m_pFirst = *(IntPtr*)block;
				Marshal.FreeHGlobal(block);
			}
			b->m_nCount = 0;
		}
	}
}

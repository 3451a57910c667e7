/*
 * 16-byte value whose assignment and release are delegated to NativeStructs.
 */
namespace dalvaRo
{
	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Size = 16)]
	[System.Runtime.CompilerServices.NativeCppClass]
	internal struct XmlRpcValue
	{
		/// <summary>
		/// The first four bytes of b are set to 0 before AssignXmlRpcValue runs, so that call
		/// always sees them cleared.
		/// </summary>
		[System.Runtime.CompilerServices.SpecialName]
		public static unsafe void Assign(XmlRpcValue* b, XmlRpcValue* c)
		{
			*(int*)b = 0;
			NativeStructs.AssignXmlRpcValue(b, c);
		}

		[System.Runtime.CompilerServices.SpecialName]
		public static unsafe void Release(XmlRpcValue* b)
		{
			NativeStructs.ReleaseXmlRpcValue(b);
		}
	}
}

/// <summary>
/// The global functions behind the NativeTypes and dalvaRo structs (managed). The structs own no
/// memory of their own, so copying is a plain copy of their bytes and releasing clears them.
/// </summary>
internal static unsafe class NativeStructs
{
	public static void CopyNativeBuffer(NativeTypes.NativeBuffer* b, NativeTypes.NativeBuffer* c)
	{
		*b = *c;
	}

	public static void DestroyNativeBuffer(NativeTypes.NativeBuffer* b)
	{
		*b = default(NativeTypes.NativeBuffer);
	}

	public static void DuplicateNativeRecord(NativeTypes.NativeRecord* b, NativeTypes.NativeRecord* c)
	{
		*b = *c;
	}

	public static void CloneNativeSlot(NativeTypes.NativeSlot* b, NativeTypes.NativeSlot* c)
	{
		*b = *c;
	}

	public static void AssignXmlRpcValue(dalvaRo.XmlRpcValue* b, dalvaRo.XmlRpcValue* c)
	{
		*b = *c;
	}

	public static void ReleaseXmlRpcValue(dalvaRo.XmlRpcValue* b)
	{
		*b = default(dalvaRo.XmlRpcValue);
	}
}

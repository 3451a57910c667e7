using System;
using System.Runtime.InteropServices;

/// <summary>
/// The global functions of the settings client (managed): raw memory from the process heap and the
/// client's connect data. The client keeps no managed references, only a copy of the host name in
/// raw memory and the port.
/// </summary>
internal static unsafe class NativeModule
{
	/// <summary>
	/// Returns size bytes of zeroed raw memory; free it with delete.
	/// </summary>
	public static void* @new(uint size)
	{
		byte* p = (byte*)Marshal.AllocHGlobal((int)size);
		for (uint i = 0; i < size; i++)
			p[i] = 0;
		return p;
	}

	public static void delete(void* p)
	{
		if (p != null)
			Marshal.FreeHGlobal((IntPtr)p);
	}

	public static dalvaRo.XmlRpcClient* ConstructXmlRpcClient(dalvaRo.XmlRpcClient* p, int flags)
	{
		p->m_pHost = IntPtr.Zero;
		p->m_nPort = 0;
		return p;
	}

	/// <summary>
	/// Keeps a copy of the host name and the port; the requests go to http://host:port/RPC2.
	/// </summary>
	public static void ConnectXmlRpcClient(dalvaRo.XmlRpcClient* p, char* host, int port)
	{
		DisconnectXmlRpcClient(p);
		p->m_pHost = Marshal.StringToHGlobalUni(new string(host));
		p->m_nPort = port;
	}

	public static void DisconnectXmlRpcClient(dalvaRo.XmlRpcClient* p)
	{
		if (p->m_pHost != IntPtr.Zero)
			Marshal.FreeHGlobal(p->m_pHost);
		p->m_pHost = IntPtr.Zero;
		p->m_nPort = 0;
	}
}

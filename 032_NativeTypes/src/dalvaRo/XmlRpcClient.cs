namespace dalvaRo
{
	/// <summary>
	/// The settings client's connect data in raw memory: the host name (a copy made by
	/// NativeModule.ConnectXmlRpcClient, null when not connected) and the port.
	/// </summary>
	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)]
	internal struct XmlRpcClient
	{
		public System.IntPtr m_pHost;
		public int m_nPort;
	}
}

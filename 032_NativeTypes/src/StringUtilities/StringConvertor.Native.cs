namespace StringUtilities
{
	internal partial class StringConvertor
	{
		public StringConvertor(string s)
		{
			m_String = s;
		}

		/// <summary>
		/// A zero-terminated copy of the string in raw memory, valid until the convertor is
		/// disposed.
		/// </summary>
		public unsafe char* NativeCharPtr
		{
			get
			{
				char* p = (char*)NativeTypes.NativeBlockList.Alloc(m_vec_hglobal, (m_String.Length + 1) * sizeof(char));
				for (int i = 0; i < m_String.Length; i++)
					p[i] = m_String[i];
				p[m_String.Length] = '\0';
				return p;
			}
		}
	}
}

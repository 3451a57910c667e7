namespace StringUtilities
{
	internal abstract partial class StringConvertorBase
	{
		/// <summary>
		/// Frees every block the convertor handed out and the two block lists; a second call does
		/// nothing.
		/// </summary>
		protected unsafe void InternalCleanUp()
		{
			if (m_vec_hglobal != null)
			{
				NativeTypes.NativeBlockList.Clear(m_vec_hglobal);
				NativeModule.delete(m_vec_hglobal);
				m_vec_hglobal = null;
			}
			if (m_vec_bstr != null)
			{
				NativeTypes.NativeBlockList.Clear(m_vec_bstr);
				NativeModule.delete(m_vec_bstr);
				m_vec_bstr = null;
			}
		}
	}
}

namespace PelraVo
{
	public partial class CLearningFilterMgr
	{
		/// <summary>
		/// Reads serverpath + "Training\good.keywordlist" and "Training\bad.keywordlist"; changes not
		/// saved before are dropped.
		/// </summary>
		public unsafe void LoadLearningLists(string serverpath)
		{
			m_sServerpath = serverpath;
			KeyWordEngine.LoadKeyWords(_words->m_nGoodList, serverpath + "Training\\good.keywordlist");
			KeyWordEngine.LoadKeyWords(_words->m_nBadList, serverpath + "Training\\bad.keywordlist");
			m_bLearningLoaded = true;
			m_bLearningListsChanged = false;
		}

		/// <summary>
		/// The keywords (MSPAMKEYWORD) of the "BAD" list, or of the "GOOD" list for any other flag.
		/// </summary>
		public unsafe object[] GetLearningList(string flag)
		{
			if (flag == "BAD")
				return KeyWordEngine.GetKeyWords(_words->m_nBadList, _words->m_nGoodList);
			return KeyWordEngine.GetKeyWords(_words->m_nGoodList, _words->m_nBadList);
		}

		protected virtual unsafe void Dispose(bool disposing)
		{
			if (_words != null)
			{
				KeyWordEngine.delete(_words);
				_words = null;
			}
		}
	}
}

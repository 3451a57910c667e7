using System;

namespace PelraVo
{
	public partial class CLearningFilterMgr : IDisposable 
	{
		public CLearningFilterMgr(CLearningFilterMgr p)
		{
			m_bLearningLoaded = false;
			m_bLearningListsChanged = false;
			m_bGoodLoaded = true;
			m_bBadLoaded = true;
			m_bLocked = false;

			unsafe
			{
				// If the allocation returns null, _words is left null; if construction throws, the
				// finally block frees the raw block.
				CSpamKeyWords* p1 = (CSpamKeyWords*)KeyWordEngine.@new((uint)sizeof(CSpamKeyWords));
				bool constructed = false;
				try
				{
					if (p1 == null)
						this._words = null;
					else
						this._words = KeyWordEngine.ConstructSpamKeyWords(p1);
					constructed = true;
				}
				finally
				{
					if (!constructed)
						KeyWordEngine.delete(p1);
				}
			}

		}

		public CLearningFilterMgr()
		{
			m_bLearningLoaded = false;
			m_bLearningListsChanged = false;
			m_bLocked = false;

			unsafe
			{
				CSpamKeyWords* p1 = (CSpamKeyWords*)KeyWordEngine.@new((uint)sizeof(CSpamKeyWords));
				bool constructed = false;
				try
				{
					if (p1 == null)
						this._words = null;
					else
						this._words = KeyWordEngine.ConstructSpamKeyWords(p1);
					constructed = true;
				}
				finally
				{
					if (!constructed)
						KeyWordEngine.delete(p1);
				}
			}
			m_bGoodLoaded = true;
			m_bBadLoaded = true;
		}

		public unsafe void SaveLearningLists()
		{
			if (m_bLearningListsChanged)
			{
				if (!m_bLocked)
				{
					m_bLocked = false;

				}

				// Writes both lists back to their files; clearing the flag below makes a repeat
				// call do nothing until more learning happens.
				KeyWordEngine.SaveKeyWords(_words->m_nGoodList);
				KeyWordEngine.SaveKeyWords(_words->m_nBadList);

				m_bLearningListsChanged = false;
			}
		}

		public bool LearnAdd(string pMsg,string flag)
		{

				unsafe
			{
		
				StringUtilities.StringConvertor str = null;

				// Any flag other than "GOOD" or "BAD" keeps type 0 and is learned as legitimate.
				SPAMWORDFLAG flag_type=SPAMWORDFLAG.GOOD;
				// to check the  the keyword attached with true or false
				// as we know  0 for unspam and 1 for spam 
				if (flag =="GOOD")
					flag_type=SPAMWORDFLAG.GOOD;

				if (flag =="BAD")
					flag_type=SPAMWORDFLAG.BAD;

				

			// The integer division truncates before the conversion to double, so 307,199
			// characters gives 299 and is learned, while 307,200 gives 300 and is skipped with a
			// false return.
			double length= pMsg.Length/1024;
			if (length < 300.000)
				{


					str= new StringUtilities.StringConvertor(pMsg); 
			
					try
					{
						KeyWordEngine.Learn(_words, str.NativeCharPtr, flag_type);
						// Set only after Learn returns, so a throwing Learn leaves the changed
						// flag as it was.
						m_bLearningListsChanged = true;
					}
					finally
					{
						// Releases the native copy of the message even when Learn throws.
						str.Dispose();
					}
			
					return true;
				}
			}

		return false;
		}


		public bool LearnRemove(string pMsg,string flag)
		{
			// Returns false without touching the lists while a removal holds the lock.
			if (m_bLocked)
				return false;


			unsafe
			{
				StringUtilities.StringConvertor str = null;

				SPAMWORDFLAG flag_type=SPAMWORDFLAG.GOOD;
					// to check the  the keyword attached with true or false
					// as we know  0 for unspam and 1 for spam 
					if (flag =="GOOD")
						flag_type=SPAMWORDFLAG.GOOD;

					if (flag =="BAD")
						flag_type=SPAMWORDFLAG.BAD;

					str = new StringUtilities.StringConvertor(pMsg); 
		
				try
				{
					m_bLocked = true;
					KeyWordEngine.RemoveKeyWord(_words, str.NativeCharPtr, flag_type);
					m_bLocked = false;
				}
				finally
				{
					str.Dispose();
				}
			}

			return true;
		}

	public bool RemoveFromList(string keywords,string flag)
		{


			  unsafe
				{
					StringUtilities.StringConvertor str = null;
					SPAMWORDFLAG flag_type=SPAMWORDFLAG.GOOD;
						// to check the  the keyword attached with true or false
						// as we know  0 for unspam and 1 for spam 
						if (flag =="GOOD")
							flag_type=SPAMWORDFLAG.GOOD;

						if (flag =="BAD")
							flag_type=SPAMWORDFLAG.BAD;



				

				str = new StringUtilities.StringConvertor(keywords); 
					try
					{
						m_bLocked = true;
						KeyWordEngine.RemoveKeyWord(_words,str.NativeCharPtr,flag_type);
					}
					finally
					{
						m_bLocked = false;
						str.Dispose();
					}
				}

				return true;
		}

		public string GetLastError()
		{
			return m_sLastError;
		}
 
		/// <summary>
		/// Implements dispose rutines
		/// </summary>
		public void Dispose() 
		{
			this.Dispose(true);
			// Take yourself off the finalization queue 
			// to prevent finalization code for this object
			// from executing a second time.
			System.GC.SuppressFinalize(this);
		}	
	
		//private
		private string m_sLastError;
		private bool m_bGoodLoaded;
		private bool m_bBadLoaded;



	
		//public 
		public  bool m_bLearningLoaded;
		public bool m_bLearningListsChanged;
		public bool m_bLocked ;
		public unsafe CSpamKeyWords* _words;
		public string m_sServerpath;
	}
}

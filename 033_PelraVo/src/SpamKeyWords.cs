using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;

namespace PelraVo
{
	/// <summary>
	/// 0: legitimate mail ("GOOD"), 1: spam ("BAD").
	/// </summary>
	public enum SPAMWORDFLAG
	{
		GOOD = 0,
		BAD = 1
	}

	/// <summary>
	/// One keyword of a learning list: the word, how often it was learned in that list, and its
	/// probability in percent (see KeyWordEngine.GetKeyWords).
	/// </summary>
	public struct MSPAMKEYWORD
	{
		public string word;
		public double probability;
		public int count;
	}

	/// <summary>
	/// A manager's handles of its two keyword lists (12 bytes of raw memory): the good list and the
	/// bad list.
	/// </summary>
	[System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Size = 12)]
	public struct CSpamKeyWords
	{
		public int m_nGoodList;
		public int m_nBadList;
	}

	/// <summary>
	/// The keyword learning engine (managed). There is one pair of lists per process, as the
	/// service keeps one pair of files, so every CLearningFilterMgr works on the same lists.
	/// File format of Training\good.keywordlist and Training\bad.keywordlist: UTF-8 text, one line
	/// per word, "word&lt;TAB&gt;count".
	/// A word is a run of letters or digits, lower-cased; runs shorter than 3 or longer than 30
	/// characters are not learned.
	/// </summary>
	internal static unsafe class KeyWordEngine
	{
		private class KeyWordList
		{
			public string m_sFile;
			public bool m_bChanged;
			public SortedDictionary<string, int> m_Words = new SortedDictionary<string, int>(StringComparer.Ordinal);

			public void Save()
			{
				List<string> lines = new List<string>();
				foreach (KeyValuePair<string, int> entry in m_Words)
					lines.Add(entry.Key + "\t" + entry.Value.ToString(CultureInfo.InvariantCulture));
				File.WriteAllLines(m_sFile, lines);
				m_bChanged = false;
			}
		}

		private static readonly KeyWordList[] s_Lists = { new KeyWordList(), new KeyWordList() };

		public static void* @new(uint size)
		{
			return NativeModule.@new(size);
		}

		public static void delete(void* p)
		{
			NativeModule.delete(p);
		}

		public static CSpamKeyWords* ConstructSpamKeyWords(CSpamKeyWords* p)
		{
			p->m_nGoodList = (int)SPAMWORDFLAG.GOOD;
			p->m_nBadList = (int)SPAMWORDFLAG.BAD;
			return p;
		}

		private static int ListOf(CSpamKeyWords* p, SPAMWORDFLAG flag)
		{
			return flag == SPAMWORDFLAG.BAD ? p->m_nBadList : p->m_nGoodList;
		}

		public static void LoadKeyWords(int list, string file)
		{
			lock (s_Lists)
			{
				KeyWordList l = s_Lists[list];
				l.m_Words.Clear();
				foreach (string line in File.ReadAllLines(file, Encoding.UTF8))
				{
					int tab = line.LastIndexOf('\t');
					if (tab > 0)
						l.m_Words[line.Substring(0, tab)] = int.Parse(line.Substring(tab + 1), CultureInfo.InvariantCulture);
				}
				l.m_sFile = file;
				l.m_bChanged = false;
			}
		}

		/// <summary>
		/// The words of a list; a word's probability is its share, in percent, of all its
		/// occurrences in this list and the other one: 100 * count / (count + count in other).
		/// </summary>
		public static object[] GetKeyWords(int list, int other)
		{
			lock (s_Lists)
			{
				List<object> result = new List<object>();
				foreach (KeyValuePair<string, int> entry in s_Lists[list].m_Words)
				{
					int otherCount;
					s_Lists[other].m_Words.TryGetValue(entry.Key, out otherCount);
					MSPAMKEYWORD k = new MSPAMKEYWORD();
					k.word = entry.Key;
					k.count = entry.Value;
					k.probability = entry.Value + otherCount == 0 ? 0 : Math.Round(100.0 * entry.Value / (entry.Value + otherCount), 2);
					result.Add(k);
				}
				return result.ToArray();
			}
		}

		/// <summary>
		/// Counts every word of the message in the list of flag; the list is written by
		/// SaveKeyWords.
		/// </summary>
		public static void Learn(CSpamKeyWords* p, char* msg, SPAMWORDFLAG flag)
		{
			string text = new string(msg);
			lock (s_Lists)
			{
				KeyWordList l = s_Lists[ListOf(p, flag)];
				int start = 0;
				for (int i = 0; i <= text.Length; i++)
				{
					if (i < text.Length && char.IsLetterOrDigit(text[i]))
						continue;
					if (i - start >= 3 && i - start <= 30)
					{
						string word = text.Substring(start, i - start).ToLowerInvariant();
						int count;
						l.m_Words.TryGetValue(word, out count);
						l.m_Words[word] = count + 1;
						l.m_bChanged = true;
					}
					start = i + 1;
				}
			}
		}

		/// <summary>
		/// Removes the given space-separated words from the list of flag and writes the list back
		/// at once (the callers of a removal keep no save step).
		/// </summary>
		public static void RemoveKeyWord(CSpamKeyWords* p, char* words, SPAMWORDFLAG flag)
		{
			lock (s_Lists)
			{
				KeyWordList l = s_Lists[ListOf(p, flag)];
				bool removed = false;
				foreach (string word in new string(words).Split((char[])null, StringSplitOptions.RemoveEmptyEntries))
					removed |= l.m_Words.Remove(word);
				if (removed)
					l.Save();
			}
		}

		/// <summary>
		/// Hands a list back after learning: writes it to its file if it changed since it was loaded.
		/// </summary>
		public static void SaveKeyWords(int list)
		{
			lock (s_Lists)
			{
				if (s_Lists[list].m_bChanged)
					s_Lists[list].Save();
			}
		}
	}
}

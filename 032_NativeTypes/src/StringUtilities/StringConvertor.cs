/*
 * Hands out the stored m_String, as-is through op_Implicit and ToString, or copied into a char
 * array.
 */
using System.Runtime.CompilerServices;

#pragma warning disable

namespace StringUtilities
{
	internal partial class StringConvertor : StringConvertorBase
	{
		[SpecialName]
		public string op_Implicit()
		{
			return m_String;
		}

		public override string ToString()
		{
			return m_String;
		}

		/// <summary>
		/// Each read allocates a new array, and a null m_String throws here.
		/// </summary>
		public char[] CharArray => m_String.ToCharArray();

		protected string m_String;
	}
}

using Microsoft.VisualBasic;

namespace FreeSCAN
{
	internal static class Mod996
	{
		// A number tag is a whole number from 0 to 999; anything else means none ("").
		public static string MakeItKosherNumTag(string strTag)
		{
			string text = Strings.Trim(strTag);
			if (text == "" || !Information.IsNumeric(text))
				return "";
			double value = Conversion.Val(text);
			if (value < 0 || value > 999 || value != System.Math.Floor(value))
				return "";
			return ((int)value).ToString();
		}

		// Mid() that takes no text as empty: 1-based start, never throws past the end.
		public static string OldMid(string strText, int intStart, int intLength)
		{
			return Strings.Mid(strText ?? "", intStart, intLength);
		}
	}
}

using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace FreeSCAN
{
	// Justifies a name within the scanner's 16-character display.
	internal class frmJust : Form
	{
		public string Justify(ref string strText, ref string strAlign)
		{
			string text = Strings.Trim(strText);
			if (text.Length >= 16)
				return Strings.Left(text, 16);
			switch (strAlign)
			{
				case "R":
					return text.PadLeft(16);
				case "C":
					return text.PadLeft((16 + text.Length) / 2).PadRight(16);
				default:
					return text;
			}
		}
	}
}

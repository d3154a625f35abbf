using System;
using System.Windows.Forms;

namespace FreeSCAN
{
	internal static class Program
	{
		[STAThread]
		public static void Main()
		{
			Application.EnableVisualStyles();
			My.MyProject.Forms.frmSplash.Show();
			Application.Run(My.MyProject.Forms.frmSystemEditor);
		}
	}
}

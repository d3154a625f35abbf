/*
 * Builds a centered, fixed-size window without a control box or taskbar entry that shows the
 * product name and version. A 2000 ms timer started in the constructor, or a click on the title,
 * closes it.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace FreeSCAN
{
	// Shown while the main window starts; closes itself after a moment or on a click.
	internal class frmSplash : Form
	{
		readonly Timer tmrClose = new Timer { Interval = 2000 };

		public frmSplash()
		{
			FormBorderStyle = FormBorderStyle.FixedDialog;
			StartPosition = FormStartPosition.CenterScreen;
			ControlBox = false;
			ShowInTaskbar = false;
			Size = new Size(360, 160);
			Text = Application.ProductName;
			Label lblTitle = new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleCenter, Font = new Font(Font.FontFamily, 14f), Text = Application.ProductName + " " + Application.ProductVersion };
			lblTitle.Click += (s, e) => Close();
			Controls.Add(lblTitle);
			tmrClose.Tick += (s, e) => Close();
			tmrClose.Start();
		}
	}
}

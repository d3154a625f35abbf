/*
 * Opens a scanner link as soon as the window is built, polls its GLG reply every half second into
 * a monospace display, and sends key presses from four buttons. Connect, Poll and SendKey share
 * Link. Connect replaces the link, and a failed poll stops the timer until Connect succeeds again.
 * Current points to the open window. Closing the form clears Current, disposes the link and resets
 * Module1.blnRmtCtlMode.
 */
using System;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.IO.Ports;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	// Remote control: shows what the scanner receives and sends its keys while the window is open (Module1.blnRmtCtlMode).
	internal class frmRemote : Form
	{
		public static frmRemote Current;
		public ScannerLink Link;
		readonly Label lblDisplay = new Label { Dock = DockStyle.Fill, Font = new Font(FontFamily.GenericMonospace, 12f), BackColor = Color.Black, ForeColor = Color.Lime };
		internal readonly Label lblStatus = new Label { Dock = DockStyle.Bottom, Height = 20 };
		readonly Timer tmrPoll = new Timer { Interval = 500 };

		public frmRemote()
		{
			Current = this;
			Text = "Remote control";
			Size = new Size(460, 260);
			FlowLayoutPanel keys = new FlowLayoutPanel { Dock = DockStyle.Bottom, Height = 34 };
			foreach (string key in new[] { "S", "H", "<", ">" })
			{
				// S and H show as Scan and Hold, and the arrows show as they are. Each button
				// sends its own key text.
				Button cmdKey = new Button { Text = key == "S" ? "Scan" : key == "H" ? "Hold" : key, Width = 60 };
				cmdKey.Click += (s, e) => SendKey(key);
				keys.Controls.Add(cmdKey);
			}
			Controls.AddRange(new Control[] { lblDisplay, keys, lblStatus, ScannerLink.PortBar() });
			Button cmdConnect = new Button { Text = "Connect", Bounds = new Rectangle(370, 4, 70, 24) };
			cmdConnect.Click += (s, e) => Connect();
			// Controls[3] is the port bar, the last control in the AddRange above, so the Connect
			// button lands on it.
			Controls[3].Controls.Add(cmdConnect);
			tmrPoll.Tick += (s, e) => Poll();
			FormClosed += (s, e) =>
			{
				tmrPoll.Stop();
				Link?.Dispose();
				Current = null;
				Module1.blnRmtCtlMode = false;
				My.MyProject.Forms.frmSystemEditor.Visible = true;
			};
			Connect();
		}

		public void Connect()
		{
			// An earlier link is disposed before a new one opens, so only one port is held at a
			// time.
			Link?.Dispose();
			Link = null;
			try
			{
				Link = new ScannerLink(null);
				lblStatus.Text = "Connected to " + Link.Port.PortName;
				// One poll right away fills the display before the first tick.
				Poll();
				tmrPoll.Start();
			}
			catch (Exception ex)
			{
				tmrPoll.Stop();
				lblStatus.Text = ex.Message;
			}
		}

		// Shows the scanner's display: system, group, channel, frequency or talkgroup, scan/hold.
		public void Poll()
		{
			try
			{
				string[] glg = Link.Send("GLG");
				// Fields 4 to 6 become three lines. The next line is a TGID line when field 3 has
				// text, otherwise the frequency from field 1 followed by field 2. Field 7 comes
				// last.
				lblDisplay.Text = glg[4] + "\r\n" + glg[5] + "\r\n" + glg[6] + "\r\n" + (glg[3] != "" ? "TGID " + glg[3] : ScannerLink.FromScanFreq(glg[1]) + " " + glg[2]) + "\r\n" + glg[7];
			}
			catch (Exception ex)
			{
				// Any failure stops polling, for example a reply with too few fields or no link.
				// Connect restarts it.
				tmrPoll.Stop();
				lblStatus.Text = ex.Message;
			}
		}

		public void SendKey(string strKey)
		{
			if (Link == null)
				return;
			try
			{
				// Sends KEY with the key and "P", then polls so the display follows the key at
				// once.
				Link.Send("KEY", strKey, "P");
				Poll();
			}
			catch (Exception ex)
			{
				lblStatus.Text = ex.Message;
			}
		}
	}
}

/*
 * Lays out nineteen labelled boxes for RadioSetting slots 0 to 18 and moves their values between
 * the boxes, the open file and the scanner over a ScannerLink. SettingCmds and SettingCounts split
 * the nineteen slots command by command, and ReadSettings and WriteSettings walk both tables in
 * step. Box edits reach RadioSetting only through SaveData, which runs on closing and before a
 * write. LoadData refills the boxes after a read. Each scanner job opens its own link and reports
 * success or the error message on the status label.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace FreeSCAN
{
	// The scanner's own settings (Module1.RadioSetting[0..18]): shown, edited, read from and written to the scanner.
	internal class frmRadioPref246 : Form
	{
		// Each settings command of the scanner and how many RadioSetting entries (in order from 0) its fields fill.
		static readonly string[] SettingCmds = { "BLT", "KBP", "CNT", "VOL", "SQL", "BSV", "PRI", "OMS", "WXS" };
		/// <summary>
		/// The counts add up to 19 (3+3+1+1+1+2+3+4+1), matching the 19 names and boxes. For
		/// example, BLT fills slots 0 to 2, KBP 3 to 5 and OMS 14 to 17.
		/// </summary>
		static readonly int[] SettingCounts = { 3, 3, 1, 1, 1, 2, 3, 4, 1 };
		static readonly string[] SettingNames = { "Backlight event", "Backlight colour", "Backlight dimmer", "Key beep level", "Key lock", "Key safe", "Contrast", "Volume", "Squelch", "Battery save", "Charge time", "Priority mode", "Priority interval", "Priority max. channels", "Opening line 1", "Opening line 2", "Opening line 3", "Opening line 4", "Weather priority" };
		public TextBox[] txtSetting = new TextBox[19];
		public Label lblStatus = new Label { Dock = DockStyle.Bottom, Height = 36 };

		public frmRadioPref246()
		{
			Text = "Scanner settings";
			Size = new Size(460, 640);
			TableLayoutPanel table = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = 2, AutoScroll = true };
			for (int i = 0; i <= 18; i++)
			{
				txtSetting[i] = new TextBox { Width = 200 };
				table.Controls.Add(new Label { Text = SettingNames[i], AutoSize = true, Anchor = AnchorStyles.Left });
				table.Controls.Add(txtSetting[i]);
			}
			FlowLayoutPanel buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, Height = 34 };
			Button cmdRead = new Button { Text = "Read", Width = 80 };
			Button cmdWrite = new Button { Text = "Write", Width = 80 };
			Button cmdClose = new Button { Text = "Close", Width = 80 };
			cmdRead.Click += (s, e) => ReadFromScanner();
			cmdWrite.Click += (s, e) => WriteToScanner();
			cmdClose.Click += (s, e) => Close();
			buttons.Controls.AddRange(new Control[] { cmdRead, cmdWrite, cmdClose });
			Controls.AddRange(new Control[] { table, buttons, lblStatus, ScannerLink.PortBar() });
			// Closing always keeps the edits in the open file, whichever way the form is closed.
			FormClosing += (s, e) => SaveData();
			// Closing shows the system editor again.
			FormClosed += (s, e) => My.MyProject.Forms.frmSystemEditor.Visible = true;
		}

		public void LoadData()
		{
			for (int i = 0; i <= 18; i++)
				txtSetting[i].Text = Module1.RadioSetting[i] ?? "";
		}

		// Keeps the edited values in the open file.
		void SaveData()
		{
			for (int i = 0; i <= 18; i++)
			{
				// Null counts as empty, so an unset slot with an empty box is not marked as
				// changed.
				if (txtSetting[i].Text != (Module1.RadioSetting[i] ?? ""))
				{
					Module1.RadioSetting[i] = txtSetting[i].Text;
					Module1.MarkChange();
				}
			}
		}

		public static void ReadSettings(ScannerLink link)
		{
			// i is the first slot of command c and grows by that command's count after each
			// command. For example, it reaches 9 at BSV.
			for (int c = 0, i = 0; c < SettingCmds.Length; i += SettingCounts[c++])
			{
				string[] reply = link.Send(SettingCmds[c]);
				for (int f = 0; f < SettingCounts[c]; f++)
					Module1.RadioSetting[i + f] = f + 1 < reply.Length ? reply[f + 1] : "";
			}
		}

		// Writes the settings the open file holds (a setting never given is left as the scanner has it). In program mode.
		public static void WriteSettings(ScannerLink link)
		{
			for (int c = 0, i = 0; c < SettingCmds.Length; i += SettingCounts[c++])
			{
				// Each command is sent with its slots in order, for example BSV with the values of
				// slots 9 and 10.
				string[] values = Enumerable.Range(i, SettingCounts[c]).Select(f => Module1.RadioSetting[f]).ToArray();
				if (values.All(v => v != null))
					link.Send(new[] { SettingCmds[c] }.Concat(values).ToArray());
			}
		}

		public bool ReadFromScanner()
		{
			return Job("Read the scanner's settings.", link =>
			{
				ReadSettings(link);
				LoadData();
				// A read replaces values in the open file, so the change is marked.
				Module1.MarkChange();
			});
		}

		public bool WriteToScanner()
		{
			// Box edits go to RadioSetting first, so the write sends what the form shows.
			SaveData();
			for (int i = 0; i <= 18; i++)
				Module1.RadioSetting[i] ??= "";
			return Job("Wrote the settings to the scanner.", link =>
			{
				// PRG comes before the settings, and the finally sends EPG even when a write
				// throws.
				link.Send("PRG");
				try
				{
					WriteSettings(link);
				}
				finally
				{
					link.Send("EPG");
				}
			});
		}

		bool Job(string strDone, Action<ScannerLink> job)
		{
			lblStatus.Text = "Talking to the scanner...";
			// DoEvents lets the label repaint before the blocking serial work starts.
			Application.DoEvents();
			try
			{
				// The link is disposed when the job ends or throws. Any exception, including one
				// from opening the link, shows its message and gives false.
				using (ScannerLink link = new ScannerLink(null))
					job(link);
				lblStatus.Text = strDone;
				return true;
			}
			catch (Exception ex)
			{
				lblStatus.Text = ex.Message;
				return false;
			}
		}
	}
}

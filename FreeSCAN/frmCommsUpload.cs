using System;
using System.ComponentModel;
using System.Drawing;
using System.IO.Ports;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.Compatibility.VB6;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	// Upload: writes the open file's systems (their sites, groups, channels, talkgroups) and settings to the scanner.
	// optWriteMode 0 adds them to what the scanner holds, 1 replaces all of its systems.
	internal class frmCommsUpload : Form
	{
		readonly IContainer components = new Container();
		public SerialPort msc = new SerialPort();
		public RadioButtonArray optWriteMode;
		public CheckedListBox lstSystems = new CheckedListBox { Bounds = new Rectangle(8, 40, 260, 200), CheckOnClick = true };
		public Label lblStatus = new Label { Bounds = new Rectangle(8, 276, 420, 40) };
		public ProgressBar prgUpload = new ProgressBar { Bounds = new Rectangle(8, 250, 420, 18) };
		readonly Button cmdUpload = new Button { Text = "Upload", Bounds = new Rectangle(280, 170, 70, 26) };

		public frmCommsUpload()
		{
			optWriteMode = new RadioButtonArray(components);
			for (short i = 0; i <= 1; i++)
				optWriteMode.SetIndex(new RadioButton { Text = i == 0 ? "Add to the scanner's systems" : "Replace all of the scanner's systems", Bounds = new Rectangle(280, 48 + 30 * i, 160, 28) }, i);
			optWriteMode[1].Checked = true;
			Text = "Upload to scanner";
			Size = new Size(460, 360);
			Button cmdClose = new Button { Text = "Close", Bounds = new Rectangle(358, 170, 70, 26) };
			cmdUpload.Click += (s, e) => Upload();
			cmdClose.Click += (s, e) => Close();
			Controls.AddRange(new Control[] { optWriteMode[0], optWriteMode[1], lstSystems, prgUpload, lblStatus, cmdUpload, cmdClose, ScannerLink.PortBar() });
			FormClosing += (s, e) => e.Cancel = msc.IsOpen;
			FormClosed += (s, e) => My.MyProject.Forms.frmSystemEditor.Visible = true;
		}

		public void initForm()
		{
			prgUpload.Value = 0;
			cmdUpload.Enabled = true;
			lblStatus.Text = "Choose the systems to write and press Upload.";
		}

		// The open file's systems to choose from, all checked.
		public void LoadList()
		{
			lstSystems.Items.Clear();
			foreach (int s in Module1.UsedSystems())
				lstSystems.Items.Add(new SysItem { Sys = s, Name = Module1.varSite[s, 0, 0, 1] }, true);
		}

		class SysItem
		{
			public int Sys;
			public string Name;
			public override string ToString() => Name;
		}

		// Writes the checked systems and the settings; true when all went through. Progress and errors show in lblStatus.
		public bool Upload()
		{
			cmdUpload.Enabled = false;
			prgUpload.Maximum = lstSystems.CheckedItems.Count + 1;
			prgUpload.Value = 0;
			try
			{
				using (ScannerLink link = new ScannerLink(msc))
				{
					link.Send("PRG");
					try
					{
						if (optWriteMode[1].Checked)
							link.Send("CLR");
						foreach (SysItem item in lstSystems.CheckedItems)
						{
							Report("Writing " + item.Name + "...");
							WriteSystem(link, item.Sys);
							prgUpload.Value++;
						}
						Report("Writing the scanner's settings...");
						frmRadioPref246.WriteSettings(link);
					}
					catch
					{
						try { link.Send("EPG"); } catch { }
						throw;
					}
					link.Send("EPG");
				}
				prgUpload.Value = prgUpload.Maximum;
				Report("Upload complete: " + lstSystems.CheckedItems.Count + " system(s) written.");
				return true;
			}
			catch (Exception ex)
			{
				if (msc.IsOpen)
					msc.Close();
				Report("Upload failed: " + ex.Message);
				return false;
			}
			finally
			{
				cmdUpload.Enabled = true;
			}
		}

		void Report(string strText)
		{
			lblStatus.Text = strText;
			Application.DoEvents();
		}

		static void WriteSystem(ScannerLink link, int s)
		{
			string sys = link.Send("CSY", ScannerLink.TypeCodes[(int)Conversion.Val(Module1.varSite[s, 0, 0, 3])])[1];
			link.Send(ScannerLink.Fields("SIN", sys, ScannerLink.SysFields, f => f == 1 ? Module1.MakeItKosher(ref Module1.varSite[s, 0, 0, f]) : Module1.varSite[s, 0, 0, f]));
			int count = Module1.ChanCount();
			for (int g = 1; g <= Module1.MaxGroup; g++)
			{
				string id = Module1.varSite[s, g, 0, 10];
				if (string.IsNullOrEmpty(id))
					continue;
				if (Module1.varSite[s, g, 0, 5] == "3")
				{
					string site = link.Send("AST", sys)[1];
					link.Send(ScannerLink.Fields("SIF", site, ScannerLink.SiteFields, f => f == 1 ? Module1.MakeItKosher(ref Module1.varSite[s, g, 0, f]) : Module1.varSite[s, g, 0, f]));
					for (int i = 1; i <= Module1.MaxTrunkFreq; i++)
					{
						if (Module1.strTrunkFreq[i, 2] == id)
							link.Send(ScannerLink.Fields("TFQ", link.Send("ACF", site)[1], ScannerLink.FreqFields, f => f == 0 ? ScannerLink.ToScanFreq(Module1.strTrunkFreq[i, 0]) : Module1.strTrunkFreq[i, f]));
					}
					continue;
				}
				bool conv = Module1.varSite[s, 0, 0, 3] == "1";
				string grp = link.Send(conv ? "AGC" : "AGT", sys)[1];
				link.Send(ScannerLink.Fields("GIN", grp, ScannerLink.GroupFields, f => f == 1 ? Module1.MakeItKosher(ref Module1.varSite[s, g, 0, f]) : Module1.varSite[s, g, 0, f]));
				for (int c = 1; c <= count; c++)
				{
					if (Module1.ChanInfo[c, 10] != id)
						continue;
					string chan = link.Send(conv ? "ACC" : "ACT", grp)[1];
					link.Send(ScannerLink.Fields(conv ? "CIN" : "TIN", chan, ScannerLink.ChanFields, f => f == 0 ? Module1.MakeItKosher(ref Module1.ChanInfo[c, 0]) : f == 1 && conv ? ScannerLink.ToScanFreq(Module1.ChanInfo[c, 1]) : Module1.ChanInfo[c, f]));
				}
			}
		}
	}
}

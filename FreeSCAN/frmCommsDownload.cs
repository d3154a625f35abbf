using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace FreeSCAN
{
	// Download: reads the scanner's systems, sites, groups, channels, talkgroups and settings into a new open file.
	internal class frmCommsDownload : Form
	{
		public Label lblStatus = new Label { Bounds = new Rectangle(8, 70, 360, 40) };
		public ProgressBar prgDownload = new ProgressBar { Bounds = new Rectangle(8, 44, 360, 18), Style = ProgressBarStyle.Marquee, MarqueeAnimationSpeed = 0 };

		public frmCommsDownload()
		{
			Text = "Download from scanner";
			Size = new Size(400, 200);
			Button cmdDownload = new Button { Text = "Download", Bounds = new Rectangle(210, 120, 76, 26) };
			Button cmdClose = new Button { Text = "Close", Bounds = new Rectangle(292, 120, 76, 26) };
			cmdDownload.Click += (s, e) =>
			{
				if (!Module1.blnChanged || Interaction.MsgBox("The open file has unsaved changes that the download replaces. Continue?", MsgBoxStyle.YesNo | MsgBoxStyle.Question) == MsgBoxResult.Yes)
					Download();
			};
			cmdClose.Click += (s, e) => Close();
			Controls.AddRange(new Control[] { prgDownload, lblStatus, cmdDownload, cmdClose, ScannerLink.PortBar() });
			FormClosed += (s, e) => My.MyProject.Forms.frmSystemEditor.Visible = true;
		}

		// Replaces the open file with what the scanner holds; true when all was read. Progress and errors show in lblStatus.
		public bool Download()
		{
			int count = 0;
			prgDownload.MarqueeAnimationSpeed = 50;
			try
			{
				using (ScannerLink link = new ScannerLink(null))
				{
					link.Send("PRG");
					Module1.ClearAll();
					try
					{
						for (string sys = link.Send("SIH")[1]; sys != "-1"; count++)
						{
							string[] sin = link.Send("SIN", sys);
							lblStatus.Text = "Reading " + sin[2] + "...";
							Application.DoEvents();
							sys = ReadSystem(link, count + 1, sin);
						}
						frmRadioPref246.ReadSettings(link);
					}
					finally
					{
						Module1.RadioSetting[20] = count.ToString();
						My.MyProject.Forms.frmSystemEditor.DrawSystemTree();
						Module1.MarkChange();
					}
					link.Send("EPG");
				}
				lblStatus.Text = "Download complete: " + count + " system(s) read.";
				return true;
			}
			catch (Exception ex)
			{
				lblStatus.Text = "Download failed: " + ex.Message;
				return false;
			}
			finally
			{
				prgDownload.MarqueeAnimationSpeed = 0;
			}
		}

		// Fills system s from its SIN answer (type, fields, site head, group head, next) and returns the next system's index.
		// The list heads and the next index close each answer.
		static string ReadSystem(ScannerLink link, int s, string[] sin)
		{
			Module1.varSite[s, 0, 0, 3] = Array.IndexOf(ScannerLink.TypeCodes, sin[1]).ToString();
			Fill(sin, 2, 3, ScannerLink.SysFields, (f, v) => Module1.varSite[s, 0, 0, f] = v);
			Module1.varSite[s, 0, 0, 23] = Module1.CreateGroupID();
			bool conv = sin[1] == "CNV";
			int g = 0;
			for (string site = sin[sin.Length - 3]; site != "-1"; )
			{
				string[] sif = link.Send("SIF", site);
				string id = NewGroup(s, ++g, "3", sif, ScannerLink.SiteFields);
				for (string tfq = sif[sif.Length - 2]; tfq != "-1"; )
				{
					string[] rec = link.Send("TFQ", tfq);
					int i = Module1.InsertTrunkFreq(ref id);
					Fill(rec, 1, 1, ScannerLink.FreqFields, (f, v) => Module1.strTrunkFreq[i, f] = f == 0 ? ScannerLink.FromScanFreq(v) : v);
					tfq = rec[rec.Length - 1];
				}
				site = sif[sif.Length - 1];
			}
			for (string grp = sin[sin.Length - 2]; grp != "-1"; )
			{
				string[] gin = link.Send("GIN", grp);
				string id = NewGroup(s, ++g, conv ? "1" : "2", gin, ScannerLink.GroupFields);
				for (string chan = gin[gin.Length - 2]; chan != "-1"; )
				{
					string[] rec = link.Send(conv ? "CIN" : "TIN", chan);
					int c = Module1.InsertChan(ref id, conv);
					Fill(rec, 1, 1, ScannerLink.ChanFields, (f, v) => Module1.ChanInfo[c, f] = f == 1 && conv ? ScannerLink.FromScanFreq(v) : v);
					chan = rec[rec.Length - 1];
				}
				grp = gin[gin.Length - 1];
			}
			return sin[sin.Length - 1];
		}

		static string NewGroup(int s, int g, string strKind, string[] rec, int[] fields)
		{
			Fill(rec, 1, 2, fields, (f, v) => Module1.varSite[s, g, 0, f] = v);
			Module1.varSite[s, g, 0, 5] = strKind;
			return Module1.varSite[s, g, 0, 10] = Module1.CreateGroupID();
		}

		// The answer's fields from position start on (before its last `links` indexes), one to each listed field; an
		// empty or missing one stays null.
		static void Fill(string[] rec, int start, int links, int[] fields, Action<int, string> set)
		{
			for (int i = 0; i < fields.Length && start + i < rec.Length - links; i++)
			{
				if (rec[start + i] != "")
					set(fields[i], rec[start + i]);
			}
		}
	}
}

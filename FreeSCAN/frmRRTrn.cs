/*
 * Builds a dialog that fetches one trunked system from the RadioReference web service and turns
 * the checked sites and talkgroup categories into a new system. GetSystem resolves the typed ID to
 * a sid and fetches the details, sites and talkgroup categories in one frmRRCon.Call. It keeps the
 * system and the sid in fields for Import. The tree has two top nodes whose children carry the
 * fetched objects in their Tag, and Import tells them apart by that Tag's type. Creating the
 * system and groups and the final redraw use frmRRCon's static helpers.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	// Imports a RadioReference trunked system: its sites with their frequencies and its talkgroup categories as groups.
	internal class frmRRTrn : Form
	{
		// The program's system type (Module1.SysTypes) of each RadioReference sType: 1 Motorola Type I, 2-3 Motorola
		// Type II, 4-5 EDACS, 6-7 LTR, 8-9 Project 25; 0 for a type the scanner does not follow.
		static readonly int[] SysTypeOf = { 0, 7, 2, 2, 3, 3, 4, 4, 5, 5 };

		internal readonly TextBox txtUser = new TextBox { Location = new Point(80, 10), Width = 120 };
		internal readonly TextBox txtPass = new TextBox { Location = new Point(280, 10), Width = 120, PasswordChar = '*' };
		internal readonly TextBox txtSysID = new TextBox { Location = new Point(80, 40), Width = 120 };
		internal readonly Button cmdGet = new Button { Location = new Point(410, 38), Width = 90, Text = "Get system" };
		internal readonly TreeView treeSys = new TreeView { Location = new Point(10, 72), Size = new Size(490, 250), CheckBoxes = true };
		internal readonly Button cmdImport = new Button { Location = new Point(320, 330), Width = 90, Text = "Import", Enabled = false };
		internal readonly Button cmdClose = new Button { Location = new Point(410, 330), Width = 90, Text = "Close" };
		internal readonly Label lblStatus = new Label { Location = new Point(10, 335), Size = new Size(300, 40) };
		/// <summary>
		/// Set by GetSystem. Import needs both and returns 0 while sys is null.
		/// </summary>
		TrsCD sys;
		int sid;

		public frmRRTrn()
		{
			Text = "Import RadioReference trunked system";
			ClientSize = new Size(510, 380);
			FormBorderStyle = FormBorderStyle.FixedDialog;
			frmRRCon.AddLabel(this, "User", 10, 13);
			frmRRCon.AddLabel(this, "Password", 210, 13);
			frmRRCon.AddLabel(this, "System ID", 10, 43);
			Controls.AddRange(new Control[] { txtUser, txtPass, txtSysID, cmdGet, treeSys, cmdImport, cmdClose, lblStatus });
			cmdGet.Click += (s, e) => GetSystem();
			cmdImport.Click += (s, e) => Import();
			cmdClose.Click += (s, e) => Close();
			// Checking or clearing Sites or Talkgroups sets all of its children the same way.
			treeSys.AfterCheck += (s, e) => { foreach (TreeNode n in e.Node.Nodes) n.Checked = e.Node.Checked; };
		}

		public void initForm()
		{
			txtUser.Text = Interaction.GetSetting("FreeSCAN", "Settings", "RRUser", "");
			txtPass.Text = Interaction.GetSetting("FreeSCAN", "Settings", "RRPass", "");
			lblStatus.Text = "Enter the RadioReference sid of the system, or its hex system ID.";
		}

		// Fetches the system (a number is the RadioReference sid, else the system ID) with its sites and talkgroup categories.
		public bool GetSystem()
		{
			treeSys.Nodes.Clear();
			cmdImport.Enabled = false;
			sys = null;
			authInfoCD auth = frmRRCon.Auth(txtUser, txtPass);
			RRCDService rr = new RRCDService();
			string id = Strings.Trim(txtSysID.Text);
			TrsSite[] sites = null;
			TalkgroupCatCD[] cats = frmRRCon.Call(lblStatus, () =>
			{
				// Versioned.IsNumeric picks the path. "1234" is used as the sid directly, while an
				// ID such as "1A2B" is looked up and the first match's sid is taken.
				if (Versioned.IsNumeric(id))
					sid = Conversions.ToInteger(id);
				else
				{
					TrsListDef[] found = rr.getTrsBySysid(id, auth);
					// This throw goes to Call's catch, so "System not found" appears on the status
					// label and cats comes back null.
					if (found == null || found.Length == 0)
						throw new Exception("System not found");
					sid = found[0].sid;
				}
				// sys and sites are set as side effects of the delegate, and only the categories
				// are returned. A null from getTrsTalkgroupCats alone therefore also ends as a
				// failure below.
				sys = rr.getTrsDetails(sid, auth);
				sites = rr.getTrsSites(sid, auth);
				return rr.getTrsTalkgroupCats(sid, auth);
			});
			if (cats == null)
				return false;
			// An sType past the ten-entry table maps to 0, so sType 12, for example, is refused.
			int type = sys.sType < SysTypeOf.Length ? SysTypeOf[sys.sType] : 0;
			if (type == 0)
			{
				lblStatus.Text = sys.sName + ": this type of system can't be imported.";
				return false;
			}
			TreeNode node = treeSys.Nodes.Add("Sites");
			foreach (TrsSite site in sites ?? new TrsSite[0])
				node.Nodes.Add(site.siteDescr + " (" + (site.siteFreqs ?? new TrsSiteFreqCD[0]).Length + " frequencies)").Tag = site;
			node.Checked = true;
			node.Expand();
			node = treeSys.Nodes.Add("Talkgroups");
			foreach (TalkgroupCatCD cat in cats)
				node.Nodes.Add(cat.tgCname).Tag = cat;
			node.Checked = true;
			node.Expand();
			cmdImport.Enabled = true;
			// SysTypes[type] gives the display name of the mapped type.
			lblStatus.Text = sys.sName + " (" + Module1.SysTypes[type] + "): check the sites and talkgroup categories to import.";
			return true;
		}

		// The checked sites and talkgroup categories become a new trunked system; returns its number, or 0.
		public int Import()
		{
			if (sys == null)
				return 0;
			authInfoCD auth = frmRRCon.Auth(txtUser, txtPass);
			RRCDService rr = new RRCDService();
			// Only children of the two top nodes are gathered, in tree order. All checked sites
			// come first and then the checked categories, and that is the order in which their
			// groups are created.
			var checkedNodes = treeSys.Nodes.Cast<TreeNode>().SelectMany(n => n.Nodes.Cast<TreeNode>()).Where(n => n.Checked).ToList();
			var tgs = new Dictionary<TreeNode, TalkgroupCD[]>();
			// Talkgroups are fetched for every checked category before the system exists, so a
			// failed call returns 0 with nothing created. Sites need no fetch because their
			// frequencies came with getTrsSites.
			foreach (TreeNode n in checkedNodes.Where(n => n.Tag is TalkgroupCatCD))
			{
				tgs[n] = frmRRCon.Call(lblStatus, () => rr.getTrsTalkgroups(sid, ((TalkgroupCatCD)n.Tag).tgCid, 0, 0, auth));
				if (tgs[n] == null)
					return 0;
			}
			// The stored type is the mapped program type as text, for example sType 8 gives "5".
			int intSys = frmRRCon.NewSystem(sys.sName, Conversions.ToString(SysTypeOf[sys.sType]), sys.lat, sys.lon, sys.range);
			if (intSys == 0)
			{
				lblStatus.Text = "No more systems can be created.";
				return 0;
			}
			int count = 0;
			foreach (TreeNode n in checkedNodes)
			{
				if (n.Tag is TrsSite site)
				{
					// Each site becomes a group of kind "3" with the site's own location, which
					// frmStats counts as a site.
					string group = frmRRCon.NewGroup(intSys, site.siteDescr, "3", site.lat, site.lon, site.range);
					foreach (TrsSiteFreqCD f in group == "" ? new TrsSiteFreqCD[0] : site.siteFreqs ?? new TrsSiteFreqCD[0])
					{
						// A result of -1 from InsertTrunkFreq ends this site's frequencies, and
						// later sites and categories are still tried.
						int i = Module1.InsertTrunkFreq(ref group);
						if (i == -1)
							break;
						// The frequency gets four to five decimals, and column 1 holds the logical
						// channel number.
						Module1.strTrunkFreq[i, 0] = f.freq.ToString("0.0000#");
						Module1.strTrunkFreq[i, 1] = Conversions.ToString(f.lcn);
						Module1.strTrunkFreq[i, 3] = "0";
						count++;
					}
				}
				else
				{
					TalkgroupCatCD cat = (TalkgroupCatCD)n.Tag;
					// A talkgroup category becomes a group of kind "2" and takes the system's
					// location.
					string group = frmRRCon.NewGroup(intSys, cat.tgCname, "2", sys.lat, sys.lon, sys.range);
					foreach (TalkgroupCD tg in group == "" ? new TalkgroupCD[0] : tgs[n])
					{
						// The conventional import passes true here; a talkgroup passes false.
						int chan = Module1.InsertChan(ref group, false);
						if (chan == -1)
							break;
						string name = tg.tgAlpha;
						Module1.ChanInfo[chan, 0] = Module1.MakeItKosher(ref name);
						// Column 1 holds the talkgroup's decimal ID, where a conventional channel
						// holds its frequency.
						Module1.ChanInfo[chan, 1] = Conversions.ToString(tg.tgDec);
						Module1.ChanInfo[chan, 19] = tg.tgDescr;
						count++;
					}
				}
			}
			frmRRCon.Finish(intSys);
			// count adds site frequencies and talkgroups into one total.
			lblStatus.Text = sys.sName + " imported: " + count + " frequencies and talkgroups.";
			return intSys;
		}
	}
}

/*
 * Builds a dialog that logs in to the RadioReference web service, lists one county's categories
 * and subcategories as a checkable tree, and turns the checked subcategories into a new
 * conventional system. Login fills the state list, and LoadCounty checks the fetched county
 * against that list. LoadCounty keeps the county in a field that Import reads, and Import does
 * nothing while that field is null. Each service call in this form goes through Call, which puts
 * any error on the status label and returns default, so every caller stops on a null result.
 * frmRRTrn also uses the static helpers NewSystem, NewGroup, SetLocation and Finish, which write
 * into the shared Module1 arrays.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	// Imports the chosen subcategories of a RadioReference county as a conventional system, one group per subcategory.
	internal class frmRRCon : Form
	{
		internal readonly TextBox txtUser = new TextBox { Location = new Point(80, 10), Width = 120 };
		internal readonly TextBox txtPass = new TextBox { Location = new Point(280, 10), Width = 120, PasswordChar = '*' };
		internal readonly Button cmdLogin = new Button { Location = new Point(410, 8), Width = 90, Text = "Log in" };
		internal readonly ComboBox cmbState = new ComboBox { Location = new Point(80, 40), Width = 120, DropDownStyle = ComboBoxStyle.DropDownList };
		internal readonly TextBox txtCounty = new TextBox { Location = new Point(280, 40), Width = 120 };
		internal readonly Button cmdCounty = new Button { Location = new Point(410, 38), Width = 90, Text = "Get county" };
		internal readonly TreeView treeCats = new TreeView { Location = new Point(10, 72), Size = new Size(490, 250), CheckBoxes = true };
		internal readonly Button cmdImport = new Button { Location = new Point(320, 330), Width = 90, Text = "Import", Enabled = false };
		internal readonly Button cmdClose = new Button { Location = new Point(410, 330), Width = 90, Text = "Close" };
		internal readonly Label lblStatus = new Label { Location = new Point(10, 335), Size = new Size(300, 40) };
		/// <summary>
		/// Set by LoadCounty. It becomes null when the lookup fails or the county lies outside the
		/// chosen state, and Import refuses to run while it is null.
		/// </summary>
		CountyInfoCD county;

		public frmRRCon()
		{
			Text = "Import RadioReference conventional frequencies";
			ClientSize = new Size(510, 380);
			FormBorderStyle = FormBorderStyle.FixedDialog;
			AddLabel(this, "User", 10, 13);
			AddLabel(this, "Password", 210, 13);
			AddLabel(this, "State", 10, 43);
			AddLabel(this, "County ID", 210, 43);
			Controls.AddRange(new Control[] { txtUser, txtPass, cmdLogin, cmbState, txtCounty, cmdCounty, treeCats, cmdImport, cmdClose, lblStatus });
			cmdLogin.Click += (s, e) => Login();
			cmdCounty.Click += (s, e) => LoadCounty();
			cmdImport.Click += (s, e) => Import();
			cmdClose.Click += (s, e) => Close();
			// Checking or clearing a category node sets all of its children the same way. Setting
			// a child raises AfterCheck again for that child, but subcategory nodes have no
			// children, so the cascade ends there.
			treeCats.AfterCheck += (s, e) => { foreach (TreeNode n in e.Node.Nodes) n.Checked = e.Node.Checked; };
		}

		public void initForm()
		{
			// Reads back the login that Auth last saved, with empty text when none was saved.
			txtUser.Text = Interaction.GetSetting("FreeSCAN", "Settings", "RRUser", "");
			txtPass.Text = Interaction.GetSetting("FreeSCAN", "Settings", "RRPass", "");
			lblStatus.Text = "Enter your RadioReference login.";
		}

		internal static void AddLabel(Form form, string strText, int x, int y)
		{
			// frmRRTrn also builds its labels with this method.
			form.Controls.Add(new Label { Text = strText, Location = new Point(x, y), AutoSize = true });
		}

		// The login of the form's fields, kept as settings.
		internal static authInfoCD Auth(TextBox user, TextBox pass)
		{
			// Every call that builds credentials first stores the current field text, so the next
			// initForm of either import form shows the last login used.
			Interaction.SaveSetting("FreeSCAN", "Settings", "RRUser", user.Text);
			Interaction.SaveSetting("FreeSCAN", "Settings", "RRPass", pass.Text);
			return new authInfoCD { username = user.Text, password = pass.Text };
		}

		// Runs a service call; its error goes to the status label and gives default.
		internal static T Call<T>(Label status, Func<T> call)
		{
			// Refresh repaints the label at once, because the service call that follows blocks the
			// UI thread until it returns.
			status.Text = "Contacting RadioReference...";
			status.Refresh();
			try
			{
				return call();
			}
			catch (Exception ex)
			{
				// Any exception lands here, including one thrown on purpose inside the delegate.
				// Callers test the result for null, and the label already holds the reason.
				status.Text = "RadioReference: " + ex.Message;
				return default(T);
			}
		}

		public bool Login()
		{
			authInfoCD auth = Auth(txtUser, txtPass);
			RRCDService rr = new RRCDService();
			// The result of getUserData is discarded. Because it runs inside the same delegate, a
			// throw there means the state list is never requested. Enumerable.Range(1, 60) asks
			// for state IDs 1 through 60.
			StateCD[] states = Call(lblStatus, () => { rr.getUserData(auth); return rr.getStatesByList(Enumerable.Range(1, 60).Select(i => new stid { stid1 = i }).ToArray(), auth); });
			if (states == null)
				return false;
			cmbState.Items.Clear();
			foreach (StateCD st in states)
				cmbState.Items.Add(new ListItem(st.stid, st.stateName));
			// The first state is selected only when the service returned any, because setting
			// SelectedIndex to 0 on an empty list would throw.
			if (cmbState.Items.Count > 0)
				cmbState.SelectedIndex = 0;
			lblStatus.Text = "Logged in as " + txtUser.Text + ". Pick a state and enter the county ID.";
			return true;
		}

		public bool LoadCounty()
		{
			// The tree and the Import button are reset before the fetch. A failed call also sets
			// county to null, so nothing from an earlier county stays importable.
			treeCats.Nodes.Clear();
			cmdImport.Enabled = false;
			authInfoCD auth = Auth(txtUser, txtPass);
			// Conversion.Val reads the leading number and gives 0 when there is none. For example,
			// "123abc" becomes 123 and "abc" becomes 0, and the cast drops any fraction.
			int ctid = (int)Conversion.Val(txtCounty.Text);
			county = Call(lblStatus, () => new RRCDService().getCountyInfo(ctid, auth));
			if (county == null)
				return false;
			// The check is skipped when no state is selected, for example before Login has filled
			// the list. A mismatch clears county so that Import refuses it.
			if (cmbState.SelectedItem is ListItem st && st.ID != county.stid)
			{
				lblStatus.Text = county.countyName + " is not in " + st.Name + ".";
				county = null;
				return false;
			}
			// A null category or subcategory array is treated as empty.
			foreach (catCD cat in county.cats ?? new catCD[0])
			{
				TreeNode node = treeCats.Nodes.Add(cat.cName);
				foreach (subcatCD sub in cat.subcats ?? new subcatCD[0])
					node.Nodes.Add(Conversions.ToString(sub.scid), sub.scName).Tag = sub;
				// The parent is checked after its children are added, so AfterCheck ticks every
				// subcategory and all are selected by default.
				node.Checked = true;
				node.Expand();
			}
			cmdImport.Enabled = true;
			lblStatus.Text = county.countyName + ": check the subcategories to import.";
			return true;
		}

		// The checked subcategories become a new conventional system; returns its number, or 0.
		public int Import()
		{
			if (county == null)
				return 0;
			authInfoCD auth = Auth(txtUser, txtPass);
			RRCDService rr = new RRCDService();
			// Only second-level nodes count. A checked category whose children were each cleared
			// adds nothing, and the list order fixes the order in which groups are created.
			var subs = treeCats.Nodes.Cast<TreeNode>().SelectMany(c => c.Nodes.Cast<TreeNode>()).Where(n => n.Checked).ToList();
			var freqs = new List<freqCD[]>();
			// All frequency lists are fetched before anything is created, so a failed call returns
			// 0 without leaving a half-built system.
			foreach (TreeNode n in subs)
			{
				// freqs[i] stays aligned with subs[i] because each fetch appends exactly one
				// entry, in the same order.
				freqs.Add(Call(lblStatus, () => rr.getSubcatFreqs(((subcatCD)n.Tag).scid, auth)));
				if (freqs.Last() == null)
					return 0;
			}
			// The system gets the county's name and location and type "1". A result of 0 means
			// NewSystem found no free slot.
			int intSys = NewSystem(county.countyName, "1", county.lat, county.lon, county.range);
			if (intSys == 0)
			{
				lblStatus.Text = "No more systems can be created.";
				return 0;
			}
			int chans = 0;
			for (int i = 0; i < subs.Count; i++)
			{
				subcatCD sub = (subcatCD)subs[i].Tag;
				// The group name gets the category name as a prefix unless the subcategory name
				// already starts with it. For example, category "Fire" with subcategory "Dispatch"
				// gives "Fire Dispatch", while "Fire Dispatch" stays as it is.
				string group = NewGroup(intSys, sub.scName.StartsWith(subs[i].Parent.Text) ? sub.scName : subs[i].Parent.Text + " " + sub.scName, "1", sub.lat, sub.lon, sub.range);
				// When NewGroup returns "", that subcategory's frequencies are skipped, but the
				// loop goes on with the remaining subcategories.
				foreach (freqCD f in group == "" ? new freqCD[0] : freqs[i])
				{
					// A result of -1 from InsertChan ends this group's frequencies, and later
					// groups are still tried.
					int chan = Module1.InsertChan(ref group, true);
					if (chan == -1)
						break;
					// The alpha tag is used as the name when it has text. Otherwise the
					// description is used; Strings.Len of null is 0.
					string name = Strings.Len(f.alpha) > 0 ? f.alpha : f.descr;
					Module1.ChanInfo[chan, 0] = Module1.MakeItKosher(ref name);
					// The frequency gets at least four and at most five decimals, for example
					// 154.43 gives "154.4300".
					Module1.ChanInfo[chan, 1] = f.@out.ToString("0.0000#");
					Module1.ChanInfo[chan, 2] = Modulation(f.mode);
					Module1.ChanInfo[chan, 3] = Conversions.ToString(ToneCode(f.tone));
					// Column 19 keeps the full description even when column 0 took the alpha tag.
					Module1.ChanInfo[chan, 19] = f.descr;
					chans++;
				}
			}
			Finish(intSys);
			lblStatus.Text = county.countyName + " imported: " + chans + " channel(s).";
			return intSys;
		}

		// The scanner's modulation for a RadioReference mode.
		static string Modulation(string strMode)
		{
			// Case is ignored, and both spellings of narrow and of wide FM map to one value each.
			// Any other or missing mode gives "AUTO".
			switch (Strings.UCase(strMode))
			{
				case "AM": return "AM";
				case "FM": return "FM";
				case "FMN": case "NFM": return "NFM";
				case "WFM": case "FMW": return "WFM";
				default: return "AUTO";
			}
		}

		// The CTCSS index of a RadioReference tone ("136.5 PL", "D023", "023 DPL"), or 0.
		static int ToneCode(string strTone)
		{
			// A null tone is read as empty and gives 0.
			string tone = Strings.UCase(strTone ?? "");
			// The first run of digits, with an optional decimal part, is the tone value. For
			// example, "136.5 PL" gives "136.5" and "D023" gives "023".
			string num = Regex.Match(tone, @"\d+(\.\d+)?").Value;
			if (num == "")
				return 0;
			// A leading D, or the text DPL or DCS, marks a digital code padded to three digits, so
			// "23 DCS" gives "DCS 023". Any other tone becomes a CTCSS frequency with one decimal,
			// so "100 PL" gives "CTCSS 100.0".
			string text = tone.StartsWith("D") || tone.Contains("DPL") || tone.Contains("DCS") ? "DCS " + num.PadLeft(3, '0') : "CTCSS " + Conversion.Val(num).ToString("0.0");
			// A text not found in Module1.CTCSS gives -1 from Array.IndexOf, and Math.Max turns
			// that into 0, the same result as an unreadable tone.
			return Math.Max(0, Array.IndexOf(Module1.CTCSS, text));
		}

		// A new system of the type in the first free slot, or 0 when all are used.
		internal static int NewSystem(string strName, string strType, decimal lat, decimal lon, decimal range)
		{
			int s = Module1.FreeSys();
			if (s == 0)
				return 0;
			Module1.varSite[s, 0, 0, 1] = Strings.Trim(Module1.MakeItKosher(ref strName));
			Module1.varSite[s, 0, 0, 3] = strType;
			// Column 23 of the system row (group slot 0) gets a fresh ID from CreateGroupID.
			Module1.varSite[s, 0, 0, 23] = Module1.CreateGroupID();
			SetLocation(s, 0, lat, lon, range);
			// RadioSetting[20] is kept as text and goes up by one for each created system. Val
			// reads an empty or missing value as 0, so the first system sets it to "1".
			Module1.RadioSetting[20] = Conversions.ToString(Conversion.Val(Module1.RadioSetting[20]) + 1.0);
			return s;
		}

		// A new group or site (kind 1, 2 or 3) of the system; returns its group ID, or "" when the system is full.
		internal static string NewGroup(int intSys, string strName, string strKind, decimal lat, decimal lon, decimal range)
		{
			// Slot 0 is the system's own row, so group slots run from 1 to MaxGroup. A slot is
			// free when its column 10 is null or empty.
			for (int g = 1; g <= Module1.MaxGroup; g++)
			{
				if (!string.IsNullOrEmpty(Module1.varSite[intSys, g, 0, 10]))
					continue;
				Module1.varSite[intSys, g, 0, 1] = Strings.Trim(Module1.MakeItKosher(ref strName));
				Module1.varSite[intSys, g, 0, 5] = strKind;
				SetLocation(intSys, g, lat, lon, range);
				// The assignment also returns the new ID, so the caller gets exactly the value
				// stored in column 10. Channels and trunk frequencies point at their group with
				// this value.
				return Module1.varSite[intSys, g, 0, 10] = Module1.CreateGroupID();
			}
			return "";
		}

		static void SetLocation(int intSys, int intGroup, decimal lat, decimal lon, decimal range)
		{
			// Columns 18 to 20 hold latitude, longitude and range as text, for a system row (group
			// 0) and for a group row alike.
			Module1.varSite[intSys, intGroup, 0, 18] = Conversions.ToString(lat);
			Module1.varSite[intSys, intGroup, 0, 19] = Conversions.ToString(lon);
			Module1.varSite[intSys, intGroup, 0, 20] = Conversions.ToString(range);
		}

		// Shows the new system in the main window.
		internal static void Finish(int intSys)
		{
			// Group 0 makes the new system itself the current item before the tree is redrawn.
			Module1.intCurrentSys = intSys;
			Module1.intCurrentGroup = 0;
			Module1.MarkChange();
			My.MyProject.Forms.frmSystemEditor.DrawSystemTree();
		}

		sealed class ListItem
		{
			/// <summary>
			/// ID is compared with the county's stid, and ToString makes the combo box show Name.
			/// </summary>
			public readonly int ID;
			public readonly string Name;
			public ListItem(int intID, string strName) { ID = intID; Name = strName; }
			public override string ToString() => Name;
		}
	}
}

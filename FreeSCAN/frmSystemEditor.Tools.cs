/*
 * Tools-menu and Help-menu handlers for the system editor. They cover finding a channel, listing
 * duplicates, filling in a run of frequencies, handing out quick keys, preferences, and help,
 * donate and update links. Most of them read and write the shared Module1 tables: ChanInfo holds
 * one row per channel, whose column 10 is a group ID, and varSite holds fields per system and
 * group, with group 0 being the system row itself. GroupMap turns a channel's group ID into its
 * system and group numbers for the find and duplicate tools. QKUsed and FirstFreeQK are shared by
 * the quick key report, the free-key buttons and AutoOptimise.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	internal partial class frmSystemEditor : Form
	{
		/// <summary>
		/// Index of the last channel found; the next search starts just after it and wraps around.
		/// With 10 channels and intFindLast 8, the search visits 9, 10, then 1.
		/// </summary>
		int intFindLast;
		/// <summary>
		/// Only one list window is kept; ShowList closes the previous one before opening a new one.
		/// </summary>
		internal Form frmToolList;

		public void mnuFind_Click(object eventSender, EventArgs eventArgs)
		{
			// InputBox gives "" on Cancel, so cancelling searches for nothing and shows no
			// message.
			string text = Interaction.InputBox("Name, frequency or ID to find:", "Find");
			if (text != "" && !FindChannel(text))
				Interaction.MsgBox("\"" + text + "\" was not found.");
		}

		// Selects the next channel or talkgroup (after the last one found) whose name holds the text or whose frequency/ID equals it.
		public bool FindChannel(string strText)
		{
			int count = Module1.ChanCount();
			// Val gives 0 for text that is not a number, which turns off the numeric match, so a
			// name search never matches every channel with a blank frequency.
			double val = Conversion.Val(strText);
			Dictionary<string, int[]> groups = GroupMap();
			// With no channels the loop never runs, which also keeps the modulo below from
			// dividing by zero.
			for (int n = 1; n <= count && strText != ""; n++)
			{
				int i = (intFindLast + n - 1) % count + 1;
				// A channel whose group ID is not in GroupMap has no system or group to show, so
				// it is skipped.
				if (!groups.TryGetValue(Module1.ChanInfo[i, 10], out int[] sg))
					continue;
				// Matches if the name (column 0) holds the text in any case, if the trimmed column
				// 1 equals it, or if both are the same number, so "154.43" finds "154.4300".
				if (Strings.InStr(Module1.ChanInfo[i, 0], strText, CompareMethod.Text) > 0 || Strings.Trim(Module1.ChanInfo[i, 1]) == strText || (val != 0.0 && Conversion.Val(Module1.ChanInfo[i, 1]) == val))
				{
					intFindLast = i;
					// Searches the whole tree by the group's key; if no node has that key, the
					// current selection is left as it is.
					TreeNode[] found = treeSystems.Nodes.Find(GroupKey(sg[0], sg[1]), true);
					if (found.Length > 0)
						treeSystems.SelectedNode = found[0];
					// The grid is picked by the mode in force after the node is selected, and each
					// row's Tag holds its channel index.
					DataGridView grid = strMode == "CONVGROUP" ? grdConvChan : grdTGID;
					foreach (DataGridViewRow row in grid.Rows)
					{
						if (row.Tag is int tag && tag == i)
						{
							grid.ClearSelection();
							// A DataGridView cannot make a hidden cell current, so the first
							// visible cell of the row is used.
							grid.CurrentCell = row.Cells.Cast<DataGridViewCell>().First(c => c.Visible);
							row.Selected = true;
						}
					}
					// The find counts as a success and becomes the current channel even if no grid
					// row carried its index.
					Module1.intCurrentChannel = i;
					return true;
				}
			}
			return false;
		}

		// Group ID → {system, group} for every group and site of the file.
		internal static Dictionary<string, int[]> GroupMap()
		{
			var map = new Dictionary<string, int[]>();
			foreach (int s in Module1.UsedSystems())
			{
				for (int g = 1; g <= Module1.MaxGroup; g++)
				{
					// Groups without an ID are left out. If two groups share an ID, the later
					// system or group wins.
					if (!string.IsNullOrEmpty(Module1.varSite[s, g, 0, 10]))
						map[Module1.varSite[s, g, 0, 10]] = new[] { s, g };
				}
			}
			return map;
		}

		public void mnuFindDupGlobal_Click(object eventSender, EventArgs eventArgs)
		{
			string strScope = "GLOBAL";
			string strKind = "CONV";
			FindDupe(ref strScope, ref strKind);
		}

		public void mnuFindDupGlobalTGID_Click(object eventSender, EventArgs eventArgs)
		{
			string strScope = "GLOBAL";
			string strKind = "TGID";
			FindDupe(ref strScope, ref strKind);
		}

		public void FindDupe(ref string strScope, ref string strKind)
		{
			string[] found = FindDupeList(strScope, strKind);
			// Joins the found lines with CRLF for the multiline text box.
			ShowList(strKind == "CONV" ? "Duplicate frequencies" : "Duplicate talkgroups", found.Length == 0 ? "No duplicates found." : string.Join("\r\n", found));
		}

		// One line per frequency (CONV: conventional systems) or talkgroup ID (TGID: trunked systems) that stands more than
		// once in the current system (SYSTEM) or in all systems, naming where it stands.
		public string[] FindDupeList(string strScope, string strKind)
		{
			// Sorted so the report lists keys in order; each key collects the places where it
			// stands.
			var seen = new SortedDictionary<string, List<string>>();
			Dictionary<string, int[]> groups = GroupMap();
			int count = Module1.ChanCount();
			for (int i = 1; i <= count; i++)
			{
				if (!groups.TryGetValue(Module1.ChanInfo[i, 10], out int[] sg) || (strScope == "SYSTEM" && sg[0] != Module1.intCurrentSys))
					continue;
				// A value of 1 in system field 3 marks a conventional system; channels of the
				// other kind are skipped.
				bool conv = Conversion.Val(Module1.varSite[sg[0], 0, 0, 3]) == 1.0;
				if (conv != (strKind == "CONV"))
					continue;
				// Frequencies are normalised, so "154.43" and "154.4300" both become "154.4300"
				// and count as the same. Talkgroup IDs are compared as trimmed text, so "100" and
				// "0100" differ.
				string key = conv ? Conversion.Val(Module1.ChanInfo[i, 1]).ToString("0.0000##", CultureInfo.InvariantCulture) : Strings.Trim(Module1.ChanInfo[i, 1]);
				// Blank or zero values would match each other everywhere, so they are not counted.
				if (key == "" || key == "0.0000")
					continue;
				if (!seen.ContainsKey(key))
					seen[key] = new List<string>();
				// Each place reads system name / group name / channel name.
				seen[key].Add(Module1.varSite[sg[0], 0, 0, 1] + " / " + Module1.varSite[sg[0], sg[1], 0, 1] + " / " + Module1.ChanInfo[i, 0]);
			}
			// Keeps only keys seen more than once, giving for example "154.4300: Sys / Grp / A;
			// Sys / Grp / B".
			return seen.Where(kv => kv.Value.Count > 1).Select(kv => kv.Key + ": " + string.Join("; ", kv.Value)).ToArray();
		}

		void ShowList(string strTitle, string strText)
		{
			frmToolList?.Close();
			// The window is modeless and owned by the editor, so it stays on top of it without
			// blocking editing.
			frmToolList = new Form { Text = strTitle, ClientSize = new Size(520, 300), ShowInTaskbar = false };
			frmToolList.Controls.Add(new TextBox { Multiline = true, ReadOnly = true, ScrollBars = ScrollBars.Both, WordWrap = false, Dock = DockStyle.Fill, Text = strText });
			frmToolList.Show(this);
		}

		public void mnuEditFreqFill_Click(object eventSender, EventArgs eventArgs)
		{
			if (strMode != "CONVGROUP")
			{
				Interaction.MsgBox("Please select a conventional group first.");
				return;
			}
			string start = Interaction.InputBox("First frequency (MHz):", "Frequency Fill");
			// Each prompt is asked only if the one before was answered; the last frequency
			// defaults to the first and the step to 12.5 kHz.
			string end = start == "" ? "" : Interaction.InputBox("Last frequency (MHz):", "Frequency Fill", start);
			string step = end == "" ? "" : Interaction.InputBox("Step (kHz):", "Frequency Fill", "12.5");
			string error = step == "" ? null : FreqFill(start, end, step);
			if (error != null)
				Interaction.MsgBox(error, MsgBoxStyle.Exclamation);
		}

		// Adds a channel for each frequency from start to end (MHz) by step (kHz) to the current conventional group;
		// returns the error, or null when done.
		public string FreqFill(string strStart, string strEnd, string strStep)
		{
			if (strMode != "CONVGROUP")
				return "Please select a conventional group first.";
			// Works in whole hertz so repeated adding does not drift. For example, 154.0 to 154.05
			// by 12.5 gives 154000000 to 154050000 by 12500, which is five channels.
			long hz = (long)Math.Round(Conversion.Val(strStart) * 1000000.0);
			long endHz = (long)Math.Round(Conversion.Val(strEnd) * 1000000.0);
			long stepHz = (long)Math.Round(Conversion.Val(strStep) * 1000.0);
			// IsNumeric rejects text such as "12abc", which Val alone would read as 12.
			if (!Versioned.IsNumeric(strStep) || stepHz <= 0)
				return "The step must be a number of kHz above 0.";
			if (hz <= 0 || endHz < hz)
				return "The last frequency must be a number not below the first.";
			// Checks the channel count before any insert so a fill never stops halfway; in the
			// example, 50000/12500+1 = 5 new channels plus the existing ones must not exceed
			// MaxChan.
			if ((endHz - hz) / stepHz + 1 + Module1.ChanCount() > Module1.MaxChan)
				return "That many channels do not fit in the file.";
			string group = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
			for (; hz <= endHz; hz += stepHz)
			{
				// InsertChan adds a channel to the group with this ID and returns its index, which
				// is then given its frequency.
				int chan = Module1.InsertChan(ref group, true);
				// Stored in MHz with four to six decimals, so 154012500 Hz becomes "154.0125".
				Module1.ChanInfo[chan, 1] = (hz / 1000000.0).ToString("0.0000##", CultureInfo.InvariantCulture);
			}
			LoadConvChanGrid();
			Module1.MarkChange();
			return null;
		}

		public void mnuEditSysQK_Click(object eventSender, EventArgs eventArgs)
		{
			Interaction.MsgBox(SysQKText(), MsgBoxStyle.Information, "System Quick Keys");
		}

		// The system and site quick keys in use, with what holds each, and the first free one.
		public string SysQKText()
		{
			// Keyed by numeric value so "10" sorts after "9" rather than after "1".
			var lines = new List<KeyValuePair<double, string>>();
			for (int s = 1; s <= Module1.MaxSys; s++)
			{
				// A system whose field 3 is 0 ends the inner loop at once, so unused systems are
				// never listed.
				for (int g = 0; g <= Module1.MaxGroup && Conversion.Val(Module1.varSite[s, 0, 0, 3]) != 0.0; g++)
				{
					// The system row keeps its quick key in field 4, group rows in field 2.
					string qk = Strings.Trim(Module1.varSite[s, g, 0, g == 0 ? 4 : 2]);
					// Besides system rows, only groups whose field 5 is "3" (site keys) are
					// listed; "." counts as no key.
					if ((g == 0 || Module1.varSite[s, g, 0, 5] == "3") && qk != "" && qk != ".")
						lines.Add(new KeyValuePair<double, string>(Conversion.Val(qk), qk + ": " + Module1.varSite[s, 0, 0, 1] + (g == 0 ? "" : " / " + Module1.varSite[s, g, 0, 1])));
				}
			}
			// Skipping system 0 skips no slot, so every system and site key counts as taken.
			string free = FirstFreeQK(QKUsed(true, 0, 0), 99);
			return string.Join("\r\n", lines.OrderBy(l => l.Key).Select(l => l.Value)) + "\r\n\r\nFirst free quick key: " + (free == "" ? "none" : free);
		}

		// Quick keys in use: system and site keys of all systems (blnSys), else group keys of the system; one slot skipped.
		static HashSet<string> QKUsed(bool blnSys, int intSkipSys, int intSkipGroup)
		{
			var used = new HashSet<string>();
			for (int s = 1; s <= Module1.MaxSys; s++)
			{
				// For system and site keys every used system is scanned; for group keys only the
				// system given in intSkipSys.
				if (Conversion.Val(Module1.varSite[s, 0, 0, 3]) == 0.0 || (!blnSys && s != intSkipSys))
					continue;
				for (int g = 0; g <= Module1.MaxGroup; g++)
				{
					// Unused group slots are ignored, and so is the slot being assigned, so its
					// own current key counts as free.
					if ((g > 0 && string.IsNullOrEmpty(Module1.varSite[s, g, 0, 10])) || (s == intSkipSys && g == intSkipGroup))
						continue;
					// System rows and field-5 "3" groups share the system-wide pool; other groups
					// share a pool within their system.
					if ((g == 0 || Module1.varSite[s, g, 0, 5] == "3") == blnSys)
						used.Add(Strings.Trim(Module1.varSite[s, g, 0, g == 0 ? 4 : 2]));
				}
			}
			return used;
		}

		/// <summary>
		/// Returns the lowest of 0 to intMax not in the set, or "" when all are taken. Keys are
		/// compared as text, so " 5" or "05" would not block "5".
		/// </summary>
		static string FirstFreeQK(HashSet<string> used, int intMax)
		{
			for (int k = 0; k <= intMax; k++)
			{
				if (!used.Contains(Conversions.ToString(k)))
					return Conversions.ToString(k);
			}
			return "";
		}

		public void cmdFreegQK_Click(object eventSender, EventArgs eventArgs)
		{
			short index = cmdFreeGQK.GetIndex((Button)eventSender);
			int s = Module1.intCurrentSys;
			// Button 2 sets the system's own key (group 0); the others set the current group's
			// key.
			int g = index == 2 ? 0 : Module1.intCurrentGroup;
			bool sys = index == 2 || index == 4;
			// Buttons 2 and 4 draw from the system-wide pool 0–99; the others from the group pool
			// 0–9 of the current system.
			string qk = FirstFreeQK(QKUsed(sys, s, g), sys ? 99 : 9);
			if (qk == "")
			{
				Interaction.MsgBox("There is no free quick key.");
				return;
			}
			// The key is stored first; the combo only mirrors the stored value.
			Module1.varSite[s, g, 0, g == 0 ? 4 : 2] = qk;
			blnBusy = true;
			(index == 2 ? cmbQuickKey : index == 0 ? cmbConvGroupQuickKey : index == 1 ? cmbTGIDGroupQuickkey : _cmbSiteQK).SelectedItem = qk;
			blnBusy = false;
			// Redraws the tree node so its label shows the new key.
			UpdateDisplayNode(ref s, ref g);
			Module1.MarkChange();
		}

		public void mnuToolsAutoOpt_Click(object eventSender, EventArgs eventArgs)
		{
			Interaction.MsgBox(AutoOptimise() + " quick key(s) assigned.", MsgBoxStyle.Information, "Auto Optimize");
		}

		// Gives every system, site and group without a quick key the first free one.
		public int AutoOptimise()
		{
			int count = 0;
			for (int s = 1; s <= Module1.MaxSys; s++)
			{
				for (int g = 0; g <= Module1.MaxGroup && Conversion.Val(Module1.varSite[s, 0, 0, 3]) != 0.0; g++)
				{
					string qk = Strings.Trim(Module1.varSite[s, g, 0, g == 0 ? 4 : 2]);
					// Skips unused groups and any slot that already holds a key other than ".".
					if ((g > 0 && string.IsNullOrEmpty(Module1.varSite[s, g, 0, 10])) || (qk != "" && qk != "."))
						continue;
					bool sys = g == 0 || Module1.varSite[s, g, 0, 5] == "3";
					// Each key is written to varSite before the next QKUsed call, so two empty
					// slots never receive the same key.
					qk = FirstFreeQK(QKUsed(sys, s, g), sys ? 99 : 9);
					if (qk == "")
						continue;
					Module1.varSite[s, g, 0, g == 0 ? 4 : 2] = qk;
					count++;
				}
			}
			// The file is marked changed and the tree redrawn only when at least one key was
			// assigned.
			if (count > 0)
			{
				Module1.MarkChange();
				DrawSystemTree();
			}
			return count;
		}

		public void mnuHighlightTrunkSys_Click(object eventSender, EventArgs eventArgs)
		{
			mnuHighlightTrunkSys.Checked = !mnuHighlightTrunkSys.Checked;
			// Saved as "True" or "False" text.
			Interaction.SaveSetting("FreeSCAN", "Settings", "mnuHighlightTrunkSys", Conversions.ToString(mnuHighlightTrunkSys.Checked));
			DrawSystemTree();
		}

		public void PreferencesToolStripMenuItem_Click(object eventSender, EventArgs eventArgs)
		{
			// ShowDialog does not dispose the form, so the using block does.
			using (Form form = MakePrefs())
				form.ShowDialog(this);
		}

		/// <summary>
		/// Setting names for the three links; the label drops the last three characters, so
		/// "UpdateURL" becomes "Update URL".
		/// </summary>
		static readonly string[] PrefURLs = { "UpdateURL", "HelpURL", "DonateURL" };

		// The program's own settings in a small window; OK keeps them.
		internal Form MakePrefs()
		{
			Form form = new Form { Text = "Preferences", FormBorderStyle = FormBorderStyle.FixedDialog, MaximizeBox = false, MinimizeBox = false, ShowInTaskbar = false, StartPosition = FormStartPosition.CenterParent, ClientSize = new Size(430, 215) };
			CheckBox chkWarn = new CheckBox { Text = "Warn before deleting", Checked = WarnDelete, Bounds = new Rectangle(8, 8, 200, 22) };
			// The Action menu shows when the stored "Blind" value is 1.
			CheckBox chkBlind = new CheckBox { Text = "Show the Action menu", Checked = Conversion.Val(Interaction.GetSetting("FreeSCAN", "Settings", "Blind", "0")) == 1.0, Bounds = new Rectangle(8, 32, 200, 22) };
			ComboBox cmbDraw = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList, Bounds = new Rectangle(110, 58, 120, 21) };
			cmbDraw.Items.AddRange(new object[] { "Off", "On", "Auto" });
			// Mirrors the three Quick Draw menu checks; if neither Off nor On is checked, Auto is
			// shown.
			cmbDraw.SelectedIndex = mnuQuickDrawOff.Checked ? 0 : mnuQuickDrawOn.Checked ? 1 : 2;
			form.Controls.AddRange(new Control[] { chkWarn, chkBlind, new Label { Text = "Quick Draw", Bounds = new Rectangle(8, 61, 100, 20) }, cmbDraw });
			TextBox[] urls = new TextBox[PrefURLs.Length];
			for (int i = 0; i < PrefURLs.Length; i++)
			{
				urls[i] = new TextBox { Name = PrefURLs[i], Text = Interaction.GetSetting("FreeSCAN", "Settings", PrefURLs[i], ""), Bounds = new Rectangle(110, 90 + i * 28, 310, 20) };
				form.Controls.AddRange(new Control[] { new Label { Text = Strings.Left(PrefURLs[i], PrefURLs[i].Length - 3) + " URL", Bounds = new Rectangle(8, 93 + i * 28, 100, 20) }, urls[i] });
			}
			Button ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Bounds = new Rectangle(264, 180, 75, 25) };
			Button cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Bounds = new Rectangle(345, 180, 75, 25) };
			// Only OK writes anything; Cancel closes the dialog and leaves both the settings and
			// the menus unchanged.
			ok.Click += (s, e) =>
			{
				WarnDelete = chkWarn.Checked;
				Interaction.SaveSetting("FreeSCAN", "Settings", "WarnDelete", Conversions.ToString(WarnDelete));
				Interaction.SaveSetting("FreeSCAN", "Settings", "Blind", chkBlind.Checked ? "1" : "0");
				ActionToolStripMenuItem.Visible = chkBlind.Checked;
				// Stored as the combo index: 0 Off, 1 On, 2 Auto.
				Interaction.SaveSetting("FreeSCAN", "Settings", "QuickDraw", Conversions.ToString(cmbDraw.SelectedIndex));
				mnuQuickDrawOff.Checked = cmbDraw.SelectedIndex == 0;
				mnuQuickDrawOn.Checked = cmbDraw.SelectedIndex == 1;
				mnuQuickDrawAUto.Checked = cmbDraw.SelectedIndex == 2;
				for (int i = 0; i < PrefURLs.Length; i++)
					Interaction.SaveSetting("FreeSCAN", "Settings", PrefURLs[i], Strings.Trim(urls[i].Text));
			};
			form.Controls.AddRange(new Control[] { ok, cancel });
			form.AcceptButton = ok;
			form.CancelButton = cancel;
			return form;
		}

		public void mnuAbout_Click(object eventSender, EventArgs eventArgs)
		{
			AssemblyName name = typeof(frmSystemEditor).Assembly.GetName();
			Interaction.MsgBox(name.Name + " " + name.Version, MsgBoxStyle.Information, "About");
		}

		public void mnuAboutDonate_Click(object eventSender, EventArgs eventArgs)
		{
			OpenURL("DonateURL");
		}

		public void mnuHelpOnline_Click(object eventSender, EventArgs eventArgs)
		{
			OpenURL("HelpURL");
		}

		// Opens the page a setting names with the system's browser.
		void OpenURL(string strSetting)
		{
			string url = Interaction.GetSetting("FreeSCAN", "Settings", strSetting, "");
			if (url == "")
			{
				Interaction.MsgBox("No address is set for this page. Please set " + strSetting + " under Tools > Preferences.");
				return;
			}
			try
			{
				// Process.Start hands the address to the shell, which opens it in the default
				// browser; any failure is shown instead of being thrown.
				System.Diagnostics.Process.Start(url);
			}
			catch (Exception ex)
			{
				Interaction.MsgBox("Could not open " + url + ": " + ex.Message);
			}
		}

		public void mnuCheckUpdate_Click(object eventSender, EventArgs eventArgs)
		{
			string url = Interaction.GetSetting("FreeSCAN", "Settings", "UpdateURL", "");
			Interaction.MsgBox(url == "" ? "No update address is set. Please set UpdateURL under Tools > Preferences." : CheckUpdate(url), MsgBoxStyle.Information, "Check for Update");
		}

		// Compares the running version with the one the update address serves.
		public string CheckUpdate(string strURL)
		{
			Version running = typeof(frmSystemEditor).Assembly.GetName().Version;
			string text;
			try
			{
				using (WebClient client = new WebClient())
					text = client.DownloadString(strURL).Trim();
			}
			catch (WebException ex)
			{
				return "Could not check for an update: " + ex.Message;
			}
			if (!Version.TryParse(text, out Version latest))
				return "The update server did not answer a version.";
			latest = new Version(latest.Major, latest.Minor, Math.Max(latest.Build, 0), Math.Max(latest.Revision, 0));
			return latest > running ? "Version " + text + " is available; you have " + running + "." : "You have the latest version (" + running + ").";
		}
	}
}

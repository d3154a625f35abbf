/*
 * Builds and refreshes the editor's view of the scanner data held in Module1: the systems tree,
 * the panel for the selected node, and the grids of channels, trunk frequencies and band rows. The
 * constructor restores menu and view settings and draws the tree. DrawSystemTree selects a node,
 * UpdateViewMode reads the system and group numbers from that node's key into Module1, ViewMode
 * picks the panel, and LoadData fills its controls. blnBusy stays true while controls are filled,
 * so change handlers ignore values that were only loaded.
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
	// What the main window shows: the systems tree, the panel of the selected node and its grids.
	internal partial class frmSystemEditor : Form
	{
		public frmSystemEditor()
		{
			InitializeComponent();
			mnuHighlightSite.Checked = Setting("mnuHighlightSite");
			mnuGroupHighlight.Checked = Setting("mnuGroupHighlight");
			mnuHighlightTrunkSys.Checked = Setting("mnuHighlightTrunkSys");
			mnuShowQK.Checked = Setting("mnuShowQK");
			mnuShowSysType.Checked = Setting("ShowSysType");
			// WarnDelete defaults to True when no setting is stored, and the other flags default
			// to False.
			WarnDelete = Conversions.ToBoolean(Interaction.GetSetting("FreeSCAN", "Settings", "WarnDelete", "True"));
			chkSimpleView.Checked = Setting("ConvSimple");
			chkTGIDSimpleView.Checked = Setting("TGIDSimple");
			// Setting Checked does not raise Click, so the talkgroup handler is called here to
			// apply the loaded view. The handler also saves the value back.
			chkTGIDSimpleView_Click(chkTGIDSimpleView, EventArgs.Empty);
			// Quick draw and sort order keep their codes as strings, defaulting to 2 and 3. A
			// stored code outside the known range leaves every item of that menu unchecked.
			string quickDraw = Interaction.GetSetting("FreeSCAN", "Settings", "QuickDraw", "2");
			mnuQuickDrawOff.Checked = quickDraw == "0";
			mnuQuickDrawOn.Checked = quickDraw == "1";
			mnuQuickDrawAUto.Checked = quickDraw == "2";
			string sortOrder = Interaction.GetSetting("FreeSCAN", "Settings", "SortOrder", "3");
			mnuTreeSortName.Checked = sortOrder == "0";
			mnuTreeSortQK.Checked = sortOrder == "1";
			mnuTreeSortType.Checked = sortOrder == "2";
			mnuTreeSortNone.Checked = sortOrder == "3";
			// A null scanner name in RadioSetting[19] is taken to mean no data is loaded, so
			// ClearAll runs before the tree reads the arrays.
			if (Module1.RadioSetting[19] == null)
				Module1.ClearAll();
			DrawSystemTree();
			SetFormCaption();
		}

		static bool Setting(string strName) => Conversions.ToBoolean(Interaction.GetSetting("FreeSCAN", "Settings", strName, "False"));
		/// <summary>
		/// Keys are zero-padded: system 3 gives S0003, and GroupKey(3, 12) gives S0003G0012. These
		/// are the 5 and 10 character lengths that the label-edit and view code test for.
		/// </summary>
		public static string SysKey(int intSys) => "S" + intSys.ToString("0000");
		public static string GroupKey(int intSys, int intGroup) => SysKey(intSys) + "G" + intGroup.ToString("0000");

		/// <summary>
		/// The label is field 1. With quick keys shown, field 4 (for a system) or field 2 (for a
		/// group) goes in front as [qk]. A system can also get its type name from SysTypes, indexed
		/// by Val of field 3. For example, name Metro with key 5 becomes [5] Metro.
		/// </summary>
		string NodeText(int intSys, int intGroup)
		{
			string text = Module1.varSite[intSys, intGroup, 0, 1];
			if (mnuShowQK.Checked)
			{
				string qk = Module1.varSite[intSys, intGroup, 0, intGroup == 0 ? 4 : 2];
				if (!string.IsNullOrEmpty(qk))
					text = "[" + qk + "] " + text;
			}
			if (intGroup == 0 && mnuShowSysType.Checked)
				text += " (" + Module1.SysTypes[(int)Conversion.Val(Module1.varSite[intSys, 0, 0, 3])] + ")";
			return text;
		}

		public void DrawSystemTree()
		{
			// blnBusy makes UpdateViewMode ignore selection events while nodes are cleared and
			// added. The current system and group are saved first so the same node can be selected
			// again.
			blnBusy = true;
			int intSys = Module1.intCurrentSys;
			int intGroup = Module1.intCurrentGroup;
			treeSystems.BeginUpdate();
			treeSystems.Nodes.Clear();
			TreeNode root = treeSystems.Nodes.Add("Root", Module1.RadioSetting[19] ?? "Scanner");
			string order = Interaction.GetSetting("FreeSCAN", "Settings", "SortOrder", "3");
			var systems = Module1.UsedSystems();
			// OrderBy is stable, so systems with equal keys keep the order UsedSystems gave, and
			// code 3 or any unknown code keeps that order entirely. The quick key and type sorts
			// use Val, so an empty field sorts as 0.
			if (order == "0")
				systems = systems.OrderBy(s => Module1.varSite[s, 0, 0, 1], StringComparer.OrdinalIgnoreCase);
			else if (order == "1")
				systems = systems.OrderBy(s => Conversion.Val(Module1.varSite[s, 0, 0, 4]));
			else if (order == "2")
				systems = systems.OrderBy(s => Conversion.Val(Module1.varSite[s, 0, 0, 3]));
			TreeNode selected = root;
			foreach (int s in systems)
			{
				TreeNode sysNode = root.Nodes.Add(SysKey(s), NodeText(s, 0));
				sysNode.Tag = SysKey(s);
				// Type values above 1 are the non-conventional systems. They turn dark blue when
				// trunk highlighting is on.
				if (Conversion.Val(Module1.varSite[s, 0, 0, 3]) > 1.0 && mnuHighlightTrunkSys.Checked)
					sysNode.ForeColor = Color.DarkBlue;
				if (s == intSys)
					selected = sysNode;
				// Group slots 1 to MaxGroup are scanned, and only slots with a non-empty field 10
				// get a node. Field 5 equal to "3" marks a site, the same test UpdateViewMode uses
				// to choose the TrunkSite panel. Field 3 equal to 1 is the lockout flag LoadData
				// shows, drawn struck through.
				for (int g = 1; g <= Module1.MaxGroup; g++)
				{
					if (string.IsNullOrEmpty(Module1.varSite[s, g, 0, 10]))
						continue;
					TreeNode groupNode = sysNode.Nodes.Add(GroupKey(s, g), NodeText(s, g));
					groupNode.Tag = GroupKey(s, g);
					string kind = Module1.varSite[s, g, 0, 5];
					if (kind == "3" && mnuHighlightSite.Checked)
						groupNode.ForeColor = Color.DarkGreen;
					else if (kind != "3" && mnuGroupHighlight.Checked)
						groupNode.ForeColor = Color.DarkRed;
					if (Conversion.Val(Module1.varSite[s, g, 0, 3]) == 1.0)
						groupNode.NodeFont = new Font(treeSystems.Font, FontStyle.Strikeout);
					if (s == intSys && g == intGroup)
						selected = groupNode;
				}
			}
			root.Expand();
			treeSystems.EndUpdate();
			// blnBusy is cleared before reselecting so that the AfterSelect from this assignment
			// reaches UpdateViewMode. The explicit call afterwards refreshes the panel even if no
			// selection event fired. When the saved system no longer exists, the root is selected.
			blnBusy = false;
			treeSystems.SelectedNode = selected;
			selected.EnsureVisible();
			UpdateViewMode();
		}

		public void UpdateDisplayNode(ref int intSys, ref int intGroup)
		{
			// Nodes.Find with true searches every level by node name, which is the key. The ref
			// arguments are only read, and a missing node is ignored.
			TreeNode[] found = treeSystems.Nodes.Find(intGroup == 0 ? SysKey(intSys) : GroupKey(intSys, intGroup), true);
			if (found.Length > 0)
				found[0].Text = NodeText(intSys, intGroup);
		}

		// Takes the selection from the tree and shows its panel.
		public void UpdateViewMode()
		{
			if (blnBusy)
				return;
			TreeNode node = treeSystems.SelectedNode;
			string key = node?.Name ?? "";
			// Key S0003G0012 gives system 3 (Mid from character 2, four long) and group 12, and
			// S0003 gives group 0. The root key, or no selection at all, gives system 0. The
			// current channel is reset on every selection.
			Module1.intCurrentSys = key.Length >= 5 ? Conversions.ToInteger(Strings.Mid(key, 2, 4)) : 0;
			Module1.intCurrentGroup = key.Length == 10 ? Conversions.ToInteger(Strings.Right(key, 4)) : 0;
			Module1.intCurrentChannel = 0;
			string mode = "OFF";
			// System type 0 marks an empty slot and shows no panel. Type 1 is conventional and the
			// others are trunked, and a group whose field 5 is "3" is a trunk site.
			double sysType = Conversion.Val(Module1.varSite[Module1.intCurrentSys, 0, 0, 3]);
			if (Module1.intCurrentSys == 0 || sysType == 0.0)
				mode = "OFF";
			else if (Module1.intCurrentGroup == 0)
				mode = sysType == 1.0 ? "ConvSysSetup" : "TrunkSysSetup";
			else if (Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 5] == "3")
				mode = "TrunkSite";
			else
				mode = sysType == 1.0 ? "ConvGroup" : "TGIDGroup";
			ViewMode(ref mode);
		}

		// Shows the panel for a mode and loads its values.
		public void ViewMode(ref string strMode)
		{
			// The mode is stored upper-case in the strMode field, and at most one panel is made
			// visible; OFF shows none.
			strMode = Strings.UCase(strMode);
			this.strMode = strMode;
			frmSiteOptConv[0].Visible = strMode == "CONVSYSSETUP";
			frmTrunkSys.Visible = strMode == "TRUNKSYSSETUP";
			frmGroupConv.Visible = strMode == "CONVGROUP";
			frmGroupTrunk.Visible = strMode == "TGIDGROUP";
			tabTrunkSite.Visible = strMode == "TRUNKSITE";
			frmFleetMap.Visible = strMode == "FLEETMAP";
			if (strMode == "TRUNKSITE")
			{
				// The site panel is a tab control, so loading goes through the tab handler, which
				// picks the section for the tab now showing.
				tabTrunkSite_SelectedIndexChanged(tabTrunkSite, EventArgs.Empty);
				return;
			}
			// Mode names match LoadData's case labels, so the same string selects what to load.
			if (strMode != "OFF")
				LoadData(ref strMode);
		}

		static void SetCombo(ComboBox box, string value)
		{
			// FindStringExact ignores case. A value not in the list clears the selection of a
			// drop-down list, which cannot hold free text, and is typed into an editable combo
			// instead. A null value is treated as empty.
			int index = box.FindStringExact(value ?? "");
			if (index >= 0)
				box.SelectedIndex = index;
			else if (box.DropDownStyle == ComboBoxStyle.DropDownList)
				box.SelectedIndex = -1;
			else
				box.Text = value ?? "";
		}

		/// <summary>
		/// Val of an empty or non-numeric string is 0, so such values load as unchecked.
		/// </summary>
		static CheckState Check(string value) => Conversion.Val(value) != 0.0 ? CheckState.Checked : CheckState.Unchecked;

		// Fills the controls of a section from Module1.
		public void LoadData(ref string strSection)
		{
			int s = Module1.intCurrentSys;
			int g = Module1.intCurrentGroup;
			// The earlier blnBusy is saved and put back rather than cleared, so a caller that had
			// already set it finds it still set after this returns.
			bool wasBusy = blnBusy;
			blnBusy = true;
			switch (Strings.UCase(strSection))
			{
				case "CONVSYSSETUP":
					txtSiteName.Text = Module1.varSite[s, 0, 0, 1];
					SetCombo(cmbQuickKey, Module1.varSite[s, 0, 0, 4]);
					_chkSiteLockedOut.CheckState = Check(Module1.varSite[s, 0, 0, 2]);
					_chkDataSkip.CheckState = Check(Module1.varSite[s, 0, 0, 15]);
					chkCnvSysProtect.CheckState = Check(Module1.varSite[s, 0, 0, 32]);
					SetCombo(cmbConvHoldTime, Module1.varSite[s, 0, 0, 6]);
					SetCombo(cmbConvDelayTime, Module1.varSite[s, 0, 0, 7]);
					SetCombo(cmbConvStartupKey, Module1.varSite[s, 0, 0, 8]);
					SetCombo(cmbConvState, Module1.varSite[s, 0, 0, 12]);
					SetCombo(cmbCnvP25Wait, Module1.varSite[s, 0, 0, 31]);
					txtCnvNumTag.Text = Module1.varSite[s, 0, 0, 28];
					chkCnvAGCA.CheckState = Check(Module1.varSite[s, 0, 0, 29]);
					chkCnvAGCD.CheckState = Check(Module1.varSite[s, 0, 0, 30]);
					chkSysGPSEnable.CheckState = Check(Module1.varSite[s, 0, 0, 9]);
					LoadLocation(s, 0, lblSysLat, lblSysLong, lblSysRange);
					LoadQuickKeyLockouts(chkQGLCnv, s);
					// Field 24 picks one of the tape-out buttons, and values above 2 select button
					// 2.
					optConvTapeOut[(short)Math.Min(2, Conversion.Val(Module1.varSite[s, 0, 0, 24]))].Checked = true;
					break;
				case "TRUNKSYSSETUP":
					txtTrunkSysName.Text = Module1.varSite[s, 0, 0, 1];
					SetCombo(cmbTrnSysType, Module1.SysTypes[(int)Conversion.Val(Module1.varSite[s, 0, 0, 3])]);
					SetCombo(cmbTrnSysQK, Module1.varSite[s, 0, 0, 4]);
					SetCombo(cmbTrunkSysDelay, Module1.varSite[s, 0, 0, 7]);
					SetCombo(cmbTrnEmergAlertType, Module1.varSite[s, 0, 0, 13]);
					SetCombo(cmbTrnEmergAlertLevel, Module1.varSite[s, 0, 0, 15]);
					SetCombo(cmbTrnAltCol, Module1.varSite[s, 0, 0, 51]);
					// Field 52 is used as a list index, capped at the last item.
					cmbTrnAltPat.SelectedIndex = Math.Min(cmbTrnAltPat.Items.Count - 1, (int)Conversion.Val(Module1.varSite[s, 0, 0, 52]));
					optIDSearch.Checked = Module1.varSite[s, 0, 0, 11] == "1";
					optIDScan.Checked = !optIDSearch.Checked;
					optEDACSIDAFS.Checked = Module1.varSite[s, 0, 0, 14] == "1";
					optEDACSIDDec.Checked = !optEDACSIDAFS.Checked;
					chkUseMotEndCode.CheckState = Check(Module1.varSite[s, 0, 0, 21]);
					chkMotStatusBit.CheckState = Check(Module1.varSite[s, 0, 0, 22]);
					chkICall.CheckState = Check(Module1.varSite[s, 0, 0, 25]);
					chkMotDigEndCode.CheckState = Check(Module1.varSite[s, 0, 0, 26]);
					txtTrnNumTag.Text = Module1.varSite[s, 0, 0, 28];
					chkTrnAGCA.CheckState = Check(Module1.varSite[s, 0, 0, 29]);
					chkTrnAGCD.CheckState = Check(Module1.varSite[s, 0, 0, 30]);
					chkTrnSysProtect.CheckState = Check(Module1.varSite[s, 0, 0, 32]);
					chkTrnPriScan.CheckState = Check(Module1.varSite[s, 0, 0, 54]);
					txtP25NacSearch.Text = Module1.varSite[s, 0, 0, 33];
					LoadQuickKeyLockouts(chkQGLTrn, s);
					optTrnRecord[(short)Math.Min(2, Conversion.Val(Module1.varSite[s, 0, 0, 24]))].Checked = true;
					// The fleet map editor is enabled only for type values 2 and 7.
					cmdEditFleetMap.Enabled = Conversion.Val(Module1.varSite[s, 0, 0, 3]) == 2.0 || Conversion.Val(Module1.varSite[s, 0, 0, 3]) == 7.0;
					break;
				case "FLEETMAP":
					string map = Module1.varSite[s, 0, 0, 16];
					// Field 16 is shown as one more than its stored value, except that 16 shows as
					// Custom: a stored 0 shows 1.
					SetCombo(cmbFleetMap, Conversion.Val(map) == 16.0 ? "Custom" : Conversions.ToString(Conversion.Val(map) + 1.0));
					// Field 17 is split on !, and the part before the first ! is skipped. For
					// example, !3!4 sets size codes 0 and 1 to 3 and 4 and the other six to 0.
					string[] sizes = Strings.Split(Module1.varSite[s, 0, 0, 17] ?? "", "!");
					for (short i = 0; i <= 7; i++)
						SetCombo(cmbSizeCode[i], i + 1 < sizes.Length ? Conversions.ToString(Conversion.Val(sizes[i + 1])) : "0");
					break;
				case "CONVGROUP":
					txtConvGroupName.Text = Module1.varSite[s, g, 0, 1];
					SetCombo(cmbConvGroupQuickKey, Module1.varSite[s, g, 0, 2]);
					chkConvGroupLockout.CheckState = Check(Module1.varSite[s, g, 0, 3]);
					chkCnvGrpGPS.CheckState = Check(Module1.varSite[s, g, 0, 9]);
					LoadLocation(s, g, lblCnvGrpLat, lblCnvGrpLong, lblCnvGrpRange);
					LoadConvChanGrid();
					break;
				case "TGIDGROUP":
					txtTGIDGroupName.Text = Module1.varSite[s, g, 0, 1];
					SetCombo(cmbTGIDGroupQuickkey, Module1.varSite[s, g, 0, 2]);
					chkTGIDGroupLockout.CheckState = Check(Module1.varSite[s, g, 0, 3]);
					chkTGIDGpsEnabled.CheckState = Check(Module1.varSite[s, g, 0, 9]);
					LoadLocation(s, g, lblTGIDLat, lblTGIDLong, lblTGIDRange);
					LoadTrunkChanGrid();
					break;
				case "TRUNKSITESETUP":
					txtTrunkSiteName.Text = Module1.varSite[s, g, 0, 1];
					SetCombo(_cmbSiteQK, Module1.varSite[s, g, 0, 2]);
					_chkTrnSiteLO.CheckState = Check(Module1.varSite[s, g, 0, 3]);
					SetCombo(_cmbTrnModMode, Module1.varSite[s, g, 0, 4]);
					_chkTrnSiteAtt.CheckState = Check(Module1.varSite[s, g, 0, 6]);
					SetCombo(_cmbTrnSiteHoldTime, Module1.varSite[s, g, 0, 7]);
					SetCombo(_cmbTrnSiteStartupKey, Module1.varSite[s, g, 0, 8]);
					SetCombo(cmbSiteState, Module1.varSite[s, g, 0, 12]);
					SetCombo(_cmbTrnSiteType, Module1.varSite[s, g, 0, 13]);
					_chkControlChanOnly.CheckState = Check(Module1.varSite[s, g, 0, 14]);
					SetCombo(cmbTrnP25Wait, Module1.varSite[s, g, 0, 61]);
					_chkTrnGPSEnable.CheckState = Check(Module1.varSite[s, g, 0, 9]);
					LoadLocation(s, g, _lblTrnLat, _lblTrnLong, _lblTrnRange);
					break;
				case "TRUNKFREQ":
					grdTrunkFreq.Rows.Clear();
					// A frequency belongs to the site when column 2 of strTrunkFreq equals the
					// site's field 10, so a site with an empty field 10 lists none. Grid cells
					// take columns 0, 1, 3 (as a check), 5 and 4, in that order.
					string site = Module1.varSite[s, g, 0, 10];
					for (int i = 1; i <= Module1.MaxTrunkFreq; i++)
					{
						if (!string.IsNullOrEmpty(site) && Module1.strTrunkFreq[i, 2] == site)
							grdTrunkFreq.Rows.Add(Module1.strTrunkFreq[i, 0], Module1.strTrunkFreq[i, 1], Conversion.Val(Module1.strTrunkFreq[i, 3]) != 0.0, ComboValue(grdTrunkFreq_VolOffset, Module1.strTrunkFreq[i, 5]), Module1.strTrunkFreq[i, 4]);
					}
					break;
				case "APCOBP":
					grdAPCO.Rows.Clear();
					for (int i = 0; i <= 7; i++)
						grdAPCO.Rows.Add(Conversions.ToString(i), Module1.varSite[s, g, 0, 40 + i], Module1.varSite[s, g, 0, 48 + i]);
					// APCOBP falls through to REBAND, so both grids are filled.
					goto case "REBAND";
				case "REBAND":
					grdReband.Rows.Clear();
					// Field 56 holds rows separated by |, each with four cells separated by ;. A
					// row with any other cell count, the empty string included, is skipped, so
					// a;b;c;d|x gives one row.
					foreach (string row in Strings.Split(Module1.varSite[s, g, 0, 56] ?? "", "|"))
					{
						string[] cells = Strings.Split(row, ";");
						if (cells.Length == 4)
							grdReband.Rows.Add(cells[0], cells[1], ComboValue(grdReband_Step, cells[2]), cells[3]);
					}
					break;
			}
			blnBusy = wasBusy;
		}

		static void LoadLocation(int intSys, int intGroup, Label lat, Label lon, Label range)
		{
			lat.Text = Module1.varSite[intSys, intGroup, 0, 18];
			lon.Text = Module1.varSite[intSys, intGroup, 0, 19];
			range.Text = Module1.varSite[intSys, intGroup, 0, 20];
		}

		static void LoadQuickKeyLockouts(Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray boxes, int intSys)
		{
			// Field 27 holds one character per quick key for boxes 1 to 10. A missing character
			// comes back empty from Mid and loads as unchecked.
			string flags = Module1.varSite[intSys, 0, 0, 27] ?? "";
			for (short i = 1; i <= 10; i++)
				boxes[i].CheckState = Check(Strings.Mid(flags, i, 1));
		}

		// A value a combo column holds, or null so that the cell stays empty.
		static object ComboValue(DataGridViewComboBoxColumn column, string value)
		{
			// A value not in the column's items would make the grid raise a data error, so it is
			// replaced by null.
			return column.Items.Contains(value ?? "") ? value : null;
		}

		public void LoadConvChanGrid()
		{
			bool wasBusy = blnBusy;
			blnBusy = true;
			grdConvChan.Rows.Clear();
			// A channel belongs to the group when its field 10 equals the group's field 10, so an
			// empty group key lists no channels. Each row's Tag keeps its ChanInfo index so the
			// row can be matched back to its channel.
			string group = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
			int count = Module1.ChanCount();
			for (int i = 1; i <= count && !string.IsNullOrEmpty(group); i++)
			{
				if (Module1.ChanInfo[i, 10] != group)
					continue;
				// The tone cell gets the CTCSS entry indexed by Val of field 3, not the raw field.
				int row = grdConvChan.Rows.Add(Module1.ChanInfo[i, 0], Module1.ChanInfo[i, 1], ComboValue(_grdCOnvChan_MOD, Module1.ChanInfo[i, 2]),
					ComboValue(_grdConvChan_Tone, Module1.CTCSS[(int)Conversion.Val(Module1.ChanInfo[i, 3])]), Bool(i, 4), Bool(i, 5), Bool(i, 6), Bool(i, 7),
					ComboValue(grdConvChan_AltTone, Module1.ChanInfo[i, 8]), ComboValue(grdConvChan_AltLevel, Module1.ChanInfo[i, 9]), ComboValue(grdConvChan_AltColor, Module1.ChanInfo[i, 11]),
					ComboValue(grdConvChan_AltPattern, Module1.ChanInfo[i, 12]), ComboValue(grdConvChan_VolOffset, Module1.ChanInfo[i, 13]), Module1.ChanInfo[i, 14], Bool(i, 15),
					ComboValue(grdConvChan_Step, Module1.ChanInfo[i, 16]), Module1.ChanInfo[i, 17], ComboValue(_grdConvChan_AudioType, Module1.ChanInfo[i, 18]), Module1.ChanInfo[i, 19]);
				grdConvChan.Rows[row].Tag = i;
			}
			blnBusy = wasBusy;
		}

		public void LoadTrunkChanGrid()
		{
			bool wasBusy = blnBusy;
			blnBusy = true;
			grdTGID.Rows.Clear();
			string group = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
			int count = Module1.ChanCount();
			for (int i = 1; i <= count && !string.IsNullOrEmpty(group); i++)
			{
				if (Module1.ChanInfo[i, 10] != group)
					continue;
				int row = grdTGID.Rows.Add(Module1.ChanInfo[i, 0], Module1.ChanInfo[i, 1], Bool(i, 5), Bool(i, 7),
					ComboValue(cmbTGIDAlertTone, Module1.ChanInfo[i, 8]), ComboValue(cmbTGIDAlertLevel, Module1.ChanInfo[i, 9]), ComboValue(grdTGID_AltColor, Module1.ChanInfo[i, 11]),
					ComboValue(grdTGID_AltPat, Module1.ChanInfo[i, 12]), ComboValue(grdTGID_VolOffset, Module1.ChanInfo[i, 13]), Module1.ChanInfo[i, 14], Bool(i, 15),
					ComboValue(_cmbTGIDAudioType, Module1.ChanInfo[i, 18]), Module1.ChanInfo[i, 19]);
				grdTGID.Rows[row].Tag = i;
			}
			// The count label reflects the rows just added.
			lblTGIDStat.Text = grdTGID.RowCount + " talkgroup(s)";
			blnBusy = wasBusy;
		}

		static bool Bool(int intChan, int intField) => Conversion.Val(Module1.ChanInfo[intChan, intField]) != 0.0;

		// The selected rows of the visible grid, lowest first, in intGridSel (null when none).
		public void BuildGridArray()
		{
			// The grid used is the first visible one among the trunk frequency, talkgroup and
			// conventional channel grids. The sorted set merges rows reached through several cells
			// and orders them, so cells in rows 4, 1 and 4 give {1, 4}.
			DataGridView grid = grdTrunkFreq.Visible ? grdTrunkFreq : grdTGID.Visible ? grdTGID : grdConvChan;
			var rows = new SortedSet<int>();
			foreach (DataGridViewCell cell in grid.SelectedCells)
				rows.Add(cell.RowIndex);
			foreach (DataGridViewRow row in grid.SelectedRows)
				rows.Add(row.Index);
			intGridSel = rows.Count == 0 ? null : rows.ToArray();
		}

		public void DispStat(ref string strStat)
		{
			// Panel 0 holds status messages, and panel 1 holds the system and group names set by
			// the tree handlers.
			StatusBar.Items[0].Text = strStat;
		}

		public void SetFormCaption()
		{
			// An empty file name shows as (untitled), and a trailing * marks unsaved changes.
			string file = Module1.strCurrFile == "" ? "(untitled)" : System.IO.Path.GetFileName(Module1.strCurrFile);
			Text = Application.ProductName + " - " + file + (Module1.blnChanged ? " *" : "");
		}
	}
}

/*
 * Stores edits made in the editor's controls into the Module1 arrays. Check boxes and combo boxes
 * write varSite fields of either the system row (group 0) or the current group. Channel grid cells
 * write the ChanInfo row named in each row's Tag, and the bandplan, rebanding and trunk frequency
 * grids write site fields or go through ApplyTrunkFreq. Values are cleaned before storing:
 * frequency range, CTCSS index, binary flags, names and number tags. Where the cleaned text
 * differs from what was typed, it is written back to the cell with blnBusy set, and the store
 * handlers return early while blnBusy is set so those writes do not store again. Each store ends
 * with Module1.MarkChange.
 */
using System;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	// Editing values: the channel grids, the fields of systems, sites and groups, fleet map, bandplan, justify, GPS.
	internal partial class frmSystemEditor : Form
	{
		// The ChanInfo field each grid column holds (see LoadConvChanGrid, LoadTrunkChanGrid).
		static readonly int[] ConvChanField = { 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 11, 12, 13, 14, 15, 16, 17, 18, 19 };
		/// <summary>
		/// The index is the grid column and the value is the ChanInfo field, so talkgroup column 2
		/// is field 5. Neither grid has a column for field 10, the group link.
		/// </summary>
		static readonly int[] TGIDChanField = { 0, 1, 5, 7, 8, 9, 11, 12, 13, 14, 15, 18, 19 };

		public void BandplanToolStripMenuItem_Click(object eventSender, EventArgs eventArgs)
		{
			// A bandplan belongs only to a site: a non-zero group whose kind field 5 is "3".
			if (Module1.intCurrentGroup == 0 || Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 5] != "3")
			{
				string strStat = "Please select a trunked site to edit its bandplan.";
				DispStat(ref strStat);
				return;
			}
			tabTrunkSite.SelectedIndex = 2;
			// Both the APCO and the rebanding sections are loaded, one after the other.
			string strSection = "APCOBP";
			LoadData(ref strSection);
			strSection = "REBAND";
			LoadData(ref strSection);
		}

		public void cmbAPCO_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			StoreAPCO();
		}

		// The APCO bandplan grid's 8 rows: base frequency into fields 40..47, step into 48..55 of the site.
		void StoreAPCO()
		{
			// At most 8 rows are stored. For example, row 3 writes fields 43 and 51.
			for (int i = 0; i < grdAPCO.RowCount && i <= 7; i++)
			{
				Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 40 + i] = Strings.Trim(Convert.ToString(grdAPCO[1, i].Value));
				Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 48 + i] = Strings.Trim(Convert.ToString(grdAPCO[2, i].Value));
			}
			Module1.MarkChange();
		}

		void StoreCheck(int intGroup, int intField, CheckBox chk)
		{
			if (blnBusy)
			{
				return;
			}
			// The stored number is the CheckState value: 0 unchecked, 1 checked, 2 indeterminate.
			Module1.varSite[Module1.intCurrentSys, intGroup, 0, intField] = Conversions.ToString((int) chk.CheckState);
			Module1.MarkChange();
		}

		void StoreCombo(int intGroup, int intField, ComboBox cmb, bool blnNode = false)
		{
			if (blnBusy)
			{
				return;
			}
			Module1.varSite[Module1.intCurrentSys, intGroup, 0, intField] = cmb.Text;
			if (blnNode)
			{
				UpdateDisplayNode(ref Module1.intCurrentSys, ref intGroup);
			}
			Module1.MarkChange();
		}

		// Field 27: "0"/"1" for the quick-key group lockouts of keys 1..10.
		void StoreQuickKeyLockouts(Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray boxes)
		{
			if (blnBusy)
			{
				return;
			}
			// With keys 1 and 3 locked the result is "1010000000"; an indeterminate box counts as
			// "1".
			string flags = "";
			for (short i = 1; i <= 10; i++)
			{
				flags += boxes[i].CheckState == CheckState.Unchecked ? "0" : "1";
			}
			Module1.varSite[Module1.intCurrentSys, 0, 0, 27] = flags;
			Module1.MarkChange();
		}

		public void chkConvGroupLockout_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			// Both group lockout boxes, conventional and talkgroup, store field 3 of the current
			// group.
			StoreCheck(Module1.intCurrentGroup, 3, chkConvGroupLockout);
		}

		public void chkTGIDGroupLockout_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCheck(Module1.intCurrentGroup, 3, chkTGIDGroupLockout);
		}

		public void chkICall_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCheck(0, 25, chkICall);
		}

		public void chkMotDigEndCode_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCheck(0, 26, chkMotDigEndCode);
		}

		public void chkMotStatusBit_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCheck(0, 22, chkMotStatusBit);
		}

		public void chkUseMotEndCode_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCheck(0, 21, chkUseMotEndCode);
		}

		public void chkSysGPSEnable_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCheck(0, 9, chkSysGPSEnable);
		}

		public void chkSiteLockedOut_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			// The site lockout and data skip boxes write the system row (group 0), not the current
			// site.
			StoreCheck(0, 2, _chkSiteLockedOut);
		}

		public void chkDataSkip_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCheck(0, 15, _chkDataSkip);
		}

		public void chkTrnSiteLO_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCheck(Module1.intCurrentGroup, 3, _chkTrnSiteLO);
		}

		public void chkTrnSiteAtt_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCheck(Module1.intCurrentGroup, 6, _chkTrnSiteAtt);
		}

		public void chkTrnGPSEnable_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCheck(Module1.intCurrentGroup, 9, _chkTrnGPSEnable);
		}

		public void chkControlChanOnly_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCheck(Module1.intCurrentGroup, 14, _chkControlChanOnly);
		}

		public void chkQGLCnv_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			StoreQuickKeyLockouts(chkQGLCnv);
		}

		public void chkQGLTrn_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
			StoreQuickKeyLockouts(chkQGLTrn);
		}

		public void cmbConvDelayTime_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			// The conventional and trunked system delay combos both use system field 7, and both
			// quick-key combos use system field 4.
			StoreCombo(0, 7, cmbConvDelayTime);
		}

		public void cmbConvHoldTime_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(0, 6, cmbConvHoldTime);
		}

		public void cmbConvStartupKey_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(0, 8, cmbConvStartupKey);
		}

		public void cmbConvState_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(0, 12, cmbConvState);
		}

		public void cmbQuickKey_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(0, 4, cmbQuickKey, true);
		}

		public void cmbSiteState_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(Module1.intCurrentGroup, 12, cmbSiteState);
		}

		public void cmbSiteQK_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(Module1.intCurrentGroup, 2, _cmbSiteQK, true);
		}

		public void cmbTrnModMode_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(Module1.intCurrentGroup, 4, _cmbTrnModMode);
		}

		public void cmbTrnSiteHoldTime_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(Module1.intCurrentGroup, 7, _cmbTrnSiteHoldTime);
		}

		public void cmbTrnSiteStartupKey_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(Module1.intCurrentGroup, 8, _cmbTrnSiteStartupKey);
		}

		public void cmbTrnSiteType_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(Module1.intCurrentGroup, 13, _cmbTrnSiteType);
		}

		public void cmbTGIDGroupQuickkey_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(Module1.intCurrentGroup, 2, cmbTGIDGroupQuickkey, true);
		}

		public void cmbConvGroupQuickKey_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(Module1.intCurrentGroup, 2, cmbConvGroupQuickKey, true);
		}

		public void cmbTrnEmergAlertLevel_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(0, 15, cmbTrnEmergAlertLevel);
		}

		public void cmbTrnEmergAlertType_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(0, 13, cmbTrnEmergAlertType);
		}

		public void cmbTrnSysQK_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(0, 4, cmbTrnSysQK, true);
		}

		public void cmbTrunkSysDelay_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			StoreCombo(0, 7, cmbTrunkSysDelay);
		}

		// A trunked system takes only a trunked type; Conventional puts the stored type back.
		public void cmbTrnSysType_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			// IndexOf gives -1 for text not in SysTypes, and 0 or 1 for the non-trunked entries;
			// all of these are refused.
			int intType = Array.IndexOf(Module1.SysTypes, cmbTrnSysType.Text);
			if (intType < 2)
			{
				blnBusy = true;
				// The combo is set back to the stored type with blnBusy raised, so the change this
				// causes does not run this handler again.
				SetCombo(cmbTrnSysType, Module1.SysTypes[(int) Conversion.Val(Module1.varSite[Module1.intCurrentSys, 0, 0, 3])]);
				blnBusy = false;
				return;
			}
			Module1.varSite[Module1.intCurrentSys, 0, 0, 3] = Conversions.ToString(intType);
			// The fleet map button is enabled only for types 2 and 7.
			cmdEditFleetMap.Enabled = intType == 2 || intType == 7;
			int intGroup = 0;
			UpdateDisplayNode(ref Module1.intCurrentSys, ref intGroup);
			Module1.MarkChange();
		}

		public void cmbTrnSysType_TextChanged(object eventSender, EventArgs eventArgs)
		{
			// Typed text goes through the same check as a list selection.
			cmbTrnSysType_SelectedIndexChanged(eventSender, eventArgs);
		}

		public void txtP25NacSearch_LostFocus(object eventSender, EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			// Only hex digits are kept, in upper case, so "2g9a" becomes "29A"; the result is
			// stored in system field 33.
			string strNac = new string(Strings.UCase(txtP25NacSearch.Text).Where(Uri.IsHexDigit).ToArray());
			Module1.varSite[Module1.intCurrentSys, 0, 0, 33] = strNac;
			txtP25NacSearch.Text = strNac;
			Module1.MarkChange();
		}

		public void cmdEditFleetMap_Click(object eventSender, EventArgs eventArgs)
		{
			string strMode = "FleetMap";
			ViewMode(ref strMode);
		}

		/// <summary>
		/// Index 0 is left, 1 is centre, and any other index is right.
		/// </summary>
		static string AlignOf(short Index) => Index == 0 ? "L" : Index == 1 ? "C" : "R";

		static string JustifyText(string strText, string strAlign) => My.MyProject.Forms.frmJust.Justify(ref strText, ref strAlign);

		// Justifies the name cell of the grid's current row; CellValueChanged stores it.
		static void JustifyNameCell(DataGridView grid, string strAlign)
		{
			if (grid.CurrentRow != null)
			{
				DataGridViewCell cell = grid[0, grid.CurrentRow.Index];
				cell.Value = JustifyText(Convert.ToString(cell.Value), strAlign);
			}
		}

		public void cmdJust_Click(object eventSender, EventArgs eventArgs)
		{
			// The index of the clicked button within its control array decides the alignment.
			JustifyNameCell(grdConvChan, AlignOf(cmdJust.GetIndex((Button) eventSender)));
		}

		public void cmdJustCnvGrp_Click(object eventSender, EventArgs eventArgs)
		{
			txtConvGroupName.Text = JustifyText(txtConvGroupName.Text, AlignOf(cmdJustCnvGrp.GetIndex((Button) eventSender)));
			Module1.MarkChange();
		}

		public void cmdJustCnvSys_Click(object eventSender, EventArgs eventArgs)
		{
			txtSiteName.Text = JustifyText(txtSiteName.Text, AlignOf(cmdJustCnvSys.GetIndex((Button) eventSender)));
		}

		public void cmdJustTGIDChan_Click(object eventSender, EventArgs eventArgs)
		{
			JustifyNameCell(grdTGID, AlignOf(cmdJustTGIDChan.GetIndex((Button) eventSender)));
		}

		public void mnuEditJustChan_Click(object eventSender, EventArgs eventArgs)
		{
			if (Module1.intCurrentGroup == 0)
			{
				return;
			}
			// Cancel gives an empty string and nothing happens. Otherwise the first character,
			// upper-cased, is passed on as it is.
			string strAlign = Strings.UCase(Strings.Left(Interaction.InputBox("L (left), C (centre) or R (right):", "Justify Channel Names", "L"), 1));
			if (strAlign != "")
			{
				JustifyChannels(strAlign);
			}
		}

		// Justifies the names of all channels of the current group ("L", "C" or "R").
		public void JustifyChannels(string strAlign)
		{
			string strGroup = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
			int count = Module1.ChanCount();
			for (int i = 1; i <= count; i++)
			{
				if (Module1.ChanInfo[i, 10] == strGroup)
				{
					string strName = JustifyText(Module1.ChanInfo[i, 0], strAlign);
					// Each name is justified first and then passed through MakeItKosher before it
					// is stored.
					Module1.ChanInfo[i, 0] = Module1.MakeItKosher(ref strName);
				}
			}
			// The grid that is reloaded depends on the system type, with "1" meaning the
			// conventional grid.
			if (Module1.varSite[Module1.intCurrentSys, 0, 0, 3] == "1")
			{
				LoadConvChanGrid();
			}
			else
			{
				LoadTrunkChanGrid();
			}
			Module1.MarkChange();
		}

		public void cmdSysGPS_Click(object eventSender, EventArgs eventArgs)
		{
			AskLocation(0);
		}

		public void cmdTGIDGpsEdit_Click(object eventSender, EventArgs eventArgs)
		{
			AskLocation(Module1.intCurrentGroup);
		}

		public void cmdTrnSiteEditGPS_Click(object eventSender, EventArgs eventArgs)
		{
			AskLocation(Module1.intCurrentGroup);
		}

		void AskLocation(int intGroup)
		{
			string[] strValue = new string[3];
			string[] strPrompt = { "Latitude", "Longitude", "Range" };
			for (int i = 0; i <= 2; i++)
			{
				// The stored field 18+i is offered as the default. An empty answer, as from
				// Cancel, stops before anything is stored, so all three values are needed.
				strValue[i] = Interaction.InputBox("Enter the " + Strings.LCase(strPrompt[i]) + ":", strPrompt[i], Module1.varSite[Module1.intCurrentSys, intGroup, 0, 18 + i]);
				if (strValue[i] == "")
				{
					return;
				}
			}
			EditLocation(intGroup, strValue[0], strValue[1], strValue[2]);
		}

		// Fields 18 latitude, 19 longitude, 20 range of the system (group 0) or a group; refreshes the labels.
		public void EditLocation(int intGroup, string strLat, string strLong, string strRange)
		{
			int s = Module1.intCurrentSys;
			Module1.varSite[s, intGroup, 0, 18] = Strings.Trim(strLat);
			Module1.varSite[s, intGroup, 0, 19] = Strings.Trim(strLong);
			Module1.varSite[s, intGroup, 0, 20] = Strings.Trim(strRange);
			// A group's location is shown on three panels, so the labels on all three are
			// refreshed.
			if (intGroup == 0)
			{
				LoadLocation(s, 0, lblSysLat, lblSysLong, lblSysRange);
			}
			else
			{
				LoadLocation(s, intGroup, lblCnvGrpLat, lblCnvGrpLong, lblCnvGrpRange);
				LoadLocation(s, intGroup, lblTGIDLat, lblTGIDLong, lblTGIDRange);
				LoadLocation(s, intGroup, _lblTrnLat, _lblTrnLong, _lblTrnRange);
			}
			Module1.MarkChange();
		}

		// A frequency the scanner takes (25 to 1300 MHz) as "0.0000", or null once the user is told it is refused.
		string CleanFreq(object value)
		{
			string strFreq = Strings.Trim(Convert.ToString(value));
			double freq;
			// Invariant culture makes "." the decimal separator. For example, "162.55" is stored
			// as "162.5500", while "20" is below 25 and refused.
			if (double.TryParse(strFreq, NumberStyles.Float, CultureInfo.InvariantCulture, out freq) && freq >= 25.0 && freq <= 1300.0)
			{
				return freq.ToString("0.0000", CultureInfo.InvariantCulture);
			}
			string strStat = "Invalid frequency refused: " + strFreq;
			DispStat(ref strStat);
			// The status line always reports a refusal; a message box is shown only when
			// blnWarnInvalidFreq is set.
			if (blnWarnInvalidFreq)
			{
				Interaction.MsgBox(strStat, MsgBoxStyle.Exclamation, null);
			}
			return null;
		}

		// Stores an edited cell of a channel grid into the ChanInfo row in Row.Tag, cleaned.
		void StoreChanCell(DataGridView grid, int[] fields, DataGridViewCellEventArgs e)
		{
			// Header cells raise the event with index -1, and writes made while blnBusy is set
			// must not be stored again.
			if (blnBusy || e.RowIndex < 0 || e.ColumnIndex < 0)
			{
				return;
			}
			DataGridViewCell cell = grid[e.ColumnIndex, e.RowIndex];
			int intChan = Conversions.ToInteger(grid.Rows[e.RowIndex].Tag);
			int intField = fields[e.ColumnIndex];
			string strValue = Convert.ToString(cell.Value);
			switch (intField)
			{
				case 0:
					strValue = Module1.MakeItKosher(ref strValue);
					break;
				case 1:
					// A refused conventional frequency keeps the value already in ChanInfo; the
					// talkgroup grid's field 1 is only trimmed.
					strValue = grid == grdConvChan ? CleanFreq(strValue) ?? Module1.ChanInfo[intChan, 1] : Strings.Trim(strValue);
					break;
				case 3:
					// The text is stored as its index in Module1.CTCSS, and text not in the list
					// (-1) becomes 0.
					strValue = Conversions.ToString(Math.Max(0, Array.IndexOf(Module1.CTCSS, strValue)));
					break;
				case 4: case 5: case 6: case 7: case 15:
					strValue = Conversions.ToString(Module1.MakeBinary(ref strValue));
					break;
				case 14:
					strValue = Mod996.MakeItKosherNumTag(strValue);
					break;
				case 17:
					strValue = Strings.UCase(Strings.Trim(strValue));
					break;
			}
			Module1.ChanInfo[intChan, intField] = strValue;
			// Only these fields can change text while being cleaned, so only they are written back
			// to the cell, under blnBusy so the write is not stored a second time. The CTCSS cell
			// keeps its text while the model holds the index.
			if (intField == 0 || intField == 1 || intField == 14 || intField == 17)
			{
				blnBusy = true;
				cell.Value = strValue;
				blnBusy = false;
			}
			Module1.MarkChange();
		}

		private void grdConvChan_CellValueChanged(object sender, DataGridViewCellEventArgs e)
		{
			StoreChanCell(grdConvChan, ConvChanField, e);
		}

		private void grdTGID_CellValueChanged(object sender, DataGridViewCellEventArgs e)
		{
			StoreChanCell(grdTGID, TGIDChanField, e);
		}

		private void grdTrunkFreq_CellEndEdit(object sender, DataGridViewCellEventArgs e)
		{
			if (blnBusy || e.RowIndex < 0)
			{
				return;
			}
			DataGridViewCell cell = grdTrunkFreq[e.ColumnIndex, e.RowIndex];
			if (e.ColumnIndex == 0)
			{
				// Finds the stored frequency of this row: the (row index + 1)-th strTrunkFreq
				// entry whose field 2 is the current group's ID, counted in array order.
				string strOld = null;
				int n = e.RowIndex;
				for (int i = 1; i <= Module1.MaxTrunkFreq && strOld == null; i++)
				{
					// The post-decrement makes n reach 0 at the right match. For example, row 1
					// skips the first match (1 is not 0) and takes the second.
					if (Module1.strTrunkFreq[i, 2] == Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10] && n-- == 0)
					{
						strOld = Module1.strTrunkFreq[i, 0];
					}
				}
				// A refused frequency puts back the old stored value, which is null for a row not
				// yet stored.
				cell.Value = CleanFreq(cell.Value) ?? strOld;
			}
			else if (e.ColumnIndex == 4)
			{
				cell.Value = Mod996.MakeItKosherNumTag(Convert.ToString(cell.Value));
			}
			// ApplyTrunkFreq runs after every edit, on any column.
			ApplyTrunkFreq();
		}

		private void grdAPCO_CellEndEdit(object sender, DataGridViewCellEventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
			StoreAPCO();
		}

		// Field 56: the rebanding rows "lower;upper;step;offset" joined by "|".
		private void grdReband_CellValueChanged(object sender, DataGridViewCellEventArgs e)
		{
			if (blnBusy || e.RowIndex < 0)
			{
				return;
			}
			// Every row except the grid's new-row placeholder is joined, with each cell trimmed,
			// so two rows give "a;b;c;d|e;f;g;h".
			Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 56] = string.Join("|", grdReband.Rows.Cast<DataGridViewRow>().Where(row => !row.IsNewRow)
				.Select(row => string.Join(";", row.Cells.Cast<DataGridViewCell>().Select(c => Strings.Trim(Convert.ToString(c.Value))))));
			Module1.MarkChange();
		}

		private void txtP25NacSearch_KeyPress(object sender, KeyPressEventArgs e)
		{
			// Only hex digits and control keys such as Backspace are accepted; pasted text is
			// filtered again when focus is lost.
			e.Handled = !char.IsControl(e.KeyChar) && !Uri.IsHexDigit(e.KeyChar);
		}
	}
}

/*
 * Menu and option handlers for the system editor form. They act on the shared Module1 arrays
 * (varSite, ChanInfo, ChanCopy, strSysCopy, strTrunkFreq, RadioSetting), addressed by the current
 * system and group indexes in Module1, and then redraw the tree or reload a grid. View toggles
 * write their state under the FreeSCAN/Settings key with SaveSetting. Paste picks its action from
 * the tag in ChanCopy[0, 0] and from which editor panel is visible. Data rows in the copy buffers
 * start at row 1.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN;

internal partial class frmSystemEditor : Form
{
	public void mnuFindDupSystem_Click(object eventSender, EventArgs eventArgs)
	{
		// System field 3 selects the duplicate search: exactly "1" gives the conventional ("CONV")
		// search.
		if (Operators.CompareString(Module1.varSite[Module1.intCurrentSys, 0, 0, 3], "1", TextCompare: false) == 0)
		{
			string strScope = "SYSTEM";
			string strKind = "CONV";
			FindDupe(ref strScope, ref strKind);
			return;
		}
		// Any other numeric value above 1 gives the talkgroup search. Val returns 0 for empty or
		// non-numeric text, so an unset system falls through to the message.
		if (Conversion.Val(Module1.varSite[Module1.intCurrentSys, 0, 0, 3]) > 1.0)
		{
			string strScope = "SYSTEM";
			string strKind = "TGID";
			FindDupe(ref strScope, ref strKind);
			return;
		}
		Interaction.MsgBox("Please select a valid system before continuing.");
	}

	public void mnuGroupHighlight_Click(object eventSender, EventArgs eventArgs)
	{
		mnuGroupHighlight.Checked = !mnuGroupHighlight.Checked;
		// The checked state is written as the text "True" or "False" and read back from this key.
		Interaction.SaveSetting("FreeSCAN", "Settings", "mnuGroupHighlight", Conversions.ToString(mnuGroupHighlight.Checked));
		DrawSystemTree();
	}

	public void mnuHighlightSite_Click(object eventSender, EventArgs eventArgs)
	{
		mnuHighlightSite.Checked = !mnuHighlightSite.Checked;
		Interaction.SaveSetting("FreeSCAN", "Settings", "mnuHighlightSite", Conversions.ToString(mnuHighlightSite.Checked));
		DrawSystemTree();
	}

	public void mnuImportFreeSCAN_Click(object eventSender, EventArgs eventArgs)
	{
		My.MyProject.Forms.frmImport.Visible = true;
		Enabled = false;
	}

	public void mnuImportRadRefConv_Click(object eventSender, EventArgs eventArgs)
	{
		My.MyProject.Forms.frmRRCon.initForm();
		My.MyProject.Forms.frmRRCon.Visible = true;
		My.MyProject.Forms.frmRRCon.Activate();
	}

	public void mnuImportRadRefTrunk_Click(object eventSender, EventArgs eventArgs)
	{
		My.MyProject.Forms.frmRRTrn.initForm();
		My.MyProject.Forms.frmRRTrn.Visible = true;
	}

	/// <summary>
	/// Converts a tone string to an index into Module1.CTCSS. Strings of two characters or fewer,
	/// and any tone that matches nothing, return 0.
	/// </summary>
	public int USDToneLookUp(ref string strTone)
	{
		int result = 0;
		string strValue = strTone;
		if (Strings.Len(strTone) > 2)
		{
			if (Operators.CompareString(strTone, "NONE", TextCompare: false) == 0)
			{
				result = 0;
			}
			else if (Operators.CompareString(strTone, "SEARCH", TextCompare: false) == 0)
			{
				// "SEARCH" maps to the fixed code 127.
				result = 127;
			}
			else
			{
				// A "D" prefix searches indexes 127 through 231 for the first CTCSS entry that
				// contains the rest of the string.
				if (Operators.CompareString(Strings.Left(strTone, 1), "D", TextCompare: false) == 0)
				{
					strValue = Strings.Right(strTone, Strings.Len(strTone) - 1);
					int intCode = 127;
					do
					{
						if (Strings.InStr(Module1.CTCSS[intCode], strValue)> 0)
						{
							result = intCode;
							// Setting the index to the upper bound ends the do-while after the
							// first match, so the lowest matching index wins.
							intCode = 231;
						}
						intCode++;
					}
					while (intCode <= 231);
				}
				else if (Operators.CompareString(Strings.Left(strTone, 1), "C", TextCompare: false) == 0)
				{
					// A "C" prefix carries the tone in tenths. For example, "C885" becomes Val 885
					// / 10 = 88.5, text "88.5", which is then searched in indexes 0 through 127.
					strValue = Strings.Right(strTone, Strings.Len(strTone) - 1);
					strValue=Conversions.ToString(Conversion.Val(strValue) / 10.0);
					int intCode = 0;
					do
					{
						if (Strings.InStr(Module1.CTCSS[intCode], strValue)> 0)
						{
							result = intCode;
							// Setting the index to 127 ends the loop after the first match, the
							// same way as the "D" branch.
							intCode = 127;
						}
						intCode++;
					}
					while (intCode <= 127);
				}
			}
		}
		return result;
	}

	public void mnuLockoutAll_Click(object eventSender, EventArgs eventArgs)
	{
		// The value 1 locks out; mnuUnlockAll passes 0 to clear the lockouts.
		int intLO = 1;
		ModAllLO(ref intLO);
	}

	/// <summary>
	/// Writes intLO into the lockout fields of the current system. A system whose field 3 is 0 or
	/// empty is left unchanged, but the view is still refreshed.
	/// </summary>
	public void ModAllLO(ref int intLO)
	{
		int intCurrentSys = Module1.intCurrentSys;
		if (Conversion.Val(Module1.varSite[intCurrentSys, 0, 0, 3]) != 0.0)
		{
			// Only a conventional system (field 3 = 1) gets its system-level field 2 set.
			if (Conversion.Val(Module1.varSite[intCurrentSys, 0, 0, 3]) == 1.0)
			{
				Module1.varSite[intCurrentSys, 0, 0, 2] = Conversions.ToString(intLO);
			}
			int intGroup = 1;
			do
			{
				// Every group slot whose field 5 is 3 gets field 3 set, whatever the system type.
				// For example, with intLO = 1, groups 2 and 5 of type 3 both become "1".
				if (Conversion.Val(Module1.varSite[intCurrentSys, intGroup, 0, 5]) == 3.0)
				{
					Module1.varSite[intCurrentSys, intGroup, 0, 3] = Conversions.ToString(intLO);
				}
				intGroup++;
			}
			while (intGroup <= Module1.MaxGroup);
		}
		UpdateViewMode();
		DrawSystemTree();
	}

	public void mnuPasteChannel_Click(object eventSender, EventArgs eventArgs)
	{
		// An empty copy buffer is replaced with a 2x2 array of nulls so that ChanCopy[0, 0] can be
		// read. CompareString treats null as "", so that case reaches the "Nothing in clipboard"
		// branch.
		if (Information.UBound(Module1.ChanCopy, 1) == 0)
		{
			Module1.ChanCopy = new string[2, 2];
		}

		bool blnDone = false;
		int intCopyRow = 0;
		string strGroupID;
		string strText;
		// Conventional channels paste only while the conventional group panel is shown. Row 0
		// holds the tag, and channel rows follow from row 1.
		if (frmGroupConv.Visible && Operators.CompareString(Module1.ChanCopy[0, 0], "CONV", TextCompare: false) == 0)
		{
			strGroupID = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
			while (!blnDone)
			{
				intCopyRow++;
				// TopSort: true is passed for conventional channels; the talkgroup branch passes
				// false. A return of -1 means no free channel slot, and the loop stops.
				int intChan = Module1.InsertChanTop(ref strGroupID, TopSort: true);
				if (intChan == -1)
				{
					Interaction.MsgBox("Insufficient memory resources to create any more channels. Delete some and try again.");
					blnDone = true;
					continue;
				}
				// Fields 0 through 30 are copied, and then field 10 is pointed at the target
				// group's ID (group field 10).
				int intField = 0;
				do
				{
					Module1.ChanInfo[intChan, intField] = Module1.ChanCopy[intCopyRow, intField];
					intField++;
				}
				while (intField <= 30);
				Module1.ChanInfo[intChan, 10] = strGroupID;
				// The buffer ends at the first row whose field 10 is empty, so a copied channel
				// must carry a group ID to be seen.
				if (Operators.CompareString(Module1.ChanCopy[intCopyRow + 1, 10], "", TextCompare: false) == 0)
				{
					blnDone = true;
				}
			}
			LoadConvChanGrid();
			strText = Conversions.ToString(intCopyRow) + " channel(s) pasted from buffer.";
			DispStat(ref strText);
		}
		else if (frmGroupTrunk.Visible && Operators.CompareString(Module1.ChanCopy[0, 0], "TGID", TextCompare: false) == 0)
		{
			strGroupID = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
			intCopyRow = 0;
			while (!blnDone)
			{
				intCopyRow++;
				int chanTop = Module1.InsertChanTop(ref strGroupID, TopSort: false);
				if (chanTop == -1)
				{
					Interaction.MsgBox("Insufficient memory resources to create any more channels. Delete some and try again.");
					blnDone = true;
					continue;
				}

				int intField = 0;
				do
				{
					Module1.ChanInfo[chanTop, intField] = Module1.ChanCopy[intCopyRow, intField];
					intField++;
				}
				while (intField <= 30);
				Module1.ChanInfo[chanTop, 10] = strGroupID;
				if (Operators.CompareString(Module1.ChanCopy[intCopyRow + 1, 10], "", TextCompare: false) == 0)
				{
					blnDone = true;
				}
			}
			LoadTrunkChanGrid();
			strText = Conversions.ToString(intCopyRow) + " channel(s) pasted from buffer.";
			DispStat(ref strText);
		}

		else if (grdTrunkFreq.Visible && Operators.CompareString(Module1.ChanCopy[0, 0], "TRN", TextCompare: false) == 0)
		{
			// Trunk frequency rows map buffer columns 1, 2, 3, 4 and 5 to strTrunkFreq columns 0,
			// 1, 3, 4 and 5. Column 2 of strTrunkFreq holds the owning group ID.
			strGroupID = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
			while (!blnDone)
			{
				intCopyRow++;
				int intFreq = Module1.InsertTrunkFreq(ref strGroupID);
				if (intFreq == -1)
				{
					Interaction.MsgBox("Insufficient memory resources to create any more channels. Delete some and try again.");
					blnDone = true;
					continue;
				}

				Module1.strTrunkFreq[intFreq, 0] = Module1.ChanCopy[intCopyRow, 1];
				Module1.strTrunkFreq[intFreq, 1] = Module1.ChanCopy[intCopyRow, 2];
				Module1.strTrunkFreq[intFreq, 2] = strGroupID;
				Module1.strTrunkFreq[intFreq, 3] = Module1.ChanCopy[intCopyRow, 3];
				Module1.strTrunkFreq[intFreq, 4] = Module1.ChanCopy[intCopyRow, 4];
				Module1.strTrunkFreq[intFreq, 5] = Module1.ChanCopy[intCopyRow, 5];
				// Unlike the channel branches, this buffer ends at the first row with an empty
				// column 1.
				if (Operators.CompareString(Module1.ChanCopy[intCopyRow + 1, 1], "", TextCompare: false) == 0)
				{
					blnDone = true;
				}
			}
			strText = "TrunkFreq";
			// Reloads the trunk frequency display so the new rows show.
			LoadData(ref strText);
			strText = Conversions.ToString(intCopyRow) + " trunk frequencies pasted from buffer.";
			DispStat(ref strText);
		}
		else if (Operators.CompareString(Module1.ChanCopy[0, 0], "SYSTEM", TextCompare: false) == 0)
		{
			int intSys;
			int intSlot = 0;
			// RadioSetting[20] is used as the system count. When it is 0, slot 1 is taken directly
			// and the count becomes "1".
			if (Conversion.Val(Module1.RadioSetting[20]) == 0.0)
			{
				Module1.RadioSetting[20] = "1";
				Module1.intCurrentSys = 1;
				intSys = 1;
				Module1.intCurrentGroup = 0;
				Module1.intCurrentChannel = 0;
			}
			else
			{
				intSys = 1;
				// Scans for the first system slot whose field 3 is 0. The decrement cancels the
				// loop's increment, so intSys stays on the free slot. For example, with systems 1
				// and 2 in use, intSys ends at 3.
				while (!blnDone && intSys != Module1.MaxSys)
				{
					if (Conversion.Val(Module1.varSite[intSys, 0, 0, 3]) == 0.0)
					{
						blnDone = true;
						intSys--;
					}
					intSys++;
				}
				// Reaching MaxSys means no free slot was found below it, and the paste is refused
				// before anything is written.
				if (intSys == Module1.MaxSys)
				{
					Interaction.MsgBox("CRITICAL ERROR: " + Conversions.ToString(Module1.MaxSys) + " system limit reached. No more systems can be created.");
					return;
				}

				Module1.RadioSetting[20] = Conversions.ToString(Conversion.Val(Module1.RadioSetting[20]) + 1.0);
			}
			Module1.intCurrentSys = intSys;
			Module1.intCurrentGroup = 0;
			Module1.intCurrentChannel = 0;
			int intField = 0;
			// Copies the header from row 0 of strSysCopy into the new system's header row.
			do
			{
				Module1.varSite[Module1.intCurrentSys, 0, 0, intField] = Module1.strSysCopy[0, intField];
				intField++;
			}
			while (intField <= Module1.MaxField);
			string[] strOldIDs = new string[Module1.MaxGroup + 1];
			int intGroup = 1;
			do
			{
				// A group row counts as present only if its copied ID in field 10 is exactly 16
				// characters long.
				if (Strings.Len(Module1.strSysCopy[intGroup, 10]) == 16)
				{
					intField = 0;
					do
					{
						Module1.varSite[Module1.intCurrentSys, intGroup, 0, intField] = Module1.strSysCopy[intGroup, intField];
						intField++;
					}
					while (intField <= Module1.MaxField);
					strOldIDs[intGroup] = Module1.varSite[Module1.intCurrentSys, intGroup, 0, 10];
					// Each pasted group gets a fresh ID. The old ID is kept in strOldIDs so that
					// buffered channels and frequencies can still be matched to it.
					Module1.varSite[Module1.intCurrentSys, intGroup, 0, 10] = Module1.CreateGroupID();
					// After any insert returns -1, no further channels or frequencies are copied
					// for the remaining groups, though the group rows themselves are still
					// written.
					if (intSlot != -1)
					{
						if (Operators.CompareString(Module1.varSite[Module1.intCurrentSys, intGroup, 0, 5], "3", TextCompare: false) == 0)
						{
							string strOldID = strOldIDs[intGroup];
							for (intCopyRow = 1; intCopyRow <= Information.UBound(Module1.ChanCopy, 1); intCopyRow++)
							{
								// Trunk frequencies belong to a group through buffer column 2 and
								// are matched against the old group ID.
								if (Operators.CompareString(Module1.ChanCopy[intCopyRow, 2], strOldID, TextCompare: false) != 0)
								{
									continue;
								}

								// The slot is created under the old ID, and column 2 is then
								// overwritten with the group's new ID.
								intSlot = Module1.InsertTrunkFreq(ref strOldID);
								if (intSlot > 0)
								{
									Module1.strTrunkFreq[intSlot, 0] = Module1.ChanCopy[intCopyRow, 0];
									Module1.strTrunkFreq[intSlot, 1] = Module1.ChanCopy[intCopyRow, 1];
									Module1.strTrunkFreq[intSlot, 2] = Module1.varSite[Module1.intCurrentSys, intGroup, 0, 10];
								}
							}
						}
						else if (Operators.CompareString(Module1.varSite[Module1.intCurrentSys, intGroup, 0, 5], "", TextCompare: false) != 0)
						{
							string strOldID = strOldIDs[intGroup];
							for (intCopyRow = 1; intCopyRow <= Information.UBound(Module1.ChanCopy, 1); intCopyRow++)
							{
								// Channels are matched on column 10. Type "1" groups insert with
								// TopSort: true, and other group types with false.
								if (Operators.CompareString(Module1.ChanCopy[intCopyRow, 10], strOldID, TextCompare: false) != 0)
								{
									continue;
								}

								intSlot = ((Operators.CompareString(Module1.varSite[Module1.intCurrentSys, intGroup, 0, 5], "1", TextCompare: false) != 0) ? Module1.InsertChan(ref Module1.varSite[Module1.intCurrentSys, intGroup, 0, 10], TopSort: false) : Module1.InsertChan(ref Module1.varSite[Module1.intCurrentSys, intGroup, 0, 10], TopSort: true));
								if (intSlot > 0)
								{
									intField = 0;
									do
									{
										Module1.ChanInfo[intSlot, intField] = Module1.ChanCopy[intCopyRow, intField];
										intField++;
									}
									while (intField <= 30);
									// Points the copied channel at the group's new ID.
									Module1.ChanInfo[intSlot, 10] = Module1.varSite[Module1.intCurrentSys, intGroup, 0, 10];
								}
							}
						}
					}
				}
				intGroup++;
			}
			while (intGroup <= Module1.MaxGroup);
			// A -1 left from any insert means some buffered items were not copied.
			if (intSlot == -1)
			{
				Interaction.MsgBox("Insufficient memory available to copy all channels and/or trunked frequencies. As a result, some may be lost.",MsgBoxStyle.Critical, "Out of memory");
			}
			// System field 23 also gets a fresh ID, so the pasted system does not reuse the source
			// system's value.
			Module1.varSite[Module1.intCurrentSys, 0, 0, 23] = Module1.CreateGroupID();
			Module1.MarkChange();
			DrawSystemTree();
		}
		else if (Operators.CompareString(Module1.ChanCopy[0, 0], "TRUNKSITE", TextCompare: false) == 0 || Operators.CompareString(Module1.ChanCopy[0, 0], "TRUNKGROUP", TextCompare: false) == 0 || Operators.CompareString(Module1.ChanCopy[0, 0], "CONVGROUP", TextCompare: false) == 0)
		{
			// Conventional groups may only go into a conventional system, and trunk groups or
			// sites only into a system that is not conventional.
			if (Operators.CompareString(Module1.ChanCopy[0, 0], "CONVGROUP", TextCompare: false) == 0 && Operators.CompareString(Module1.varSite[Module1.intCurrentSys, 0, 0, 3], "1", TextCompare: false) != 0)
			{
				Interaction.MsgBox("Please select a conventional system prior to pasting this group.");
				return;
			}

			if (Operators.CompareString(Module1.varSite[Module1.intCurrentSys, 0, 0, 3], "1", TextCompare: false) == 0 && Operators.CompareString(Module1.ChanCopy[0, 0], "CONVGROUP", TextCompare: false) != 0)
			{
				Interaction.MsgBox("You cannot paste a trunk group or site into a conventional system.");
				return;
			}

			int intSlot = -1;
			int i = 1;
			// Finds the lowest group slot with an empty ID. Setting i to MaxGroup ends the loop
			// after the first hit.
			do
			{
				if (Operators.CompareString(Module1.varSite[Module1.intCurrentSys, i, 0, 10], "", TextCompare: false) == 0)
				{
					intSlot = i;
					i = Module1.MaxGroup;
				}
				i++;
			}
			while (i <= Module1.MaxGroup);
			if (intSlot == -1)
			{
				Interaction.MsgBox("This system cannot hold any more groups or sites.");
				return;
			}

			Module1.intCurrentGroup = intSlot;
			int intGroup = intSlot;
			int intField = 0;
			do
			{
				// Copies the group row from row 0 of strSysCopy into the free slot, which becomes
				// the current group.
				Module1.varSite[Module1.intCurrentSys, intGroup, 0, intField] = Module1.strSysCopy[0, intField];
				intField++;
			}
			while (intField <= Module1.MaxField);
			strGroupID = Module1.varSite[Module1.intCurrentSys, intGroup, 0, 10];
			Module1.varSite[Module1.intCurrentSys, intGroup, 0, 10] = Module1.CreateGroupID();
			// intSlot is reset so that -1 afterwards can only come from a failed insert below.
			intSlot = 0;
			if (Operators.CompareString(Module1.varSite[Module1.intCurrentSys, intGroup, 0, 5], "3", TextCompare: false) == 0)
			{
				// Trunk frequencies are matched on column 2 against the group's original ID, and
				// then column 2 is set to the new ID.
				for (intCopyRow = 1; intCopyRow <= Information.UBound(Module1.ChanCopy, 1); intCopyRow++)
				{
					if (Operators.CompareString(Module1.ChanCopy[intCopyRow, 2], strGroupID, TextCompare: false) != 0)
					{
						continue;
					}

					intSlot = Module1.InsertTrunkFreq(ref strGroupID);
					if (intSlot > 0)
					{
						Module1.strTrunkFreq[intSlot, 0] = Module1.ChanCopy[intCopyRow, 0];
						Module1.strTrunkFreq[intSlot, 1] = Module1.ChanCopy[intCopyRow, 1];
						Module1.strTrunkFreq[intSlot, 2] = Module1.varSite[Module1.intCurrentSys, intGroup, 0, 10];
					}
				}
			}
			else if (Operators.CompareString(Module1.varSite[Module1.intCurrentSys, intGroup, 0, 5], "", TextCompare: false) != 0)
			{
				for (intCopyRow = 1; intCopyRow <= Information.UBound(Module1.ChanCopy, 1); intCopyRow++)
				{
					if (Operators.CompareString(Module1.ChanCopy[intCopyRow, 10], strGroupID, TextCompare: false) != 0)
					{
						continue;
					}

					// TRUNKGROUP channels insert with TopSort: false; TRUNKSITE and CONVGROUP
					// channels insert with true.
					intSlot = ((Operators.CompareString(Module1.ChanCopy[0, 0], "TRUNKGROUP", TextCompare: false) != 0) ? Module1.InsertChan(ref Module1.varSite[Module1.intCurrentSys, intGroup, 0, 10], TopSort: true) : Module1.InsertChan(ref Module1.varSite[Module1.intCurrentSys, intGroup, 0, 10], TopSort: false));
					if (intSlot > 0)
					{
						intField = 0;
						do
						{
							Module1.ChanInfo[intSlot, intField] = Module1.ChanCopy[intCopyRow, intField];
							intField++;
						}
						while (intField <= 30);
						Module1.ChanInfo[intSlot, 10] = Module1.varSite[Module1.intCurrentSys, intGroup, 0, 10];
					}
				}
			}
			// Only the intSlot value after the final insert decides whether this warning appears.
			if (intSlot == -1)
			{
				Interaction.MsgBox("Insufficient memory available to copy all channels and/or trunked frequencies. As a result, some may be lost.", MsgBoxStyle.Critical, "Out of memory");
			}
			Module1.MarkChange();
			// The tree is not redrawn while blnSkipRedraw is set.
			if (!blnSkipRedraw)
			{
				DrawSystemTree();
			}
		}
		else if (Operators.CompareString(Module1.ChanCopy[0, 0], "", TextCompare: false) == 0)
		{
			// An empty tag returns early and skips UpdateViewMode. An unmatched tag, such as CONV
			// with no conventional panel showing, pastes nothing but still refreshes the view.
			Interaction.MsgBox("Nothing in clipboard",MsgBoxStyle.Exclamation,"Cannot Paste");
			return;
		}
		UpdateViewMode();
		// After pasting trunk frequencies, the second tab of tabTrunkSite is selected.
		if (Operators.CompareString(Module1.ChanCopy[0, 0], "TRN", TextCompare: false) == 0)
		{
			tabTrunkSite.SelectedIndex = 1;
		}
	}

	public void mnuPopSel_Click(object eventSender, EventArgs eventArgs)
	{
		// Routes popup items by control-array index. Indexes not listed here, such as 1 and 5, do
		// nothing.
		switch (mnuPopSel.GetIndex((ToolStripMenuItem)eventSender))
		{
		case 2:
			mnuCreateNewSystem_Click();
			break;
		case 3:
			CreateNewSite();
			break;
		case 4:
			mnuCreateGroup_Click();
			break;
		case 6:
			mnuCutChannel_Click(mnuCutChannel, new System.EventArgs());
			break;
		case 7:
			mnuCopyChannel_Click(mnuCopyChannel, new System.EventArgs());
			break;
		case 8:
			mnuPasteChannel_Click(mnuPasteChannel, new System.EventArgs());
			break;
		case 9:
			mnuDeleteSystem_Click(mnuDeleteSystem, new System.EventArgs());
			break;
		}
	}

	public void mnuQuickDrawAUto_Click(object eventSender, EventArgs eventArgs)
	{
		// The three QuickDraw items act as a group: checking one clears the other two, and
		// clicking the checked one clears it.
		if (!mnuQuickDrawAUto.Checked)
		{
			mnuQuickDrawAUto.Checked = true;
			mnuQuickDrawOn.Checked = false;
			mnuQuickDrawOff.Checked = false;
		}
		else
		{
			mnuQuickDrawAUto.Checked = false;
		}
		// The value "2" is saved whether the item was just checked or cleared. The Off item saves
		// "0" and the On item saves "1".
		Interaction.SaveSetting("FreeSCAN", "Settings", "QuickDraw", "2");
	}

	public void mnuQuickDrawOff_Click(object eventSender, EventArgs eventArgs)
	{
		if (!mnuQuickDrawOff.Checked)
		{
			mnuQuickDrawOff.Checked = true;
			mnuQuickDrawOn.Checked = false;
			mnuQuickDrawAUto.Checked = false;
		}
		else
		{
			mnuQuickDrawOff.Checked = false;
		}
		Interaction.SaveSetting("FreeSCAN", "Settings", "QuickDraw", "0");
	}

	public void mnuQuickDrawOn_Click(object eventSender, EventArgs eventArgs)
	{
		if (!mnuQuickDrawOn.Checked)
		{
			mnuQuickDrawOn.Checked = true;
			mnuQuickDrawOff.Checked = false;
			mnuQuickDrawAUto.Checked = false;
		}
		else
		{
			mnuQuickDrawOn.Checked = false;
		}
		Interaction.SaveSetting("FreeSCAN", "Settings", "QuickDraw", "1");
	}

	public void mnuShowQK_Click(object eventSender, EventArgs eventArgs)
	{
		mnuShowQK.Checked = !mnuShowQK.Checked;
		Interaction.SaveSetting("FreeSCAN", "Settings", "mnuShowQK", Conversions.ToString(mnuShowQK.Checked));
		DrawSystemTree();
	}

	public void mnuShowStat_Click(object eventSender, EventArgs eventArgs)
	{
		My.MyProject.Forms.frmStats.Visible = true;
		My.MyProject.Forms.frmStats.MakeStats();
	}

	public void mnuShowSysType_Click(object eventSender, EventArgs eventArgs)
	{
		mnuShowSysType.Checked = !mnuShowSysType.Checked;
		Interaction.SaveSetting("FreeSCAN", "Settings", "ShowSysType", Conversions.ToString(mnuShowSysType.Checked));
		DrawSystemTree();
	}

	public void mnuSortByFreqAscending_Click(object eventSender, EventArgs eventArgs)
	{
		// Sorting runs only when the grid has more than one row. The conventional grid takes
		// precedence, and on the talkgroup grid the frequency sort becomes a TGID sort.
		if (grdConvChan.Visible)
		{
			if (grdConvChan.RowCount > 1)
			{
				string strField = "FREQ";
				string strDirection = "ASC";
				SortIt(ref strField, ref strDirection);
				LoadConvChanGrid();
			}
		}
		else if (grdTGID.Visible)
		{
			if (grdTGID.RowCount > 1)
			{
				string strField = "TGID";
				string strDirection = "ASC";
				SortIt(ref strField, ref strDirection);
				LoadTrunkChanGrid();
			}
		}
	}

	public void mnuSortByFreqDescending_Click(object eventSender, EventArgs eventArgs)
	{
		if (grdConvChan.Visible)
		{
			if (grdConvChan.RowCount > 1)
			{
				string strField = "FREQ";
				string strDirection = "DESC";
				SortIt(ref strField, ref strDirection);
				LoadConvChanGrid();
			}
		}
		else if (grdTGID.Visible)
		{
			if (grdTGID.RowCount > 1)
			{
				string strField = "TGID";
				string strDirection = "DESC";
				SortIt(ref strField, ref strDirection);
				LoadTrunkChanGrid();
			}
		}
	}

	/// <summary>
	/// The name sort uses CONVNAME on the conventional grid and TGIDNAME on the talkgroup grid, and
	/// the grid is then reloaded from the sorted data.
	/// </summary>
	public void mnuSortByNameAscending_Click(object eventSender, EventArgs eventArgs)
	{
		if (grdConvChan.Visible)
		{
			if (grdConvChan.RowCount > 1)
			{
				string strField = "CONVNAME";
				string strDirection = "ASC";
				SortIt(ref strField, ref strDirection);
				LoadConvChanGrid();
			}
		}
		else if (grdTGID.Visible)
		{
			if (grdTGID.RowCount > 1)
			{
				string strField = "TGIDNAME";
				string strDirection = "ASC";
				SortIt(ref strField, ref strDirection);
				LoadTrunkChanGrid();
			}
		}
	}

	public void mnuSortByNameDescending_Click(object eventSender, EventArgs eventArgs)
	{
		if (grdConvChan.Visible)
		{
			if (grdConvChan.RowCount > 1)
			{
				string strField = "CONVNAME";
				string strDirection = "DESC";
				SortIt(ref strField, ref strDirection);
				LoadConvChanGrid();
			}
		}
		else if (grdTGID.Visible)
		{
			if (grdTGID.RowCount > 1)
			{
				string strField = "TGIDNAME";
				string strDirection = "DESC";
				SortIt(ref strField, ref strDirection);
				LoadTrunkChanGrid();
			}
		}
	}

	public void mnuToolsChanLockout_Click(object eventSender, EventArgs eventArgs)
	{
		My.MyProject.Forms.frmLockout.Visible = true;
		// Runs the lockout form's refresh handler after showing it, so the form shows current
		// data.
		My.MyProject.Forms.frmLockout.cmdRefresh_Click_1(null, new EventArgs());
	}

	public void mnuToolsDL_Click(object eventSender, EventArgs eventArgs)
	{
		// Download is refused while Module1.blnRmtCtlMode is set; otherwise this form is hidden
		// and the download form is shown.
		if (Module1.blnRmtCtlMode)
		{
			Interaction.MsgBox("You currently have a remote control window open. Please close this window before proceeding.");
		}
		else
		{
			Visible = false;
			My.MyProject.Forms.frmCommsDownload.Visible = true;
		}
	}

	public void mnuToolsSetup_Click(object eventSender, EventArgs eventArgs)
	{
		Visible = false;
		// Loads the preferences form's data before it is shown, and this form is hidden.
		My.MyProject.Forms.frmRadioPref246.LoadData();
		My.MyProject.Forms.frmRadioPref246.Visible = true;
		My.MyProject.Forms.frmRadioPref246.Activate();
	}

	public void mnuToolsUL_Click(object eventSender, EventArgs eventArgs)
	{
		// If write mode option 0 is selected, option 1 is selected instead before the upload form
		// opens.
		if (My.MyProject.Forms.frmCommsUpload.optWriteMode[0].Checked)
		{
			My.MyProject.Forms.frmCommsUpload.optWriteMode[1].Checked = true;
		}
		My.MyProject.Forms.frmCommsUpload.Visible = true;
		Visible = false;
		// initForm and LoadList run only when msc.IsOpen is false, so an open upload session keeps
		// its current state.
		if (!My.MyProject.Forms.frmCommsUpload.msc.IsOpen)
		{
			My.MyProject.Forms.frmCommsUpload.initForm();
			My.MyProject.Forms.frmCommsUpload.LoadList();
		}
	}

	public void mnuUnlockAll_Click(object eventSender, EventArgs eventArgs)
	{
		int intLO = 0;
		ModAllLO(ref intLO);
	}

	private void optConvTapeOut_CheckedChanged(object eventSender, EventArgs eventArgs)
	{
		// CheckedChanged fires for the button being cleared as well as the one being set, so only
		// the newly checked button continues.
		if (!Conversions.ToBoolean(NewLateBinding.LateGet(eventSender, null, "Checked", new object[0], null, null, null)))
		{
			return;
		}

		short index = optConvTapeOut.GetIndex((RadioButton)eventSender);
		// While blnBusy is set, selection changes are not written back to the system data.
		if (blnBusy)
		{
			return;
		}

		int i = 0;
		do
		{
			// Stores the index (0 to 2) of the checked tape-out option in system field 24; setting
			// i to 2 ends the loop.
			if (optConvTapeOut[(short)i].Checked)
			{
				Module1.varSite[Module1.intCurrentSys, 0, 0, 24] = Conversions.ToString(i);
				i = 2;
			}
			i++;
		}
		while (i <= 2);
		Module1.MarkChange();
	}

	private void optEDACSIDAFS_CheckedChanged(object eventSender, EventArgs eventArgs)
	{
		if (!blnBusy && Conversions.ToBoolean(NewLateBinding.LateGet(eventSender, null, "Checked", new object[0], null, null, null)))
		{
			// The checked state is passed to MakeBinary as the text "True" or "False", and the
			// result is stored in system field 14.
			string strChecked = Conversions.ToString(optEDACSIDAFS.Checked);
			Module1.varSite[Module1.intCurrentSys, 0, 0, 14] = Conversions.ToString(Module1.MakeBinary(ref strChecked));
			Module1.MarkChange();
		}
	}
}

/*
 * Handles the structural edits of the system editor: creating systems, sites and groups, deleting
 * nodes, adding, moving and deleting channel rows, sorting, and cut, copy and paste through
 * Module1.ChanCopy. All data lives in Module1 arrays. varSite[sys, group, 0, field] holds node
 * fields, with group 0 being the system itself. ChanInfo rows join a group through the group ID in
 * field 10, and strTrunkFreq rows through the ID in field 2. Module1.intCurrentSys and
 * intCurrentGroup pick the node that every method here acts on. Edits call Module1.MarkChange and
 * then redraw the tree or reload the visible grid; copies put a kind tag in ChanCopy[0, 0], which
 * the paste path reads.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	// Editing the tree: new systems, sites and groups, delete, channels and talkgroups, cut/copy/paste, drag and sort.
	internal partial class frmSystemEditor : Form
	{
		public void NewSystemToolStripMenuItem_Click(object eventSender, EventArgs eventArgs)
		{
			mnuCreateNewSystem_Click();
		}

		public void NewSysToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
			mnuCreateNewSystem_Click();
		}

		public void NewSiteToolStripMenuItem_Click(object eventSender, EventArgs eventArgs)
		{
			CreateNewSite();
		}

		public void NewSiteToolStripButton2_Click(object eventSender, EventArgs eventArgs)
		{
			CreateNewSite();
		}

		public void NewGroupToolStripMenuItem_Click(object eventSender, EventArgs eventArgs)
		{
			mnuCreateGroup_Click();
		}

		public void NewGroupToolStripButton3_Click(object eventSender, EventArgs eventArgs)
		{
			mnuCreateGroup_Click();
		}

		public void mnuDeleteSystem_Click(object eventSender, EventArgs eventArgs)
		{
			// A system number of 0 means nothing is selected in the tree.
			int s = Module1.intCurrentSys;
			if (s == 0)
			{
				Stat("Please select a system, site or group first.");
				return;
			}
			// The name comes from field 1 of the current group row, which is the system row when
			// intCurrentGroup is 0; WarnDelete off skips the question.
			if (WarnDelete && Interaction.MsgBox("Are you sure you want to delete " + Module1.varSite[s, Module1.intCurrentGroup, 0, 1] + " and all its channels?", MsgBoxStyle.YesNo | MsgBoxStyle.Question) == MsgBoxResult.No)
			{
				return;
			}
			DropNode();
		}

		public void cmdDeleteConvChan_Click(object eventSender, EventArgs eventArgs)
		{
			DeleteSelChans();
		}

		public void cmdDelTGID_Click(object eventSender, EventArgs eventArgs)
		{
			DeleteSelChans();
		}

		public void DeleteChannelToolStripMenuItem_Click(object eventSender, EventArgs eventArgs)
		{
			DeleteSelChans();
		}

		public void cmdNewConvChannel_Click(object eventSender, EventArgs eventArgs)
		{
			NewChan(false);
		}

		public void cmdNewTGID_Click(object eventSender, EventArgs eventArgs)
		{
			NewChan(false);
		}

		// An empty frequency row for the user to fill in; its cell edits store it.
		public void cmdNewTrunkFreq_Click(object eventSender, EventArgs eventArgs)
		{
			grdTrunkFreq.CurrentCell = grdTrunkFreq[0, grdTrunkFreq.Rows.Add()];
		}

		public void InsertChannelToolStripMenuItem_Click(object eventSender, EventArgs eventArgs)
		{
			NewChan(true);
		}

		public void cmdConvChanMoveUp_Click(object eventSender, EventArgs eventArgs)
		{
			MoveChans(-1);
		}

		public void cmdConvChannelMoveDown_Click(object eventSender, EventArgs eventArgs)
		{
			MoveChans(1);
		}

		// Rows of the visible grid when called from the Edit menu or toolbar away from the tree; else the tree's node.
		public void mnuCutChannel_Click(object eventSender, EventArgs eventArgs)
		{
			if (RowJob(eventSender))
			{
				if (CopyRows())
				{
					// Rows are deleted only after CopyRows succeeds, so an empty selection removes
					// nothing; DeleteRows reuses the intGridSel that CopyRows built.
					DeleteRows();
					Stat(intGridSel.Length + " row(s) cut to buffer.");
				}
			}
			else if (CopyNode())
			{
				// A node cut is a full CopyNode followed by DropNode on the same current node.
				DropNode();
			}
		}

		public void mnuCopyChannel_Click(object eventSender, EventArgs eventArgs)
		{
			if (RowJob(eventSender) ? CopyRows() : CopyNode())
			{
				Stat("Copied to buffer.");
			}
		}

		// Every row of the shown channel or talkgroup grid, focused so that the Cut/Copy that follow take the rows.
		public void mnuEditSelectAll_Click(object eventSender, EventArgs eventArgs)
		{
			ChanGrid.Focus();
			ChanGrid.SelectAll();
		}

		public void CutToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
			// The toolbar button passes itself as sender, which is neither null nor the form, so
			// RowJob can still choose rows.
			mnuCutChannel_Click(eventSender, eventArgs);
		}

		public void CopyToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
			mnuCopyChannel_Click(eventSender, eventArgs);
		}

		public void PasteToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
			string kind = Module1.ChanCopy[0, 0];
			// An empty kind tag means nothing was copied; only a whole system can be pasted with
			// no system selected.
			if (string.IsNullOrEmpty(kind))
				Stat("Nothing in clipboard.");
			else if (Module1.intCurrentSys == 0 && kind != "SYSTEM")
				Stat("Please select a system first.");
			else
				mnuPasteChannel_Click(eventSender, eventArgs);
		}

		public void mnuCreateNewSystem_Click()
		{
			// Yes gives type 1 (conventional), No gives type 2 (trunked), and Cancel creates
			// nothing.
			MsgBoxResult answer = Interaction.MsgBox("Create a conventional system? (No creates a trunked system.)", MsgBoxStyle.YesNoCancel | MsgBoxStyle.Question, "New System");
			if (answer != MsgBoxResult.Cancel)
			{
				CreateNewSystem(answer == MsgBoxResult.Yes ? 1 : 2);
			}
		}

		// A new system of a type of Module1.SysTypes (1 conventional, 2.. trunked), shown selected.
		public void CreateNewSystem(int intType)
		{
			// A 0 from FreeSys is taken to mean there is no free system slot.
			int s = Module1.FreeSys();
			if (s == 0)
			{
				Interaction.MsgBox("CRITICAL ERROR: " + Conversions.ToString(Module1.MaxSys) + " system limit reached. No more systems can be created.");
				return;
			}
			Module1.varSite[s, 0, 0, 1] = "New System";
			Module1.varSite[s, 0, 0, 2] = "0";
			Module1.varSite[s, 0, 0, 3] = Conversions.ToString(intType);
			// Field 23 gets a fresh ID from CreateGroupID; the site and group rows use field 10
			// for their IDs instead.
			Module1.varSite[s, 0, 0, 23] = Module1.CreateGroupID();
			// RadioSetting[20] goes up by one here and down by one in DropNode when a whole system
			// is removed; Val of an empty setting is 0, so the first system stores "1".
			Module1.RadioSetting[20] = Conversions.ToString(Conversion.Val(Module1.RadioSetting[20]) + 1.0);
			// Group 0 selects the new system node itself.
			ShowNode(s, 0);
		}

		public void CreateNewSite()
		{
			// Val is 0 with no system selected and 1 for a conventional system, so both are
			// refused; a site is a group row of kind "3".
			if (Conversion.Val(Module1.varSite[Module1.intCurrentSys, 0, 0, 3]) < 2.0)
				Stat("Please select a trunked system first.");
			else
				AddGroup("New Site", "3");
		}

		public void mnuCreateGroup_Click()
		{
			double type = Conversion.Val(Module1.varSite[Module1.intCurrentSys, 0, 0, 3]);
			// Type 0 means no system is selected; groups get kind "1" under a conventional system
			// and "2" under any trunked type.
			if (type == 0.0)
				Stat("Please select a system first.");
			else
				AddGroup("New Group", type == 1.0 ? "1" : "2");
		}

		private void treeSystems_DragEnter(object sender, DragEventArgs e)
		{
			// A missing TreeNode gives an empty key, which is refused; keys shorter than 5
			// characters cannot hold a system number.
			string key = ((TreeNode)e.Data.GetData(typeof(TreeNode)))?.Name ?? "";
			e.Effect = key.Length >= 5 ? DragDropEffects.Move : DragDropEffects.None;
			if (key.Length < 5)
				return;
			// Characters 2 to 5 of the key are the system number, so a key whose characters 2 to 5
			// are "0012" gives system 12.
			intDraggedSysNum = Conversions.ToInteger(Strings.Mid(key, 2, 4));
			// Only a 10-character key carries a site number, in its last four characters; any
			// other length sets the site number to 0.
			intDraggedSiteNum = key.Length == 10 ? Conversions.ToInteger(Strings.Right(key, 4)) : 0;
		}

		// Reorders the current group's channels within the slots they hold: FREQ/TGID by value, CONVNAME/TGIDNAME by name.
		public void SortIt(ref string strField, ref string strDirection)
		{
			// A system node has no group ID in field 10, so it is not sorted.
			string id = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
			if (string.IsNullOrEmpty(id))
				return;
			// The slots are the ChanInfo indices of the group's channels in array order; channels
			// of other groups in between are left alone.
			int[] slots = Enumerable.Range(1, Module1.ChanCount()).Where(c => Module1.ChanInfo[c, 10] == id).ToArray();
			// Each row is copied out whole (fields 0..30). The LINQ is lazy, but ToArray on the
			// sorted rows runs before any write, so the loop below never reads slots it has
			// already overwritten.
			IEnumerable<string[]> rows = slots.Select(c => Enumerable.Range(0, 31).Select(f => Module1.ChanInfo[c, f]).ToArray());
			// Names sort case-insensitively with null treated as empty. Other fields sort by Val
			// of field 1, so non-numeric text counts as 0. OrderBy is stable, so equal keys keep
			// their order.
			rows = strField == "CONVNAME" || strField == "TGIDNAME" ? rows.OrderBy(r => r[0] ?? "", StringComparer.OrdinalIgnoreCase) : rows.OrderBy(r => Conversion.Val(r[1]));
			string[][] sorted = rows.ToArray();
			// Descending is the ascending result reversed, which also reverses the order of equal
			// keys.
			if (strDirection == "DESC")
				Array.Reverse(sorted);
			// The sorted rows go back into the same slot indices. For example, slots 3, 7 and 9
			// holding 460, 155 and 851 end up as 155, 460 and 851.
			for (int i = 0; i < slots.Length; i++)
				for (int f = 0; f <= 30; f++)
					Module1.ChanInfo[slots[i], f] = sorted[i][f];
			Module1.MarkChange();
		}

		void Stat(string strText)
		{
			// DispStat takes its text by ref, so this wrapper lets callers pass literals.
			DispStat(ref strText);
		}

		void ShowNode(int intSys, int intGroup)
		{
			Module1.intCurrentSys = intSys;
			Module1.intCurrentGroup = intGroup;
			Module1.MarkChange();
			DrawSystemTree();
		}

		void AddGroup(string strName, string strKind)
		{
			int s = Module1.intCurrentSys;
			// Group slots start at 1 because slot 0 is the system row; a slot is free when its ID
			// field 10 is empty.
			int g = 1;
			while (g <= Module1.MaxGroup && !string.IsNullOrEmpty(Module1.varSite[s, g, 0, 10]))
				g++;
			if (g > Module1.MaxGroup)
			{
				Interaction.MsgBox("This system cannot hold any more groups or sites.");
				return;
			}
			Module1.varSite[s, g, 0, 1] = strName;
			Module1.varSite[s, g, 0, 3] = "0";
			Module1.varSite[s, g, 0, 5] = strKind;
			// Field 10 is the ID that channels (ChanInfo field 10) and trunk frequencies
			// (strTrunkFreq field 2) use to point at this group.
			Module1.varSite[s, g, 0, 10] = Module1.CreateGroupID();
			ShowNode(s, g);
		}

		// The group IDs of the current system (group 0: all its sites and groups) or of the current site/group.
		HashSet<string> NodeIDs()
		{
			int g = Module1.intCurrentGroup;
			var ids = new HashSet<string>();
			// With group 0 the loop runs over 1..MaxGroup; with a group g it runs only over g..g.
			// Free slots have no ID and add nothing.
			for (int i = Math.Max(g, 1); i <= (g == 0 ? Module1.MaxGroup : g); i++)
				if (!string.IsNullOrEmpty(Module1.varSite[Module1.intCurrentSys, i, 0, 10]))
					ids.Add(Module1.varSite[Module1.intCurrentSys, i, 0, 10]);
			return ids;
		}

		// The current node into strSysCopy (a system by group, a site/group in row 0) and its channels and trunk frequencies
		// (0 frequency, 1 LCN, 2 site ID) into ChanCopy rows, as mnuPasteChannel_Click reads them.
		bool CopyNode()
		{
			int s = Module1.intCurrentSys;
			int g = Module1.intCurrentGroup;
			if (s == 0)
			{
				Stat("Please select a system, site or group first.");
				return false;
			}
			// The buffer is cleared first so that fields left over from an earlier, larger copy do
			// not mix into this one.
			Array.Clear(Module1.strSysCopy, 0, Module1.strSysCopy.Length);
			// A system copies rows 0..MaxGroup to the same indices, while a site or group copies
			// only its own row, into row 0.
			for (int i = g; i <= (g == 0 ? Module1.MaxGroup : g); i++)
				for (int f = 0; f <= Module1.MaxField; f++)
					Module1.strSysCopy[g == 0 ? i : 0, f] = Module1.varSite[s, i, 0, f];
			HashSet<string> ids = NodeIDs();
			int[] chans = Enumerable.Range(1, Module1.ChanCount()).Where(c => ids.Contains(Module1.ChanInfo[c, 10])).ToArray();
			int[] freqs = Enumerable.Range(1, Module1.MaxTrunkFreq).Where(t => Module1.strTrunkFreq[t, 2] != null && ids.Contains(Module1.strTrunkFreq[t, 2])).ToArray();
			// There is one header row, then the channels, then the trunk frequencies, then one
			// empty row. For example, 3 channels and 2 frequencies give 7 rows: channels in 1 to
			// 3, frequencies in 4 and 5, and row 6 empty.
			Module1.ChanCopy = new string[chans.Length + freqs.Length + 2, 31];
			// The tag becomes SYSTEM for group 0, TRUNKSITE for a group of kind "3", CONVGROUP in
			// a type-"1" system, and TRUNKGROUP otherwise.
			Module1.ChanCopy[0, 0] = g == 0 ? "SYSTEM" : Module1.varSite[s, g, 0, 5] == "3" ? "TRUNKSITE" : Module1.varSite[s, 0, 0, 3] == "1" ? "CONVGROUP" : "TRUNKGROUP";
			int k = 0;
			foreach (int c in chans)
			{
				k++;
				for (int f = 0; f <= 30; f++)
					Module1.ChanCopy[k, f] = Module1.ChanInfo[c, f];
			}
			foreach (int t in freqs)
			{
				k++;
				for (int f = 0; f <= 2; f++)
					Module1.ChanCopy[k, f] = Module1.strTrunkFreq[t, f];
			}
			return true;
		}

		// Deletes the current system, site or group with its channels, talkgroups and trunk frequencies.
		void DropNode()
		{
			int s = Module1.intCurrentSys;
			int g = Module1.intCurrentGroup;
			HashSet<string> ids = NodeIDs();
			int n = Module1.ChanCount();
			int k = 0;
			// Surviving channels are packed down in place. ++k runs only for kept rows, and a row
			// is copied only when it has to move. For example, with n = 5 and rows 2 and 4
			// deleted, row 3 moves to 2 and row 5 moves to 3, leaving k = 3.
			for (int c = 1; c <= n; c++)
				if (!ids.Contains(Module1.ChanInfo[c, 10]) && ++k != c)
					for (int f = 0; f <= 30; f++)
						Module1.ChanInfo[k, f] = Module1.ChanInfo[c, f];
			// The rows past the packed end (4 and 5 in that example) are emptied so they no longer
			// count as channels.
			for (int c = k + 1; c <= n; c++)
				for (int f = 0; f <= 30; f++)
					Module1.ChanInfo[c, f] = null;
			// Trunk frequencies are not packed; each matching entry has fields 0..5 cleared where
			// it stands.
			for (int t = 1; t <= Module1.MaxTrunkFreq; t++)
				if (Module1.strTrunkFreq[t, 2] != null && ids.Contains(Module1.strTrunkFreq[t, 2]))
					for (int f = 0; f <= 5; f++)
						Module1.strTrunkFreq[t, f] = null;
			// A system clears every group row from 0 to MaxGroup; a site or group clears only its
			// own row.
			for (int i = g; i <= (g == 0 ? Module1.MaxGroup : g); i++)
				for (int f = 0; f <= Module1.MaxField; f++)
					Module1.varSite[s, i, 0, f] = null;
			if (g == 0)
			{
				Module1.RadioSetting[20] = Conversions.ToString(Conversion.Val(Module1.RadioSetting[20]) - 1.0);
				Module1.intCurrentSys = 0;
			}
			// After a group is deleted its system stays selected; after a system is deleted
			// nothing is selected.
			Module1.intCurrentGroup = 0;
			Module1.MarkChange();
			// blnSkipRedraw lets a caller hold off the tree redraw.
			if (!blnSkipRedraw)
				DrawSystemTree();
		}

		bool RowsShown => grdTrunkFreq.Visible || frmGroupConv.Visible || frmGroupTrunk.Visible;

		/// <summary>
		/// grdConvChan is returned whenever the talkgroup panel is hidden, even if no channel panel
		/// is shown.
		/// </summary>
		DataGridView ChanGrid => frmGroupTrunk.Visible ? grdTGID : grdConvChan;

		/// <summary>
		/// A null sender or the form itself, or focus in the tree, makes the edit act on the node
		/// instead of the grid rows.
		/// </summary>
		bool RowJob(object eventSender) => eventSender != null && eventSender != this && !treeSystems.Focused && RowsShown;

		/// <summary>
		/// Each grid row's Tag holds the ChanInfo index of its channel.
		/// </summary>
		int RowChan(DataGridView grid, int intRow) => Conversions.ToInteger(grid.Rows[intRow].Tag);

		// The selected rows into ChanCopy: "CONV"/"TGID" channels last first (the paste puts each on top of the group),
		// "TRN" trunk frequencies (1 frequency, 2 LCN, 3 lockout, 4 number tag, 5 volume offset); an empty row ends them.
		bool CopyRows()
		{
			// BuildGridArray fills intGridSel with the selected row indices, and leaves it null
			// when nothing is selected.
			BuildGridArray();
			if (intGridSel == null)
			{
				Stat("Nothing selected.");
				return false;
			}
			int n = intGridSel.Length;
			Module1.ChanCopy = new string[n + 2, 31];
			// The trunk grid's column 3 goes to field 5 and column 4 goes to field 4, so the field
			// order differs from the column order. The lockout box becomes "1" or "0".
			if (grdTrunkFreq.Visible)
			{
				Module1.ChanCopy[0, 0] = "TRN";
				for (int k = 1; k <= n; k++)
				{
					DataGridViewCellCollection cells = grdTrunkFreq.Rows[intGridSel[k - 1]].Cells;
					Module1.ChanCopy[k, 1] = Conversions.ToString(cells[0].Value);
					Module1.ChanCopy[k, 2] = Conversions.ToString(cells[1].Value);
					Module1.ChanCopy[k, 3] = Conversions.ToBoolean(cells[2].Value) ? "1" : "0";
					Module1.ChanCopy[k, 4] = Conversions.ToString(cells[4].Value);
					Module1.ChanCopy[k, 5] = Conversions.ToString(cells[3].Value);
				}
				return true;
			}
			Module1.ChanCopy[0, 0] = frmGroupTrunk.Visible ? "TGID" : "CONV";
			for (int k = 1; k <= n; k++)
			{
				// intGridSel is read from its end, so with rows 2, 5 and 8 selected, buffer rows 1
				// to 3 hold rows 8, 5 and 2.
				int c = RowChan(ChanGrid, intGridSel[n - k]);
				for (int f = 0; f <= 30; f++)
					Module1.ChanCopy[k, f] = Module1.ChanInfo[c, f];
			}
			return true;
		}

		// Removes the rows in intGridSel from the visible grid and the model.
		void DeleteRows()
		{
			if (grdTrunkFreq.Visible)
			{
				// Rows are removed from the last index in intGridSel back to the first, so with
				// ascending indices each removal leaves the indices still to remove unchanged.
				for (int i = intGridSel.Length - 1; i >= 0; i--)
					grdTrunkFreq.Rows.RemoveAt(intGridSel[i]);
				// The grid is changed first and ApplyTrunkFreq is called afterwards, the same
				// order the trunk cell-edit handler uses.
				ApplyTrunkFreq();
				return;
			}
			for (int i = intGridSel.Length - 1; i >= 0; i--)
				Module1.DeleteChan(RowChan(ChanGrid, intGridSel[i]));
			// The grid is rebuilt afterwards because the rows' Tags no longer match the model.
			ReloadChans();
			Module1.MarkChange();
		}

		void DeleteSelChans()
		{
			if (!RowsShown)
				return;
			BuildGridArray();
			if (intGridSel == null)
				return;
			if (WarnDelete && Interaction.MsgBox("Are you sure you want to delete the selected rows?", MsgBoxStyle.YesNo | MsgBoxStyle.Question) == MsgBoxResult.No)
				return;
			DeleteRows();
		}

		void ReloadChans()
		{
			if (frmGroupTrunk.Visible)
				LoadTrunkChanGrid();
			else
				LoadConvChanGrid();
		}

		// A new channel or talkgroup at the end (or top) of the current group, selected.
		void NewChan(bool blnTop)
		{
			if (!frmGroupConv.Visible && !frmGroupTrunk.Visible)
				return;
			string id = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
			// The second argument is true for a conventional group. A return of -1 from either
			// insert is treated as the channel store being full.
			if ((blnTop ? Module1.InsertChanTop(ref id, frmGroupConv.Visible) : Module1.InsertChan(ref id, frmGroupConv.Visible)) == -1)
			{
				Interaction.MsgBox("Insufficient memory resources to create any more channels. Delete some and try again.");
				return;
			}
			ReloadChans();
			DataGridView grid = ChanGrid;
			// Row 0 is selected after a top insert and the last row after an append.
			grid.CurrentCell = grid[0, blnTop ? 0 : grid.RowCount - 1];
			Module1.MarkChange();
		}

		// Moves the selected rows of the visible channel grid one place up (-1) or down (1).
		void MoveChans(int intStep)
		{
			if (!frmGroupConv.Visible && !frmGroupTrunk.Visible)
				return;
			DataGridView grid = ChanGrid;
			BuildGridArray();
			if (intGridSel == null)
				return;
			int[] rows = intGridSel;
			// This is the row just beyond the outermost selected row in the direction of travel.
			// For example, rows {0, 1} moving up give -1, which stops the move; rows {3, 4} moving
			// down in a 6-row grid give 5, which is allowed.
			int edge = rows[intStep < 0 ? 0 : rows.Length - 1] + intStep;
			if (edge < 0 || edge >= grid.RowCount)
				return;
			int col = grid.CurrentCell?.ColumnIndex ?? 0;
			// Moving up, rows are processed from the top; moving down, from the bottom. In this
			// way a block carries its unselected neighbour across it: moving rows 3 and 4 down
			// swaps 4 with 5 and then 3 with 4, so the old row 5 ends at 3.
			foreach (int r in intStep < 0 ? rows : rows.Reverse())
			{
				// The ChanInfo contents behind the two rows' Tags are swapped, not the grid rows,
				// so the channels keep their slots but trade data.
				int a = RowChan(grid, r);
				int b = RowChan(grid, r + intStep);
				for (int f = 0; f <= 30; f++)
				{
					string text = Module1.ChanInfo[a, f];
					Module1.ChanInfo[a, f] = Module1.ChanInfo[b, f];
					Module1.ChanInfo[b, f] = text;
				}
			}
			ReloadChans();
			// After the reload, the current cell and the selection follow each moved row to its
			// new index, in the column that was current.
			grid.CurrentCell = grid[col, rows[0] + intStep];
			grid.ClearSelection();
			foreach (int r in rows)
				grid[col, r + intStep].Selected = true;
			Module1.MarkChange();
		}
	}
}

/*
 * Drives the system tree and the channel grids through the editor's own buttons and menu items. It
 * covers creating systems, sites and groups, deleting them, inserting, moving, sorting and
 * deleting channels, and cut, copy and paste of channels, groups, systems and trunk frequencies.
 * It also covers dragging a group with each mouse button and cancelling a rename. Each test starts
 * from EmptyForm, which clears Module1 and the copy buffer and turns off the delete prompt,
 * because the form and Module1 are shared between tests. Channels are made with the New buttons
 * and then named in ChanInfo directly, and the grids are reloaded before being read. Protected
 * Control methods are invoked by reflection to feed drag and key events.
 */
using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using FreeSCAN;
using Xunit;

public class TreeTests
{
	// The main form with an empty file, as Main starts it.
	static frmSystemEditor EmptyForm()
	{
		// ChanCopy gets a single empty row, which paste treats as nothing copied (see
		// PasteWithNothingCopiedOrNothingSelected).
		Module1.ClearAll();
		Module1.ChanCopy = new string[1, 31];
		// The default form instance is shared by every test, so Module1 and the tree are reset
		// before it is shown.
		frmSystemEditor form = FreeSCAN.My.MyProject.Forms.frmSystemEditor;
		form.WarnDelete = false; // deletes without the confirm box
		form.Show();
		form.DrawSystemTree();
		return form;
	}

	static void Select(frmSystemEditor form, string key) => form.treeSystems.SelectedNode = form.treeSystems.Nodes.Find(key, true).Single();

	static string Status(frmSystemEditor form) => form.StatusBar.Items[0].Text;

	// A group with channels named by the given names, made with the form's own jobs; its grid is shown.
	static void AddChans(frmSystemEditor form, Button cmdNew, DataGridView grid, params string[] names)
	{
		foreach (string name in names)
		{
			cmdNew.PerformClick();
			// Finds the channel just made: ChanIndex maps a group ID and row number to a ChanInfo
			// index, and after the click the new row's number is the grid's row count.
			int c = Module1.ChanIndex(Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10], grid.RowCount);
			Module1.ChanInfo[c, 0] = name;
			// The row number becomes the frequency or talkgroup, so names added as b, C, a get 1,
			// 2, 3; the sort tests depend on this.
			Module1.ChanInfo[c, 1] = Convert.ToString(grid.RowCount);
		}
		// The cells were changed in ChanInfo behind the grids, so both grids are reloaded.
		form.LoadConvChanGrid();
		form.LoadTrunkChanGrid();
	}

	static string[] Names(DataGridView grid) => grid.Rows.Cast<DataGridViewRow>().Select(r => Convert.ToString(r.Cells[0].Value)).ToArray();

	static void SelectRows(DataGridView grid, params int[] rows)
	{
		// Each listed row is selected through its column-0 cell, after earlier selections are
		// cleared.
		grid.ClearSelection();
		foreach (int r in rows)
			grid[0, r].Selected = true;
	}

	// Group 1 of a conventional system with channels A, B, C, group 2 with D; group 1 shown.
	static frmSystemEditor TwoConvGroups()
	{
		frmSystemEditor form = EmptyForm();
		// CreateNewSystem(1) makes a conventional system and 2 a trunked one, as
		// CreatesEachKindSelected shows.
		form.CreateNewSystem(1);
		form.mnuCreateGroup_Click();
		AddChans(form, form.cmdNewConvChannel, form.grdConvChan, "A", "B", "C");
		// Creating a group selects it, so the system node is selected again before the second
		// group is made.
		Select(form, "S0001");
		form.mnuCreateGroup_Click();
		AddChans(form, form.cmdNewConvChannel, form.grdConvChan, "D");
		Select(form, "S0001G0001");
		return form;
	}

	[Fact]
	public void CreatesEachKindSelected()
	{
		frmSystemEditor form = EmptyForm();
		form.CreateNewSystem(1);
		Assert.Equal("S0001", form.treeSystems.SelectedNode.Name);
		Assert.True(form.frmSiteOptConv[0].Visible);
		Assert.Equal("1", Module1.RadioSetting[20]);
		Assert.Equal(16, Module1.varSite[1, 0, 0, 23].Length);
		form.NewGroupToolStripButton3.PerformClick();
		Assert.Equal("S0001G0001", form.treeSystems.SelectedNode.Name);
		Assert.Equal("1", Module1.varSite[1, 1, 0, 5]);
		Assert.True(form.frmGroupConv.Visible);

		// A new site in the trunked system gets kind 3 and a new group kind 2, each with its own
		// frame shown; RadioSetting[20] goes from 1 to 2 with the second system.
		form.CreateNewSystem(2);
		form.NewSiteToolStripButton2.PerformClick();
		Assert.Equal("S0002G0001", form.treeSystems.SelectedNode.Name);
		Assert.Equal("3", Module1.varSite[2, 1, 0, 5]);
		Assert.True(form.tabTrunkSite.Visible);
		Select(form, "S0002");
		form.NewGroupToolStripMenuItem.PerformClick();
		Assert.Equal("S0002G0002", form.treeSystems.SelectedNode.Name);
		Assert.Equal("2", Module1.varSite[2, 2, 0, 5]);
		Assert.True(form.frmGroupTrunk.Visible);
		Assert.Equal("2", Module1.RadioSetting[20]);
	}

	[Fact]
	public void NewSiteAndGroupNeedASuitableSystem()
	{
		frmSystemEditor form = EmptyForm();
		// With no system selected, New Group only sets the status message; New Site on a
		// conventional system does the same and leaves slot 1 empty.
		form.NewGroupToolStripMenuItem.PerformClick();
		Assert.Equal("Please select a system first.", Status(form));
		form.CreateNewSystem(1);
		form.NewSiteToolStripMenuItem.PerformClick();
		Assert.Equal("Please select a trunked system first.", Status(form));
		Assert.Null(Module1.varSite[1, 1, 0, 10]);
	}

	[Fact]
	public void DeleteRemovesGroupOrSystemWithItsChannelsAndFrequencies()
	{
		frmSystemEditor form = EmptyForm();
		form.CreateNewSystem(2);
		form.CreateNewSite();
		string site = Module1.varSite[1, 1, 0, 10];
		Module1.strTrunkFreq[Module1.InsertTrunkFreq(ref site), 0] = "851.0125";
		Select(form, "S0001");
		form.mnuCreateGroup_Click();
		AddChans(form, form.cmdNewTGID, form.grdTGID, "A", "B");
		Select(form, "S0001");
		form.mnuCreateGroup_Click();
		AddChans(form, form.cmdNewTGID, form.grdTGID, "C");

		// The last group made (slot 3) is still selected, so the first delete removes it and its
		// one talkgroup. That leaves two channels and selects the system. The second delete
		// removes the system with its site frequency and remaining channels, and RadioSetting[20]
		// drops to 0.
		form.mnuDeleteSystem.PerformClick();
		Assert.Equal("S0001", form.treeSystems.SelectedNode.Name);
		Assert.Equal(2, Module1.ChanCount());
		Assert.Null(Module1.varSite[1, 3, 0, 10]);

		form.mnuDeleteSystem.PerformClick();
		Assert.Equal(0, Module1.ChanCount());
		Assert.Null(Module1.strTrunkFreq[1, 2]);
		Assert.Equal("0", Module1.RadioSetting[20]);
		Assert.Empty(form.treeSystems.Nodes[0].Nodes);
		// With nothing left to select, delete only sets the status message.
		form.mnuDeleteSystem.PerformClick();
		Assert.Equal("Please select a system, site or group first.", Status(form));
	}

	[Fact]
	public void NewInsertMoveAndDeleteChannels()
	{
		frmSystemEditor form = EmptyForm();
		form.CreateNewSystem(1);
		form.mnuCreateGroup_Click();
		AddChans(form, form.cmdNewConvChannel, form.grdConvChan, "A", "B", "C");
		// Insert adds a blank channel at 0.0000, which lands at the top of the grid here.
		form.InsertChannelToolStripMenuItem.PerformClick();
		Assert.Equal(new[] { "", "A", "B", "C" }, Names(form.grdConvChan));
		Assert.Equal("0.0000", form.grdConvChan[1, 0].Value);

		// B and C move up as a block: the first press gives "", B, C, A and the second B, C, "",
		// A. The third press finds the block already at the top and changes nothing, and one move
		// down brings back "", B, C, A.
		SelectRows(form.grdConvChan, 2, 3);
		form.cmdConvChanMoveUp.PerformClick();
		Assert.Equal(new[] { "", "B", "C", "A" }, Names(form.grdConvChan));
		form.cmdConvChanMoveUp.PerformClick();
		form.cmdConvChanMoveUp.PerformClick();
		Assert.Equal(new[] { "B", "C", "", "A" }, Names(form.grdConvChan));
		form.cmdConvChannelMoveDown.PerformClick();
		Assert.Equal(new[] { "", "B", "C", "A" }, Names(form.grdConvChan));

		SelectRows(form.grdConvChan, 0);
		// Deleting the blank row leaves three channels both in the grid and in ChanInfo.
		form.cmdDeleteConvChan.PerformClick();
		Assert.Equal(new[] { "B", "C", "A" }, Names(form.grdConvChan));
		Assert.Equal(3, Module1.ChanCount());
	}

	[Fact]
	public void TalkgroupButtonsActOnTheTalkgroupGrid()
	{
		frmSystemEditor form = EmptyForm();
		form.CreateNewSystem(2);
		form.mnuCreateGroup_Click();
		AddChans(form, form.cmdNewTGID, form.grdTGID, "A", "B");
		SelectRows(form.grdTGID, 0);
		// The talkgroup grid's own move and delete buttons act on grdTGID rows.
		form.cmdMoveDownTGID.PerformClick();
		Assert.Equal(new[] { "B", "A" }, Names(form.grdTGID));
		SelectRows(form.grdTGID, 1);
		form.cmdDelTGID.PerformClick();
		Assert.Equal(new[] { "B" }, Names(form.grdTGID));
	}

	[Fact]
	public void CutAndPasteMovesChannelsInOrder()
	{
		frmSystemEditor form = TwoConvGroups();
		SelectRows(form.grdConvChan, 1, 2);
		// The grid gets focus before the cut so the menu acts on its selected rows.
		form.grdConvChan.Focus();
		form.mnuCutChannel.PerformClick();
		Assert.Equal(new[] { "A" }, Names(form.grdConvChan));
		// Row 0 of ChanCopy names the kind copied: CONV here, and TRUNKGROUP, SYSTEM and TRN in
		// the later tests.
		Assert.Equal("CONV", Module1.ChanCopy[0, 0]);
		Select(form, "S0001G0002");
		// The cut rows are pasted before D in their original order; the total stays at four
		// because the cut removed them.
		form.PasteToolStripButton1.PerformClick();
		Assert.Equal(new[] { "B", "C", "D" }, Names(form.grdConvChan));
		Assert.Equal(4, Module1.ChanCount());
	}

	[Fact]
	public void CopyAndPasteDuplicatesGroupsAndSystems()
	{
		frmSystemEditor form = EmptyForm();
		form.CreateNewSystem(2);
		form.CreateNewSite();
		string site = Module1.varSite[1, 1, 0, 10];
		Module1.strTrunkFreq[Module1.InsertTrunkFreq(ref site), 0] = "851.0125";
		Select(form, "S0001");
		form.mnuCreateGroup_Click();
		AddChans(form, form.cmdNewTGID, form.grdTGID, "A");

		// With the group node selected, Copy takes the whole group; Paste adds it as slot 3 with a
		// new ID and its talkgroup.
		form.mnuPopUpCon_Copy.PerformClick();
		Assert.Equal("TRUNKGROUP", Module1.ChanCopy[0, 0]);
		form.mnuPopUpCon_Paste.PerformClick();
		Assert.Equal("S0001G0003", form.treeSystems.SelectedNode.Name);
		Assert.Equal(new[] { "A" }, Names(form.grdTGID));
		Assert.NotEqual(Module1.varSite[1, 2, 0, 10], Module1.varSite[1, 3, 0, 10]);

		Select(form, "S0001");
		form.mnuPopUpCon_Copy.PerformClick();
		Assert.Equal("SYSTEM", Module1.ChanCopy[0, 0]);
		// Pasting the system copies its site with the frequency and both groups. Channels double
		// from two to four, 851.0125 appears twice, and the copy's site grid shows it.
		form.PasteToolStripButton1.PerformClick();
		Assert.Equal("2", Module1.RadioSetting[20]);
		Assert.Equal(4, Module1.ChanCount());
		Assert.Equal(2, Enumerable.Range(1, Module1.MaxTrunkFreq).Count(t => Module1.strTrunkFreq[t, 0] == "851.0125"));
		Select(form, "S0002G0001");
		form.tabTrunkSite.SelectedIndex = 1;
		Assert.Equal("851.0125", form.grdTrunkFreq[0, 0].Value);
	}

	[Fact]
	public void CopyAndPasteTrunkFrequencies()
	{
		frmSystemEditor form = EmptyForm();
		form.CreateNewSystem(2);
		form.CreateNewSite();
		string site = Module1.varSite[1, 1, 0, 10];
		int t = Module1.InsertTrunkFreq(ref site);
		Module1.strTrunkFreq[t, 0] = "851.0125";
		// Column 1 is set to 7 so the paste can be checked to carry both columns.
		Module1.strTrunkFreq[t, 1] = "7";
		Select(form, "S0001");
		// A second, empty site is the paste target.
		form.CreateNewSite();
		Select(form, "S0001G0001");
		form.tabTrunkSite.SelectedIndex = 1;
		SelectRows(form.grdTrunkFreq, 0);
		form.grdTrunkFreq.Focus();
		form.CopyToolStripButton1.PerformClick();
		Assert.Equal("TRN", Module1.ChanCopy[0, 0]);
		Select(form, "S0001G0002");
		form.tabTrunkSite.SelectedIndex = 1;
		form.mnuPasteChannel.PerformClick();
		Assert.Equal("851.0125", form.grdTrunkFreq[0, 0].Value);
		Assert.Equal("7", form.grdTrunkFreq[1, 0].Value);
	}

	[Fact]
	public void DraggingAGroupMovesItToTheTargetSystem()
	{
		frmSystemEditor form = EmptyForm();
		DragEventArgs args = GroupOverSecondSystem(form);
		// Entering over a system offers Move. The drop moves the group into system 2 as its slot 1
		// with kind 2 and relinks its talkgroup to the new ID, so no copy remains.
		Raise(form.treeSystems, "OnDragEnter", args);
		Assert.Equal(DragDropEffects.Move, args.Effect);
		Raise(form.treeSystems, "OnDragDrop", args);
		Assert.Null(Module1.varSite[1, 1, 0, 10]);
		Assert.Equal("2", Module1.varSite[2, 1, 0, 5]);
		Assert.Equal(Module1.varSite[2, 1, 0, 10], Module1.ChanInfo[1, 10]);
		Assert.Equal(1, Module1.ChanCount());
	}

	// Two trunked systems, the first with a group of one talkgroup; that group dragged over the second system.
	static DragEventArgs GroupOverSecondSystem(frmSystemEditor form)
	{
		form.CreateNewSystem(2);
		form.mnuCreateGroup_Click();
		AddChans(form, form.cmdNewTGID, form.grdTGID, "A");
		form.CreateNewSystem(2);
		TreeNode dragged = form.treeSystems.Nodes.Find("S0001G0001", true).Single();
		TreeNode target = form.treeSystems.Nodes.Find("S0002", true).Single();
		// Two pixels inside the target node's bounds, converted to screen coordinates as
		// DragEventArgs carries them.
		var p = form.treeSystems.PointToScreen(new System.Drawing.Point(target.Bounds.X + 2, target.Bounds.Y + 2));
		// The drag data is the dragged TreeNode itself, with Move allowed.
		return new DragEventArgs(new DataObject(dragged), 1, p.X, p.Y, DragDropEffects.Move, DragDropEffects.None);
	}

	/// <summary>
	/// Invokes a protected Control method such as OnDragDrop by name, raising its event as Windows
	/// Forms would.
	/// </summary>
	static void Raise(Control control, string method, EventArgs args) =>
		typeof(Control).GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(control, new object[] { args });

	[Fact]
	public void SortMenusOrderTheGroupByEachKey()
	{
		frmSystemEditor form = EmptyForm();
		form.CreateNewSystem(1);
		form.mnuCreateGroup_Click();
		AddChans(form, form.cmdNewConvChannel, form.grdConvChan, "b", "C", "a");
		// The name sort ignores case, giving a, b, C. Frequencies come from the add order (b 1, C
		// 2, a 3), so sorting by frequency descending gives a, C, b.
		form.mnuSortByNameAscending.PerformClick();
		Assert.Equal(new[] { "a", "b", "C" }, Names(form.grdConvChan));
		form.mnuSortByFreqDescending.PerformClick();
		Assert.Equal(new[] { "a", "C", "b" }, Names(form.grdConvChan));

		// In a trunked system the same menus sort grdTGID: C, b, a by name descending, and b, C, a
		// by value ascending.
		form.CreateNewSystem(2);
		form.mnuCreateGroup_Click();
		AddChans(form, form.cmdNewTGID, form.grdTGID, "b", "C", "a");
		form.mnuSortByNameDescending.PerformClick();
		Assert.Equal(new[] { "C", "b", "a" }, Names(form.grdTGID));
		form.mnuSortByFreqAscending.PerformClick();
		Assert.Equal(new[] { "b", "C", "a" }, Names(form.grdTGID));
	}

	[Fact]
	public void PasteWithNothingCopiedOrNothingSelected()
	{
		frmSystemEditor form = EmptyForm();
		// With only the empty buffer, paste reports nothing copied. With a group kind copied but
		// no system selected, it asks for a system and writes nothing into system slot 0.
		form.PasteToolStripButton1.PerformClick();
		Assert.Equal("Nothing in clipboard.", Status(form));
		Module1.ChanCopy = new string[2, 31];
		Module1.ChanCopy[0, 0] = "CONVGROUP";
		form.PasteToolStripButton1.PerformClick();
		Assert.Equal("Please select a system first.", Status(form));
		Assert.Null(Module1.varSite[0, 1, 0, 10]);
	}

	[Fact]
	public void SelectAllThenCopyPastesEveryRow()
	{
		frmSystemEditor form = TwoConvGroups();
		form.treeSystems.Focus();
		// Select All with the tree focused selects every row of the shown group; pasting into
		// group 2 then puts A, B, C before D.
		form.mnuProgramming.DropDownItems.Cast<ToolStripItem>().Single(i => i.Text == "Select All").PerformClick();
		form.mnuCopyChannel.PerformClick();
		Select(form, "S0001G0002");
		form.mnuPasteChannel.PerformClick();
		Assert.Equal(new[] { "A", "B", "C", "D" }, Names(form.grdConvChan));
	}

	[Fact]
	public void RightDraggingAGroupOffersCopyHere()
	{
		frmSystemEditor form = EmptyForm();
		DragEventArgs args = GroupOverSecondSystem(form);
		// The right button's release (WM_RBUTTONUP), queued to end Mono's drag loop that ItemDrag starts; the drop follows.
		Type xplat = typeof(Control).Assembly.GetType("System.Windows.Forms.XplatUI");
		xplat.GetMethod("PostMessage", BindingFlags.NonPublic | BindingFlags.Static, null, new[] { typeof(IntPtr), typeof(Control).Assembly.GetType("System.Windows.Forms.Msg"), typeof(IntPtr), typeof(IntPtr) }, null)
			.Invoke(null, new object[] { form.treeSystems.Handle, 0x205, IntPtr.Zero, IntPtr.Zero });
		// The right-button ItemDrag starts the drag loop, which the queued release ends; then the
		// enter and drop are raised.
		typeof(TreeView).GetMethod("OnItemDrag", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(form.treeSystems, new object[] { new ItemDragEventArgs(MouseButtons.Right, args.Data.GetData(typeof(TreeNode))) });
		Raise(form.treeSystems, "OnDragEnter", args);
		Raise(form.treeSystems, "OnDragDrop", args);
		// A right-button drop moves nothing yet (still one channel) and shows the move or copy
		// menu; Copy Here then copies the group into system 2 and keeps the original.
		Assert.Equal(1, Module1.ChanCount());
		Assert.True(form.mnuCutCopy.Visible);
		form.mnuMoveCopy.PerformClick();
		Assert.Equal("2", Module1.varSite[1, 1, 0, 5]);
		Assert.Equal("2", Module1.varSite[2, 1, 0, 5]);
		Assert.Equal(2, Module1.ChanCount());
	}

	[Fact]
	public void CancelledRenameKeepsTheName()
	{
		frmSystemEditor form = EmptyForm();
		form.CreateNewSystem(1);
		form.mnuCreateGroup_Click();
		form.treeSystems.SelectedNode.BeginEdit();
		// Escape in the tree's edit box cancels the label edit, so the name stays 'New Group' in
		// Module1 and in the group name field.
		Raise(form.treeSystems.Controls.OfType<TextBox>().Single(), "OnKeyDown", new KeyEventArgs(Keys.Escape));
		Assert.Equal("New Group", Module1.varSite[1, 1, 0, 1]);
		Assert.Equal("New Group", form.txtConvGroupName.Text);
	}

	[Fact]
	public void SortMenusOrderTwoChannels()
	{
		frmSystemEditor form = EmptyForm();
		form.CreateNewSystem(1);
		form.mnuCreateGroup_Click();
		AddChans(form, form.cmdNewConvChannel, form.grdConvChan, "b", "a");
		// With only two channels each sort still applies; b holds 1 and a holds 2, so sorting by
		// frequency descending puts a first.
		form.mnuSortByNameAscending.PerformClick();
		Assert.Equal(new[] { "a", "b" }, Names(form.grdConvChan));
		form.mnuSortByNameDescending.PerformClick();
		Assert.Equal(new[] { "b", "a" }, Names(form.grdConvChan));
		form.mnuSortByFreqDescending.PerformClick();
		Assert.Equal(new[] { "a", "b" }, Names(form.grdConvChan));
	}
}

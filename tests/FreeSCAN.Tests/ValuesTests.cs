/*
 * Checks that values entered through the editor's grids, fields and menus reach Module1's arrays
 * after each handler's cleaning. Reloading a grid, or saving and reopening, must then show them
 * again. ShowForm, which other test classes also use, adds a trunked system to MainFormTests'
 * conventional one and selects a node by key. Some edits set a cell's Value directly; others go
 * through EditCell, which begins and ends an edit as typing would.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using FreeSCAN;
using Xunit;

public class ValuesTests
{
	// System 1 conventional (MainFormTests), system 2 Motorola with site 1 and talkgroup group 2 holding "Patrol".
	internal static frmSystemEditor ShowForm(string key)
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		Module1.varSite[2, 0, 0, 1] = "Metro";
		Module1.varSite[2, 0, 0, 3] = "2";
		Module1.varSite[2, 1, 0, 1] = "Site A";
		Module1.varSite[2, 1, 0, 5] = "3";
		string site = Module1.varSite[2, 1, 0, 10] = Module1.CreateGroupID();
		// The site's one frequency is written straight into slot 1 of strTrunkFreq and linked to
		// the site through column 2.
		Module1.strTrunkFreq[1, 0] = "851.0125";
		Module1.strTrunkFreq[1, 2] = site;
		Module1.varSite[2, 2, 0, 1] = "Police";
		Module1.varSite[2, 2, 0, 5] = "2";
		string group = Module1.varSite[2, 2, 0, 10] = Module1.CreateGroupID();
		int chan = Module1.InsertChan(ref group, false);
		Module1.ChanInfo[chan, 0] = "Patrol";
		Module1.ChanInfo[chan, 1] = "1234";
		Module1.RadioSetting[20] = "2";
		form.DrawSystemTree();
		form.treeSystems.SelectedNode = form.treeSystems.Nodes.Find(key, true).Single();
		return form;
	}

	static void EditCell(DataGridView grid, int col, int row, string text)
	{
		// Makes the cell current, types into its editing control and commits, as a user's edit
		// would.
		grid.CurrentCell = grid[col, row];
		grid.BeginEdit(false);
		grid.EditingControl.Text = text;
		grid.EndEdit();
	}

	[Fact]
	public void ConvChannelCellEditsLandInModuleAndSurviveReload()
	{
		frmSystemEditor form = ShowForm("S0001G0001");
		DataGridView g = form.grdConvChan;
		// Each row's Tag holds its ChanInfo index.
		int chan = (int)g.Rows[0].Tag;
		// The asserts show the cleaning: the comma is dropped from the name and 155.1 is padded to
		// 155.1000. The tone text is stored as 76 and the check box as 1, while grid column 13
		// lands in ChanInfo column 14.
		g[0, 0].Value = "Engine, 12";
		g[1, 0].Value = "155.1";
		g[3, 0].Value = "CTCSS 100.0";
		g[5, 0].Value = true;
		g[13, 0].Value = "7";
		Assert.Equal(new[] { "Engine 12", "155.1000", "76", "1" }, new[] { 0, 1, 3, 5 }.Select(f => Module1.ChanInfo[chan, f]));
		Assert.Equal("7", Module1.ChanInfo[chan, 14]);
		Assert.True(Module1.blnChanged);
		// Reloading turns the stored 76 back into the same tone text.
		form.LoadConvChanGrid();
		Assert.Equal(new object[] { "Engine 12", "155.1000", "CTCSS 100.0", true, "7" }, new[] { 0, 1, 3, 5, 13 }.Select(c => g[c, 0].Value));
	}

	[Fact]
	public void TalkgroupCellEditsLandInModuleAndSurviveReload()
	{
		frmSystemEditor form = ShowForm("S0002G0002");
		DataGridView g = form.grdTGID;
		int chan = (int)g.Rows[0].Tag;
		// Talkgroup values are trimmed; the check box in column 2 stores 1 in field 5, and column
		// 9 goes to field 14.
		g[1, 0].Value = " 4321 ";
		g[2, 0].Value = true;
		g[9, 0].Value = "12";
		Assert.Equal(new[] { "4321", "1", "12" }, new[] { 1, 5, 14 }.Select(f => Module1.ChanInfo[chan, f]));
		form.LoadTrunkChanGrid();
		Assert.Equal(new object[] { "4321", true, "12" }, new[] { 1, 2, 9 }.Select(c => g[c, 0].Value));
	}

	[Fact]
	public void CleanersRefuseBadFrequencyAndTrimNamesAndTags()
	{
		frmSystemEditor form = ShowForm("S0001G0001");
		DataGridView g = form.grdConvChan;
		// 2000 is refused: 154.4300 stays in ChanInfo and the cell, and the status bar says why.
		// Names are cut to 16 characters, 1000 in column 13 stores an empty string, and a cleared
		// name stores an empty string rather than null.
		g[1, 0].Value = "2000";
		Assert.Equal("154.4300", Module1.ChanInfo[1, 1]);
		Assert.Equal("154.4300", g[1, 0].Value);
		Assert.Contains("Invalid frequency", form.StatusBar.Items[0].Text);
		g[0, 0].Value = "A very long channel name";
		Assert.Equal("A very long chan", Module1.ChanInfo[1, 0]);
		g[13, 0].Value = "1000";
		Assert.Equal("", Module1.ChanInfo[1, 14]);
		g[0, 0].Value = null;
		Assert.Equal("", Module1.ChanInfo[1, 0]);
	}

	[Fact]
	public void SiteGridsStoreTrunkFrequenciesAndBandplan()
	{
		frmSystemEditor form = ShowForm("S0002G0001");
		form.tabTrunkSite.SelectedIndex = 1;
		// A bad value typed in the site's grid reverts the cell; 852.5 is stored padded to four
		// decimals.
		EditCell(form.grdTrunkFreq, 0, 0, "9999");
		Assert.Equal("851.0125", form.grdTrunkFreq[0, 0].Value);
		EditCell(form.grdTrunkFreq, 0, 0, "852.5");
		Assert.Equal("852.5000", Module1.strTrunkFreq[1, 0]);

		// The bandplan menu switches to tab 2 with its eight-row grid; columns 1 and 2 of row 3 go
		// to site fields 43 and 51.
		form.BandplanToolStripMenuItem_Click(null, EventArgs.Empty);
		Assert.Equal(2, form.tabTrunkSite.SelectedIndex);
		Assert.Equal(8, form.grdAPCO.RowCount);
		EditCell(form.grdAPCO, 1, 3, "851.0125");
		EditCell(form.grdAPCO, 2, 3, "6.25");
		Assert.Equal("851.0125", Module1.varSite[2, 1, 0, 43]);
		Assert.Equal("6.25", Module1.varSite[2, 1, 0, 51]);
		// A rebanding row is stored as its four cells joined by semicolons in site field 56.
		form.grdReband.Rows.Add("851", "854", null, "0");
		form.grdReband[2, 0].Value = "12.5";
		Assert.Equal("851;854;12.5;0", Module1.varSite[2, 1, 0, 56]);
	}

	[Fact]
	public void FieldHandlersStoreSystemAndGroupValues()
	{
		frmSystemEditor form = ShowForm("S0002");
		// The system is edited with quick keys shown. The NAC search text is stored as 1A2 and
		// chkQGLTrn[3] sets the third of ten characters in field 27. Picking Conventional after
		// P25 Trunk is refused: the combo keeps P25 Trunk and field 3 holds 5.
		form.mnuShowQK.Checked = true;
		form.chkICall.CheckState = CheckState.Checked;
		form.chkQGLTrn[3].CheckState = CheckState.Checked;
		form.cmbTrnSysQK.SelectedItem = "5";
		form.txtP25NacSearch.Text = "1a2g";
		form.txtP25NacSearch_LostFocus(null, EventArgs.Empty);
		form.cmbTrnSysType.SelectedItem = "P25 Trunk";
		form.cmbTrnSysType.SelectedItem = "Conventional";
		form.mnuShowQK.Checked = false;
		Assert.Equal(new[] { "1", "0010000000", "5", "1A2", "5" }, new[] { 25, 27, 4, 33, 3 }.Select(f => Module1.varSite[2, 0, 0, f]));
		Assert.Equal("P25 Trunk", form.cmbTrnSysType.Text);
		Assert.Equal("[5] Metro", form.treeSystems.Nodes.Find("S0002", true)[0].Text);

		form.treeSystems.SelectedNode = form.treeSystems.Nodes.Find("S0002G0002", true)[0];
		form.chkTGIDGroupLockout.CheckState = CheckState.Checked;
		// Group lockout on the talkgroup group stores 1 in that group's field 3.
		Assert.Equal("1", Module1.varSite[2, 2, 0, 3]);
	}

	[Fact]
	public void FleetMapIsEditedAndSaved()
	{
		frmSystemEditor form = ShowForm("S0002");
		// Field 16 set to 2 shows as 3 in the fleet map combo. A custom map with size code 4 in
		// the first block saves 16 and the code string, and the system frame is shown again.
		Module1.varSite[2, 0, 0, 16] = "2";
		form.cmdEditFleetMap.PerformClick();
		Assert.True(form.frmFleetMap.Visible);
		Assert.Equal("3", form.cmbFleetMap.Text);
		form.cmbFleetMap.SelectedItem = "Custom";
		form.cmbSizeCode[0].SelectedItem = "4";
		form.frmFleetMap.Controls.OfType<Button>().Single(b => b.Text == "Save").PerformClick();
		Assert.Equal("16", Module1.varSite[2, 0, 0, 16]);
		Assert.Equal("!04!00!00!00!00!00!00!00", Module1.varSite[2, 0, 0, 17]);
		Assert.True(form.frmTrunkSys.Visible);
	}

	[Fact]
	public void JustifyAlignsNamesLeftRightAndCentre()
	{
		frmSystemEditor form = ShowForm("S0001");
		// Button 1 centres the system name in 16 characters (5 spaces, 6 letters, 5 spaces).
		// Button 2 right-aligns the current channel's name, and JustifyChannels("L") strips the
		// padding in Module1 and in the grid.
		form.cmdJustCnvSys[1].PerformClick();
		Assert.Equal("     County     ", Module1.varSite[1, 0, 0, 1]);
		form.treeSystems.SelectedNode = form.treeSystems.Nodes.Find("S0001G0001", true)[0];
		form.grdConvChan.CurrentCell = form.grdConvChan[0, 0];
		form.cmdJust[2].PerformClick();
		Assert.Equal("        Dispatch", Module1.ChanInfo[1, 0]);
		form.JustifyChannels("L");
		Assert.Equal("Dispatch", Module1.ChanInfo[1, 0]);
		Assert.Equal("Dispatch", form.grdConvChan[0, 0].Value);
	}

	[Fact]
	public void LocationIsStoredAndShown()
	{
		frmSystemEditor form = ShowForm("S0001G0001");
		// The values are trimmed and stored in group fields 18 to 20, and the latitude label shows
		// the stored value.
		form.EditLocation(1, " 45.5 ", "-122.6", "10");
		Assert.Equal(new[] { "45.5", "-122.6", "10" }, new[] { 18, 19, 20 }.Select(f => Module1.varSite[1, 1, 0, f]));
		Assert.Equal("45.5", form.lblCnvGrpLat.Text);
	}

	[Fact]
	public void FrequenciesTabNewAndDeleteAreSaved()
	{
		frmSystemEditor form = ShowForm("S0002G0001");
		form.tabTrunkSite.SelectedIndex = 1;
		Button[] buttons = form.tabTrunkSite.TabPages[1].Controls.OfType<Button>().ToArray();
		// New adds a row edited to 852.5, and the original first row is then deleted; after save
		// and reopen only 852.5000 is still linked to a site.
		buttons.Single(b => b.Text == "New").PerformClick();
		EditCell(form.grdTrunkFreq, 0, form.grdTrunkFreq.CurrentCell.RowIndex, "852.5");
		form.grdTrunkFreq.CurrentCell = form.grdTrunkFreq[0, 0];
		buttons.Single(b => b.Text == "Delete").PerformClick();
		MainFormTests.SaveAndReopen(form);
		Assert.Equal(new[] { "852.5000" }, Enumerable.Range(1, Module1.MaxTrunkFreq).Where(i => Module1.strTrunkFreq[i, 2] != null).Select(i => Module1.strTrunkFreq[i, 0]));
	}

	[Fact]
	public void RebandingRowTypedInIsSavedAndShownOnReopen()
	{
		frmSystemEditor form = ShowForm("S0002G0001");
		form.BandplanToolStripMenuItem_Click(null, EventArgs.Empty);
		// Typing only the first and last cells stores 851;;;0 with empty middle parts, and
		// reopening puts those two values back in their cells.
		EditCell(form.grdReband, 0, 0, "851");
		EditCell(form.grdReband, 3, 0, "0");
		Assert.Equal("851;;;0", Module1.varSite[2, 1, 0, 56]);
		MainFormTests.SaveAndReopen(form, "S0002G0001");
		form.BandplanToolStripMenuItem_Click(null, EventArgs.Empty);
		Assert.Equal(new object[] { "851", "0" }, new[] { 0, 3 }.Select(c => form.grdReband[c, 0].Value));
	}
}

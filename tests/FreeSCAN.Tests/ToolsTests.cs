/*
 * Checks the editor's search and upkeep tools on a small three-system file: channel find,
 * duplicate lists, file statistics, the lockout list, frequency fill, quick-key assignment, the
 * update check and the preferences dialog. ShowForm builds the file on top of
 * MainFormTests.ShowFormWithSystem, which supplies County / Fire / Dispatch at 154.4300. It then
 * redraws the tree so nodes can be found by their S####G#### keys. Results are read from form
 * controls, from the text in frmToolList, or from Module1's arrays.
 */
using System;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Windows.Forms;
using FreeSCAN;
using Microsoft.VisualBasic;
using Xunit;

public class ToolsTests
{
	/// <summary>
	/// Fills slot g of system s with a name and kind (column 5), then stores a new ID in column 10
	/// and returns it for AddChan.
	/// </summary>
	static string AddGroup(int s, int g, string name, string kind)
	{
		Module1.varSite[s, g, 0, 1] = name;
		Module1.varSite[s, g, 0, 5] = kind;
		return Module1.varSite[s, g, 0, 10] = Module1.CreateGroupID();
	}

	/// <summary>
	/// Returns the new channel's ChanInfo index so callers can set more columns.
	/// </summary>
	static int AddChan(string group, string name, string value)
	{
		int chan = Module1.InsertChan(ref group, true);
		Module1.ChanInfo[chan, 0] = name;
		Module1.ChanInfo[chan, 1] = value;
		return chan;
	}

	// County (conventional): Fire {Dispatch 154.4300, Tac 154.43}; City (conventional): Ops {Ops 154.4300};
	// Metro (Motorola): site North, Police {Patrol 100, Detectives 100}.
	static frmSystemEditor ShowForm()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		// Tac is entered as 154.43 with no padding, yet the duplicate lists show it under 154.4300
		// beside Dispatch, so frequencies are compared after formatting.
		AddChan(Module1.varSite[1, 1, 0, 10], "Tac", "154.43");
		Module1.varSite[2, 0, 0, 1] = "City";
		Module1.varSite[2, 0, 0, 3] = "1";
		AddChan(AddGroup(2, 1, "Ops", "1"), "Ops", "154.4300");
		Module1.varSite[3, 0, 0, 1] = "Metro";
		Module1.varSite[3, 0, 0, 3] = "2";
		string site = AddGroup(3, 1, "North", "3");
		int f = Module1.InsertTrunkFreq(ref site);
		Module1.strTrunkFreq[f, 0] = "851.0125";
		string police = AddGroup(3, 2, "Police", "2");
		AddChan(police, "Patrol", "100");
		AddChan(police, "Detectives", "100");
		form.DrawSystemTree();
		return form;
	}

	static void Select(frmSystemEditor form, string key) => form.treeSystems.SelectedNode = form.treeSystems.Nodes.Find(key, true).Single();

	/// <summary>
	/// The tool list shows its result as the text of its first control.
	/// </summary>
	static string ListText(frmSystemEditor form) => form.frmToolList.Controls[0].Text;

	[Fact]
	public void FindSelectsTheChannelInTreeAndGrid()
	{
		frmSystemEditor form = ShowForm();
		// 'detect' finds Detectives, row 1 of the talkgroup grid, so name matching ignores case
		// and matches part of a name; 154.43 matches Dispatch first, and a name found nowhere
		// returns false.
		Assert.True(form.FindChannel("detect"));
		Assert.Equal("S0003G0002", form.treeSystems.SelectedNode.Name);
		Assert.Equal(1, form.grdTGID.CurrentRow.Index);
		Assert.True(form.FindChannel("154.43"));
		Assert.Equal("S0001G0001", form.treeSystems.SelectedNode.Name);
		Assert.Equal("Dispatch", form.grdConvChan.CurrentRow.Cells[0].Value);
		Assert.False(form.FindChannel("Ambulance"));
	}

	[Fact]
	public void DuplicatesAreListedByKindAndScope()
	{
		frmSystemEditor form = ShowForm();
		// System scope lists County's pair and global scope adds City's channel. The talkgroup
		// variant groups by talkgroup value, and City on its own holds a single channel, so
		// nothing repeats.
		Select(form, "S0001");
		form.mnuFindDupSystem_Click(null, EventArgs.Empty);
		Assert.Equal("154.4300: County / Fire / Dispatch; County / Fire / Tac", ListText(form));
		form.mnuFindDupGlobal_Click(null, EventArgs.Empty);
		Assert.Equal("154.4300: County / Fire / Dispatch; County / Fire / Tac; City / Ops / Ops", ListText(form));
		form.mnuFindDupGlobalTGID_Click(null, EventArgs.Empty);
		Assert.Equal("100: Metro / Police / Patrol; Metro / Police / Detectives", ListText(form));
		Select(form, "S0002");
		form.mnuFindDupSystem_Click(null, EventArgs.Empty);
		Assert.Equal("No duplicates found.", ListText(form));
	}

	[Fact]
	public void StatsCountTheFile()
	{
		ShowForm().mnuShowStat_Click(null, EventArgs.Empty);
		// Counts follow ShowForm: groups are Fire, Ops and Police, channels are the three
		// conventional ones, talkgroups Patrol and Detectives, and there is one site with one
		// frequency.
		Assert.Equal("Systems: 3\nSites: 1\nGroups: 3\nChannels: 3\nTalkgroups: 2\nFrequencies: 1", FreeSCAN.My.MyProject.Forms.frmStats.lblStats.Text);
	}

	[Fact]
	public void LockoutListsAndUnlocks()
	{
		frmSystemEditor form = ShowForm();
		// Index 5 is Detectives, as the listed entry confirms; column 5 is the flag that Unlock
		// sets back to 0, which also empties the list.
		Module1.ChanInfo[5, 5] = "1";
		form.mnuToolsChanLockout_Click(null, EventArgs.Empty);
		frmLockout lockout = FreeSCAN.My.MyProject.Forms.frmLockout;
		Assert.Equal(new object[] { "Metro / Police / Detectives (100)" }, lockout.lstLockout.Items.Cast<object>());
		lockout.lstLockout.SelectedIndex = 0;
		lockout.cmdUnlock_Click(null, EventArgs.Empty);
		Assert.Equal("0", Module1.ChanInfo[5, 5]);
		Assert.Empty(lockout.lstLockout.Items);
		lockout.Close();
	}

	[Fact]
	public void FreqFillAddsChannelsByStep()
	{
		frmSystemEditor form = ShowForm();
		Select(form, "S0002G0001");
		// Filling 462.55 to 462.6 in 25 kHz steps adds 462.5500, 462.5750 and 462.6000 after Ops,
		// both ends included. Null means success; a step of 0 returns the error text and adds no
		// rows.
		Assert.Null(form.FreqFill("462.55", "462.6", "25"));
		Assert.Equal(new[] { "154.4300", "462.5500", "462.5750", "462.6000" }, form.grdConvChan.Rows.Cast<DataGridViewRow>().Select(r => (string)r.Cells[1].Value));
		Assert.Equal("The step must be a number of kHz above 0.", form.FreqFill("462.55", "462.6", "0"));
		Assert.Equal(4, form.grdConvChan.RowCount);
	}

	[Fact]
	public void FreeQuickKeySkipsKeysInUse()
	{
		frmSystemEditor form = ShowForm();
		// Key 0 is taken by system 2 and key 1 by site North (its column 2), so County is given 2
		// and the status text names 3 as the next free key.
		Module1.varSite[2, 0, 0, 4] = "0";
		Module1.varSite[3, 1, 0, 2] = "1";
		Select(form, "S0001");
		form.cmdFreegQK_Click(form.cmdFreeGQK[2], EventArgs.Empty);
		Assert.Equal("2", Module1.varSite[1, 0, 0, 4]);
		Assert.Equal("2", form.cmbQuickKey.Text);
		Assert.EndsWith("First free quick key: 3", form.SysQKText());
	}

	[Fact]
	public void AutoOptimiseGivesFreeQuickKeys()
	{
		frmSystemEditor form = ShowForm();
		Module1.varSite[1, 0, 0, 4] = "0";
		// AutoOptimise returns 6 for this file. It gives keys 0, 1 and 2 to the systems in order
		// and 3 to the site, and sets the Police group's column 2 to 0.
		Assert.Equal(6, form.AutoOptimise());
		Assert.Equal(new[] { "0", "1", "2", "3" }, new[] { Module1.varSite[1, 0, 0, 4], Module1.varSite[2, 0, 0, 4], Module1.varSite[3, 0, 0, 4], Module1.varSite[3, 1, 0, 2] });
		Assert.Equal("0", Module1.varSite[3, 2, 0, 2]);
	}

	[Fact]
	public void CheckUpdateComparesWithTheServedVersion()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		// Binding port 0 and releasing it picks a free local port for the update server.
		var probe = new TcpListener(IPAddress.Loopback, 0);
		probe.Start();
		int port = ((IPEndPoint)probe.LocalEndpoint).Port;
		probe.Stop();
		HttpListener server = UpdateServer.Server.Start(port, "0.9.1");
		// The reply text depends on how the served version compares with the program's: one
		// version reports an update, the other reports up to date.
		Assert.StartsWith("Version 0.9.1 is available", form.CheckUpdate("http://127.0.0.1:" + port + "/version"));
		server.Close();
		server = UpdateServer.Server.Start(port, "0.8.3");
		Assert.StartsWith("You have the latest version", form.CheckUpdate("http://127.0.0.1:" + port + "/version"));
		server.Close();
	}

	[Fact]
	public void PreferencesOkOnAFreshStoreKeepsDeletesAsking()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		// Removes any saved WarnDelete so the dialog starts from an empty store; accepting it must
		// keep deletes confirmed and save True.
		if (Interaction.GetSetting("FreeSCAN", "Settings", "WarnDelete") != "")
			Interaction.DeleteSetting("FreeSCAN", "Settings", "WarnDelete");
		form.WarnDelete = true; // as the program starts with no WarnDelete saved
		FilesTests.AnswerNextDialog(true);
		form.PreferencesToolStripMenuItem.PerformClick();
		Assert.True(form.WarnDelete);
		Assert.Equal("True", Interaction.GetSetting("FreeSCAN", "Settings", "WarnDelete"));
	}
}

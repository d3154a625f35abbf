/*
 * UI tests of the system editor: selecting tree nodes fills the edit panels, and site and system
 * options survive a save and reopen. ShowFormWithSystem resets Module1 to a fixed one-system model
 * and shows the editor through My.MyProject.Forms, which returns the same instance again until it
 * is disposed. Field and All find a control the way a user would, by its caption or tooltip.
 * SaveAndReopen goes through the real menu items. Parallel test runs are turned off for the whole
 * assembly, because every test shares Module1's static arrays and these form instances.
 */
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using FreeSCAN;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class MainFormTests
{
	// A conventional system with one group and channel, drawn by the form as Main starts it.
	internal static frmSystemEditor ShowFormWithSystem()
	{
		// Cleared first, so data from an earlier test doesn't leak into this one.
		Module1.ClearAll();
		Module1.varSite[1, 0, 0, 1] = "County";
		Module1.varSite[1, 0, 0, 3] = "1";
		// System 1 gets its own ID in field 23. Its group (row 1) gets an ID in field 10, which
		// InsertChan uses to tie the channel to the group.
		Module1.varSite[1, 0, 0, 23] = Module1.CreateGroupID();
		Module1.varSite[1, 1, 0, 1] = "Fire";
		Module1.varSite[1, 1, 0, 5] = "1";
		string group = Module1.varSite[1, 1, 0, 10] = Module1.CreateGroupID();
		int chan = Module1.InsertChan(ref group, true);
		Module1.ChanInfo[chan, 0] = "Dispatch";
		Module1.ChanInfo[chan, 1] = "154.4300";
		Module1.RadioSetting[20] = "1";
		frmSystemEditor form = FreeSCAN.My.MyProject.Forms.frmSystemEditor;
		form.WarnDelete = false; // deletes without the confirm box
		form.Show();
		// The tree is drawn again from the arrays just filled, since the form may already have
		// been shown by an earlier test.
		form.DrawSystemTree();
		return form;
	}

	[Fact]
	public void SelectingAGroupShowsItsChannels()
	{
		frmSystemEditor form = ShowFormWithSystem();
		// Tree keys are "S" plus a four-digit system number and "G" plus a four-digit group
		// number; true searches every level.
		TreeNode sys = form.treeSystems.Nodes.Find("S0001", true).Single();
		Assert.Equal("County", sys.Text);
		// Setting SelectedNode in code raises the same selection handling as a click, which fills
		// the panels.
		form.treeSystems.SelectedNode = sys;
		Assert.True(form.frmSiteOptConv[0].Visible);
		Assert.Equal("County", form.txtSiteName.Text);

		form.treeSystems.SelectedNode = sys.Nodes.Find("S0001G0001", false).Single();
		Assert.Equal(1, Module1.intCurrentGroup);
		Assert.True(form.frmGroupConv.Visible);
		Assert.Equal("Fire", form.txtConvGroupName.Text);
		Assert.Equal(1, form.grdConvChan.RowCount);
		Assert.Equal("Dispatch", form.grdConvChan[0, 0].Value);
		Assert.Equal("154.4300", form.grdConvChan[1, 0].Value);
	}

	// A control of a panel as the user finds it: by its caption or its tooltip.
	static T Field<T>(frmSystemEditor form, Control panel, string text) where T : Control =>
		All(panel).OfType<T>().Single(c => c.Text == text || form.ToolTip1.GetToolTip(c) == text);

	/// <summary>
	/// Goes depth-first and lists each control before its own children.
	/// </summary>
	static IEnumerable<Control> All(Control parent) => parent.Controls.Cast<Control>().SelectMany(c => All(c).Prepend(c));

	// Leaves the node, File > Save, File > New, reopens the file from the recent files and selects the nodes in turn.
	internal static void SaveAndReopen(frmSystemEditor form, params string[] keys)
	{
		form.treeSystems.SelectedNode = form.treeSystems.Nodes[0];
		// With a fixed file name, the Save click below writes to it without a file dialog.
		Module1.strCurrFile = Path.Combine(Path.GetTempPath(), "mainform.996");
		form.mnuFileSave.PerformClick();
		form.mnuFileNew.PerformClick();
		// The first recent file entry is the file just saved.
		form.mnuLastFile[0].PerformClick();
		// Keys are selected in the order given, so a system key must come before its group key.
		foreach (string key in keys)
			form.treeSystems.SelectedNode = form.treeSystems.Nodes.Find(key, true).Single();
	}

	[Fact]
	public void SiteFieldsAreSavedAndShownAgain()
	{
		frmSystemEditor form = ValuesTests.ShowForm("S0002G0001");
		Module1.varSite[2, 0, 0, 24] = "1"; // Record: Audio, which selecting the system after reopening shows
		// The fields are looked up in the first tab of the trunked site panel.
		form.tabTrunkSite.SelectedIndex = 0;
		string[] combos = { "Site QK", "Trn Mod Mode", "Trn Site Hold Time", "Trn Site Startup Key", "Trn Site Type" };
		string[] values = { "5", "NFM", "10", "3", "VHF/UHF" };
		string[] checks = { "Trn Site LO", "Trn Site Att", "Trn GPSEnable", "Control Chan Only" };
		for (int i = 0; i < combos.Length; i++)
			Field<ComboBox>(form, form.tabTrunkSite, combos[i]).SelectedItem = values[i];
		foreach (string check in checks)
			Field<CheckBox>(form, form.tabTrunkSite, check).CheckState = CheckState.Checked;
		SaveAndReopen(form, "S0002", "S0002G0001");
		// A freshly opened file must not count as changed.
		Assert.False(Module1.blnChanged);
		Assert.Equal(values, combos.Select(c => Field<ComboBox>(form, form.tabTrunkSite, c).Text));
		Assert.All(checks, c => Assert.True(Field<CheckBox>(form, form.tabTrunkSite, c).Checked));
	}

	[Fact]
	public void ConvSystemLockoutAndDataSkipAreSavedAndShownAgain()
	{
		frmSystemEditor form = ShowFormWithSystem();
		form.treeSystems.SelectedNode = form.treeSystems.Nodes.Find("S0001", true).Single();
		string[] checks = { "Site Locked Out", "Data Skip" };
		foreach (string check in checks)
			Field<CheckBox>(form, form.frmSiteOptConv[0], check).CheckState = CheckState.Checked;
		SaveAndReopen(form, "S0001");
		Assert.All(checks, c => Assert.True(Field<CheckBox>(form, form.frmSiteOptConv[0], c).Checked));
	}
}

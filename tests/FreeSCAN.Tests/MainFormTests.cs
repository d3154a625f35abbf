using System.Linq;
using System.Windows.Forms;
using FreeSCAN;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class MainFormTests
{
	// A conventional system with one group and channel, drawn by the form as Main starts it.
	internal static lblSiteNote ShowFormWithSystem()
	{
		Module1.ClearAll();
		Module1.varSite[1, 0, 0, 1] = "County";
		Module1.varSite[1, 0, 0, 3] = "1";
		Module1.varSite[1, 0, 0, 23] = Module1.CreateGroupID();
		Module1.varSite[1, 1, 0, 1] = "Fire";
		Module1.varSite[1, 1, 0, 5] = "1";
		string group = Module1.varSite[1, 1, 0, 10] = Module1.CreateGroupID();
		int chan = Module1.InsertChan(ref group, true);
		Module1.ChanInfo[chan, 0] = "Dispatch";
		Module1.ChanInfo[chan, 1] = "154.4300";
		Module1.RadioSetting[20] = "1";
		lblSiteNote form = FreeSCAN.My.MyProject.Forms.frmSystemEditor;
		form.WarnDelete = false; // deletes without the confirm box
		form.Show();
		form.DrawSystemTree();
		return form;
	}

	[Fact]
	public void SelectingAGroupShowsItsChannels()
	{
		lblSiteNote form = ShowFormWithSystem();
		TreeNode sys = form.treeSystems.Nodes.Find("S0001", true).Single();
		Assert.Equal("County", sys.Text);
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
}

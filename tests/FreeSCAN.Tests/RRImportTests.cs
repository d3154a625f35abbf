using System;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using FreeSCAN;
using Microsoft.VisualBasic;
using Xunit;

// Starts the RadioReference stand-in (stubs/RRService) on a free port and points the client's setting at it.
public class RRStandIn : IDisposable
{
	readonly HttpListener server;

	public RRStandIn()
	{
		var probe = new TcpListener(IPAddress.Loopback, 0);
		probe.Start();
		int port = ((IPEndPoint)probe.LocalEndpoint).Port;
		probe.Stop();
		server = RRService.Server.Start(port, System.IO.Path.Combine(System.IO.Path.GetDirectoryName(typeof(MainFormTests).Assembly.Location), "rrdata.xml"));
		// The client reads this URL from the VB settings store; it points at /soap2 on the
		// loopback address.
		Interaction.SaveSetting("FreeSCAN", "Settings", "RRServiceUrl", "http://127.0.0.1:" + port + "/soap2");
	}

	public void Dispose()
	{
		Interaction.DeleteSetting("FreeSCAN", "Settings", "RRServiceUrl");
		server.Stop();
	}
}

public class RRImportTests : IClassFixture<RRStandIn>
{
	/// <summary>
	/// Taking the fixture as a parameter makes xUnit create it, and so start the server, before any
	/// test here runs.
	/// </summary>
	public RRImportTests(RRStandIn standIn)
	{
	}

	static frmRRCon ConvForm(string strPass)
	{
		MainFormTests.ShowFormWithSystem();
		frmRRCon form = FreeSCAN.My.MyProject.Forms.frmRRCon;
		// initForm is called before Show, and the login is clicked before the form is returned, so
		// callers start from a logged-in state or an error.
		form.initForm();
		form.Show();
		form.txtUser.Text = "rrtest";
		form.txtPass.Text = strPass;
		form.cmdLogin.PerformClick();
		return form;
	}

	[Fact]
	public void CountySubcategoriesBecomeAConventionalSystem()
	{
		frmRRCon form = ConvForm("rrpass");
		// After a good login, the state list is filled and the first entry is selected.
		Assert.Equal("Alabama", form.cmbState.Text);
		form.txtCounty.Text = "1";
		form.cmdCounty.PerformClick();
		Assert.Equal(new[] { "Sheriff", "Fire" }, form.treeCats.Nodes.Cast<System.Windows.Forms.TreeNode>().Select(n => n.Text));
		// Unchecking Fire leaves only the Sheriff category to import.
		form.treeCats.Nodes[1].Checked = false;
		form.cmdImport.PerformClick();

		// The user name is kept in the settings for the next session.
		Assert.Equal("rrtest", Interaction.GetSetting("FreeSCAN", "Settings", "RRUser"));
		Assert.Equal("Autauga", Module1.varSite[2, 0, 0, 1]);
		Assert.Equal("1", Module1.varSite[2, 0, 0, 3]);
		Assert.Equal("Sheriff Dispatch", Module1.varSite[2, 1, 0, 1]);
		Assert.Equal("Sheriff Tactical", Module1.varSite[2, 2, 0, 1]);
		// Only two groups are created, so row 3 stays empty.
		Assert.Null(Module1.varSite[2, 3, 0, 10]);
		int chan = Module1.ChanIndex(Module1.varSite[2, 1, 0, 10], 2);
		// Field 3 holds an index into the CTCSS table; the tactical channel below has "0" there.
		Assert.Equal(new[] { "AUT SO RPT", "155.4300", "FM", "CTCSS 136.5" }, new[] { Module1.ChanInfo[chan, 0], Module1.ChanInfo[chan, 1], Module1.ChanInfo[chan, 2], Module1.CTCSS[int.Parse(Module1.ChanInfo[chan, 3])] });
		chan = Module1.ChanIndex(Module1.varSite[2, 2, 0, 10], 1);
		Assert.Equal(new[] { "AUT SO TAC", "NFM", "0" }, new[] { Module1.ChanInfo[chan, 0], Module1.ChanInfo[chan, 2], Module1.ChanInfo[chan, 3] });
		// County's one channel plus three imported ones, so the Sheriff Dispatch group holds two
		// channels and the Tactical group one.
		Assert.Equal(4, Module1.ChanCount());
		// The tree must contain the second group of system 2.
		Assert.Single(FreeSCAN.My.MyProject.Forms.frmSystemEditor.treeSystems.Nodes.Find("S0002G0002", true));
		form.Close();
	}

	[Fact]
	public void WrongLoginShowsTheServiceErrorInTheWindow()
	{
		frmRRCon form = ConvForm("wrong");
		Assert.Contains("Invalid username or password", form.lblStatus.Text);
		// After a failed login no states are loaded.
		Assert.Empty(form.cmbState.Items);
		form.Close();
	}

	static frmRRTrn TrunkForm(string strID)
	{
		MainFormTests.ShowFormWithSystem();
		frmRRTrn form = FreeSCAN.My.MyProject.Forms.frmRRTrn;
		form.initForm();
		form.Show();
		form.txtUser.Text = "rrtest";
		form.txtPass.Text = "rrpass";
		form.txtSysID.Text = strID;
		form.cmdGet.PerformClick();
		return form;
	}

	[Fact]
	public void TrunkedSystemSitesAndTalkgroupsAreImported()
	{
		frmRRTrn form = TrunkForm("3a1");
		form.cmdImport.PerformClick();

		Assert.Equal("Central Alabama", Module1.varSite[2, 0, 0, 1]);
		Assert.Equal("5", Module1.varSite[2, 0, 0, 3]);
		// Site row 1 has field 5 set to "3"; the frequencies checked next belong to site row 2.
		Assert.Equal(new[] { "Prattville", "3" }, new[] { Module1.varSite[2, 1, 0, 1], Module1.varSite[2, 1, 0, 5] });
		string site = Module1.varSite[2, 2, 0, 10];
		// Frequencies are linked to a site through field 2, which holds the site's ID; every
		// frequency row up to MaxTrunkFreq is searched.
		var freqs = Enumerable.Range(1, Module1.MaxTrunkFreq).Where(i => Module1.strTrunkFreq[i, 2] == site).ToList();
		Assert.Equal(new[] { "853.2375", "853.7375" }, freqs.Select(i => Module1.strTrunkFreq[i, 0]));
		Assert.Equal("2", Module1.strTrunkFreq[freqs[1], 1]);
		// Talkgroup groups follow the sites, starting at row 3.
		Assert.Equal(new[] { "Sheriff", "2" }, new[] { Module1.varSite[2, 3, 0, 1], Module1.varSite[2, 3, 0, 5] });
		int chan = Module1.ChanIndex(Module1.varSite[2, 3, 0, 10], 2);
		Assert.Equal(new[] { "SO Tac", "1002" }, new[] { Module1.ChanInfo[chan, 0], Module1.ChanInfo[chan, 1] });
		Assert.Equal("2001", Module1.ChanInfo[Module1.ChanIndex(Module1.varSite[2, 4, 0, 10], 1), 1]);
		form.Close();
	}

	[Fact]
	public void UnknownSystemIDShowsTheError()
	{
		frmRRTrn form = TrunkForm("9999");
		// An unknown ID shows the service error and leaves Import disabled.
		Assert.Contains("System not found", form.lblStatus.Text);
		Assert.False(form.cmdImport.Enabled);
		// A second unknown ID gives the same error.
		form.txtSysID.Text = "FFF";
		form.cmdGet.PerformClick();
		Assert.Contains("System not found", form.lblStatus.Text);
		form.Close();
	}
}

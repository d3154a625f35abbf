/*
 * Runs the editor's scanner jobs against a serial device that stubs/Scanner/start.sh brings up on
 * a pseudo-terminal: upload, download, writing and reading a setting, frequency grab, and the
 * remote window's reconnect. ScannerFixture starts that process once for the whole class and kills
 * it afterwards. The constructor, which xUnit runs again for each test, saves the fixture's port
 * as the ComPort setting; this undoes any test that left a missing path there. Tests build systems
 * directly in Module1's shared arrays and compare them as text through Dump. They drive the forms
 * by calling handlers and buttons, and use lblStatus or the status bar text as the failure
 * message.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using FreeSCAN;
using Microsoft.VisualBasic;
using Xunit;

// The stand-in scanner (stubs/Scanner) on a socat pty pair, for the tests of this class. Mono opens a pty only with
// stubs/Scanner's ptymodem.so in LD_PRELOAD, which must be set before the test process starts (the test project's run settings set it).
public class ScannerFixture : IDisposable
{
	/// <summary>
	/// Path saved as the ComPort setting: the 'scanner' entry inside the directory handed to
	/// start.sh.
	/// </summary>
	public readonly string Port;
	/// <summary>
	/// Named by process id so separate test processes don't share start.sh's files; Dispose reads
	/// the 'pids' file from here.
	/// </summary>
	readonly string dir = Path.Combine(Path.GetTempPath(), "freescan-scanner-test-" + Process.GetCurrentProcess().Id);

	public ScannerFixture()
	{
		// Walks up one parent at a time from the test assembly's folder until a folder holding
		// stubs/Scanner is found; TrimEnd drops a trailing slash so GetDirectoryName returns the
		// parent and not the same path.
		string root = Path.GetDirectoryName(typeof(MainFormTests).Assembly.Location);
		while (!Directory.Exists(Path.Combine(root, "stubs", "Scanner")))
			root = Path.GetDirectoryName(root.TrimEnd('/'));
		// Waits for start.sh to finish before the port is used; 155.1150 is the frequency the Grab
		// tests expect back in the grid, so the two values must change together.
		Process.Start(new ProcessStartInfo("bash", $"\"{root}/stubs/Scanner/start.sh\" \"{dir}\" --freq 155.1150") { UseShellExecute = false }).WaitForExit();
		Port = Path.Combine(dir, "scanner");
	}

	public void Dispose()
	{
		// Kills each process whose id start.sh wrote, one per line, into the pids file.
		foreach (string pid in File.ReadAllLines(Path.Combine(dir, "pids")))
			Process.GetProcessById(int.Parse(pid)).Kill();
	}
}

public class ScannerTests : IClassFixture<ScannerFixture>
{
	/// <summary>
	/// Kept so a test that points ComPort at a missing path can point it back at the fixture's
	/// port.
	/// </summary>
	readonly ScannerFixture scanner;

	public ScannerTests(ScannerFixture scanner)
	{
		// Fails every test at once with the setup instructions when ptymodem.so isn't in
		// LD_PRELOAD, since it must be in place before the test process starts.
		Assert.True((Environment.GetEnvironmentVariable("LD_PRELOAD") ?? "").Contains("ptymodem.so"), "Run the tests with LD_PRELOAD=<dir>/ptymodem.so (stubs/Scanner/start.sh <dir> --lib-only).");
		this.scanner = scanner;
		Interaction.SaveSetting("FreeSCAN", "Settings", "ComPort", scanner.Port);
	}

	// A conventional system (two channels) and a trunked one (a site with a frequency, a group with a talkgroup).
	static frmSystemEditor ShowFormWithTwoSystems()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		string group = Module1.varSite[1, 1, 0, 10];
		// InsertChan returns the ChanInfo index of a new row tied to group 1's ID; the caller then
		// fills its columns 0, 1 and 3.
		int chan = Module1.InsertChan(ref group, true);
		Module1.ChanInfo[chan, 0] = "Tac 2";
		Module1.ChanInfo[chan, 1] = "155.1150";
		Module1.ChanInfo[chan, 3] = "70";
		Module1.varSite[2, 0, 0, 1] = "Metro";
		Module1.varSite[2, 0, 0, 3] = "2";
		Module1.varSite[2, 1, 0, 1] = "Tower";
		Module1.varSite[2, 1, 0, 5] = "3";
		// Index 10 of a group or site row holds the ID from CreateGroupID, which InsertTrunkFreq
		// and InsertChan link their new rows to.
		string site = Module1.varSite[2, 1, 0, 10] = Module1.CreateGroupID();
		int freq = Module1.InsertTrunkFreq(ref site);
		Module1.strTrunkFreq[freq, 0] = "851.0125";
		Module1.varSite[2, 2, 0, 1] = "Police";
		Module1.varSite[2, 2, 0, 5] = "2";
		string tgroup = Module1.varSite[2, 2, 0, 10] = Module1.CreateGroupID();
		chan = Module1.InsertChan(ref tgroup, false);
		Module1.ChanInfo[chan, 0] = "Patrol";
		Module1.ChanInfo[chan, 1] = "1234";
		// The round-trip test checks that RadioSetting[20] still reads 2 after download.
		Module1.RadioSetting[20] = "2";
		form.DrawSystemTree();
		return form;
	}

	/// <summary>
	/// Renders every system as text for before-and-after comparison. The system row prints
	/// name|column 3, each group or site prints name|column 5, then its channels (name|column
	/// 1|column 3) and trunk frequencies, matched to the group through the ID in column 10. Listing
	/// follows slot order, so a second copy of each system shows as the text repeated.
	/// </summary>
	static string Dump()
	{
		StringBuilder text = new StringBuilder();
		for (int s = 1; s <= Module1.MaxSys; s++)
		{
			// A null column 3 on the system row ends this loop at once, so empty system slots
			// print nothing.
			for (int g = 0; g <= Module1.MaxGroup && Module1.varSite[s, 0, 0, 3] != null; g++)
			{
				string id = Module1.varSite[s, g, 0, 10];
				// Slot 0 is the system row and has no ID; a later slot with no ID is empty and
				// skipped.
				if (g > 0 && id == null)
					continue;
				text.AppendLine(Module1.varSite[s, g, 0, 1] + "|" + Module1.varSite[s, g, 0, g == 0 ? 3 : 5]);
				// The g > 0 condition keeps the system row from listing channels or frequencies.
				for (int c = 1; c <= Module1.ChanCount() && g > 0; c++)
					if (Module1.ChanInfo[c, 10] == id)
						text.AppendLine(" " + Module1.ChanInfo[c, 0] + "|" + Module1.ChanInfo[c, 1] + "|" + Module1.ChanInfo[c, 3]);
				for (int i = 1; i <= Module1.MaxTrunkFreq && g > 0; i++)
					if (Module1.strTrunkFreq[i, 2] == id)
						text.AppendLine(" " + Module1.strTrunkFreq[i, 0]);
			}
		}
		return text.ToString();
	}

	[Fact]
	public void UploadThenDownloadGivesTheSameSystems()
	{
		frmSystemEditor form = ShowFormWithTwoSystems();
		string expected = Dump();
		// Opening the upload window through the menu must preselect write mode option 1 and check
		// both systems.
		form.mnuToolsUL_Click(null, EventArgs.Empty);
		frmCommsUpload upload = FreeSCAN.My.MyProject.Forms.frmCommsUpload;
		Assert.True(upload.optWriteMode[1].Checked);
		Assert.Equal(2, upload.lstSystems.CheckedItems.Count);
		// Upload and Download return false on failure, and their status label then serves as the
		// assert message.
		Assert.True(upload.Upload(), upload.lblStatus.Text);

		form.mnuToolsDL_Click(null, EventArgs.Empty);
		frmCommsDownload download = FreeSCAN.My.MyProject.Forms.frmCommsDownload;
		Assert.True(download.Download(), download.lblStatus.Text);
		Assert.Equal(expected, Dump());
		Assert.Equal("2", Module1.RadioSetting[20]);
		// The trunked system's talkgroup group must be back in the tree under its key after
		// download.
		Assert.NotNull(form.treeSystems.Nodes.Find("S0002G0002", true).SingleOrDefault());

		// A second upload in write mode 0 followed by another download must leave every system
		// twice, so the dump equals the expected text repeated.
		upload.optWriteMode[0].Checked = true;
		upload.LoadList();
		Assert.True(upload.Upload(), upload.lblStatus.Text);
		Assert.True(download.Download(), download.lblStatus.Text);
		Assert.Equal(expected + expected, Dump());
		download.Close();
		upload.Close();
		// Closing both comm windows must leave the main editor shown.
		Assert.True(form.Visible);
	}

	[Fact]
	public void SettingWrittenInTheSettingsWindowReadsBack()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		form.mnuToolsSetup_Click(null, EventArgs.Empty);
		frmRadioPref246 pref = FreeSCAN.My.MyProject.Forms.frmRadioPref246;
		// Setting 7 is written as 12, then cleared in Module1 and reloaded into the form; only the
		// read from the scanner can bring 12 back.
		pref.txtSetting[7].Text = "12";
		Assert.True(pref.WriteToScanner(), pref.lblStatus.Text);
		Module1.RadioSetting[7] = null;
		pref.LoadData();
		Assert.True(pref.ReadFromScanner(), pref.lblStatus.Text);
		Assert.Equal("12", pref.txtSetting[7].Text);
		Assert.Equal("12", Module1.RadioSetting[7]);
		pref.Close();
	}

	[Fact]
	public void GrabAddsTheScannersFrequencyToTheGroup()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		// Group 1 starts with one channel; Grab appends the scanner's current frequency, 155.1150,
		// as a second row and marks the file changed.
		form.treeSystems.SelectedNode = form.treeSystems.Nodes.Find("S0001G0001", true).Single();
		form.cmdConvGrab.PerformClick();
		Assert.Equal(2, form.grdConvChan.RowCount);
		Assert.Equal("155.1150", form.grdConvChan[1, 1].Value);
		Assert.True(Module1.blnChanged);
	}

	[Fact]
	public void MissingPortGivesTheErrorAndNoCrash()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		// A path in a directory that doesn't exist makes opening the port fail. The grid keeps its
		// single row and the status bar shows the error, and Upload then fails with the same
		// message in lblStatus.
		Interaction.SaveSetting("FreeSCAN", "Settings", "ComPort", "/tmp/no-such-dir/ttyS99");
		form.treeSystems.SelectedNode = form.treeSystems.Nodes.Find("S0001G0001", true).Single();
		form.cmdConvGrab.PerformClick();
		Assert.Equal(1, form.grdConvChan.RowCount);
		Assert.StartsWith("Grab: Could not open the scanner's port '/tmp/no-such-dir/ttyS99'", form.StatusBar.Items[0].Text);
		frmCommsUpload upload = FreeSCAN.My.MyProject.Forms.frmCommsUpload;
		upload.LoadList();
		Assert.False(upload.Upload());
		Assert.StartsWith("Upload failed: Could not open the scanner's port", upload.lblStatus.Text);
	}

	[Fact]
	public void FailedReconnectStopsPollingAndGrabUsesItsOwnLink()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		// Remote control connects at once with the fixture's port.
		form.mnuToolsControl_Click(null, EventArgs.Empty);
		frmRemote remote = frmRemote.Current;
		Assert.StartsWith("Connected to", remote.lblStatus.Text);
		Interaction.SaveSetting("FreeSCAN", "Settings", "ComPort", "/tmp/no-such-dir/ttyS99");
		remote.Connect();
		// Pumps the message loop for 1.2 seconds so timer-driven work in the remote window gets to
		// run; the status must still show the open failure afterwards.
		for (DateTime end = DateTime.Now.AddSeconds(1.2); DateTime.Now < end; )
			Application.DoEvents();
		Assert.StartsWith("Could not open the scanner's port", remote.lblStatus.Text);
		Interaction.SaveSetting("FreeSCAN", "Settings", "ComPort", scanner.Port);
		form.treeSystems.SelectedNode = form.treeSystems.Nodes.Find("S0001G0001", true).Single();
		// With the port restored, Grab must still work while the remote window holds its failed
		// link.
		form.cmdConvGrab.PerformClick();
		Assert.Equal("155.1150", form.grdConvChan[1, 1].Value);
		remote.Close();
	}

	[Fact]
	public void SiteGrabAddsTheScannersFrequencyToTheSite()
	{
		frmSystemEditor form = ShowFormWithTwoSystems();
		// Site node of the trunked system; tab 1 is the frequencies page, and its Grab button is
		// found by its text.
		form.treeSystems.SelectedNode = form.treeSystems.Nodes.Find("S0002G0001", true).Single();
		form.tabTrunkSite.SelectedIndex = 1;
		form.tabTrunkSite.TabPages[1].Controls.OfType<Button>().Single(b => b.Text == "Grab").PerformClick();
		// The grabbed frequency is appended after the site's existing 851.0125.
		Assert.Equal(new object[] { "851.0125", "155.1150" }, form.grdTrunkFreq.Rows.Cast<DataGridViewRow>().Select(r => r.Cells[0].Value));
		Assert.True(Module1.blnChanged);
	}
}

/*
 * Tests the system editor's file features: a save and reopen round trip, the recent files and
 * favourites menus, export and import, reading scanner files, printing, and the empty name and
 * cancel cases. Each test starts from MainFormTests.ShowFormWithSystem, which clears Module1's
 * shared arrays and puts one conventional system in slot 1, so data added by a test lands in slot
 * 2 and up. Snapshot flattens the model into one string array so two states can be compared in a
 * single assertion. Dialogs are answered by AnswerNextDialog, which must be armed before the call
 * that shows the modal dialog, because ShowDialog blocks the test thread until the dialog closes.
 */
using System;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using FreeSCAN;
using Microsoft.VisualBasic;
using Xunit;

public class FilesTests
{
	/// <summary>
	/// Every run reuses the same names in the temp folder, so a later run overwrites the files of
	/// an earlier one.
	/// </summary>
	static string Temp(string name) => Path.Combine(Path.GetTempPath(), "filestest_" + name);
	/// <summary>
	/// Sample scanner files are read from a "data" folder beside the test assembly.
	/// </summary>
	static string Data(string name) => Path.Combine(Path.GetDirectoryName(typeof(MainFormTests).Assembly.Location), "data", name);

	/// <summary>
	/// Covers systems 0 to 3, rows 0 to 3 of each, every field up to MaxField, channel rows 0 to 4,
	/// trunk frequency rows 0 to 3, and all radio settings. Nulls become "", so a field that is
	/// null before a round trip and empty after it still compares equal. Anything beyond these
	/// ranges is not compared.
	/// </summary>
	static string[] Snapshot() =>
		(from s in Enumerable.Range(0, 4) from g in Enumerable.Range(0, 4) from f in Enumerable.Range(0, Module1.MaxField + 1) select Module1.varSite[s, g, 0, f] ?? "")
		.Concat(from c in Enumerable.Range(0, 5) from f in Enumerable.Range(0, 31) select Module1.ChanInfo[c, f] ?? "")
		.Concat(from t in Enumerable.Range(0, 4) from f in Enumerable.Range(0, 6) select Module1.strTrunkFreq[t, f] ?? "")
		.Concat(Module1.RadioSetting.Select(v => v ?? "")).ToArray();

	// Answers the next modal dialog as a user would: OK presses its accept button, else it is closed (Cancel).
	internal static void AnswerNextDialog(bool ok = false)
	{
		// This is a WinForms timer, so its Tick runs on the UI thread inside the modal dialog's
		// own message loop while ShowDialog is blocking. It checks every 300 ms.
		Timer timer = new Timer { Interval = 300 };
		timer.Tick += (s, e) =>
		{
			// The last modal form that is open is taken to be the innermost one, which is the
			// dialog just shown.
			Form dialog = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Modal);
			// If no dialog is open yet, the timer keeps running and tries again on the next tick.
			if (dialog == null)
				return;
			// The timer is stopped before answering, so each call to AnswerNextDialog answers
			// exactly one dialog.
			timer.Stop();
			// The OK path needs the dialog's AcceptButton to be a Button.
			if (ok)
				((Button)dialog.AcceptButton).PerformClick();
			else
				dialog.Close();
		};
		timer.Start();
	}

	/// <summary>
	/// SaveMyFile takes the name by ref, so a local copy is passed in and the caller's string is
	/// left alone.
	/// </summary>
	static void Save(frmSystemEditor form, string file)
	{
		form.SaveMyFile(ref file);
	}

	[Fact]
	public void SaveThenOpenGivesTheSameModel()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		// System 2 gets a site (row 1) with one trunk frequency and a group (row 2) with one
		// channel. Each row is linked to its frequency or channel by a fresh ID kept in field 10.
		Module1.varSite[2, 0, 0, 1] = "Metro";
		Module1.varSite[2, 0, 0, 3] = "2";
		Module1.varSite[2, 1, 0, 1] = "North";
		Module1.varSite[2, 1, 0, 5] = "3";
		string site = Module1.varSite[2, 1, 0, 10] = Module1.CreateGroupID();
		Module1.strTrunkFreq[Module1.InsertTrunkFreq(ref site), 0] = "851.0125";
		Module1.varSite[2, 2, 0, 1] = "Police";
		Module1.varSite[2, 2, 0, 5] = "2";
		string group = Module1.varSite[2, 2, 0, 10] = Module1.CreateGroupID();
		Module1.ChanInfo[Module1.InsertChan(ref group, false), 1] = "1234";
		Module1.RadioSetting[20] = "2";
		// Taken after all the edits, so it describes exactly what the saved file must bring back.
		string[] before = Snapshot();
		string file = Temp("save.996");
		// No dialog answerer is armed here, so with a current file set, Save has to write without
		// asking; MarkChange lets the test check that Save clears blnChanged.
		Module1.strCurrFile = file;
		Module1.MarkChange();
		form.mnuFileSave_Click(null, EventArgs.Empty);
		Assert.False(Module1.blnChanged);

		// New must empty the model, including the County system in slot 1, before the file is
		// reopened.
		form.mnuFileNew_Click(null, EventArgs.Empty);
		Assert.Equal("", Module1.strCurrFile);
		Assert.Null(Module1.varSite[1, 0, 0, 1]);

		// The first recent file entry is the file that was just saved.
		form.mnuLastFile_Click(form.mnuLastFile[0], EventArgs.Empty);
		Assert.Equal(before, Snapshot());
		Assert.Equal(file, Module1.strCurrFile);
		Assert.EndsWith("filestest_save.996", form.Text);
		// The tree must be redrawn from the reopened model: County and Metro under the first root
		// node.
		Assert.Equal(new[] { "County", "Metro" }, form.treeSystems.Nodes[0].Nodes.Cast<TreeNode>().Select(n => n.Text));
	}

	[Fact]
	public void RecentFilesListTheLastOpenedFirst()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		string a = Temp("a.996"), b = Temp("b.996");
		Save(form, a);
		Save(form, b);
		// Reopening a moves it to the top of the list, ahead of b, which was saved later.
		Assert.True(form.OpenMyFile(a));
		Assert.Equal(a, form.mnuLastFile[0].Tag);
		Assert.Equal(b, form.mnuLastFile[1].Tag);
		// Each entry's Text is an accelerator number followed by the path; its Tag holds the bare
		// path.
		Assert.Equal("&2 " + b, form.mnuLastFile[1].Text);
	}

	[Fact]
	public void FavouritesAddAndOpen()
	{
		// Clears the favourites stored in the VB settings store, so favourites left by earlier
		// runs don't show up in the list.
		Interaction.SaveSetting("FreeSCAN", "Settings", "Favorites", "");
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		string a = Temp("fa.996"), b = Temp("fb.996");
		Save(form, a);
		form.mnuFavAdd_Click(null, EventArgs.Empty);
		Save(form, b);
		// b is added twice; the assertion below expects it only once, so adding a duplicate must
		// be ignored.
		form.mnuFavAdd_Click(null, EventArgs.Empty);
		form.mnuFavAdd_Click(null, EventArgs.Empty);
		// Only Available items are counted, so hidden menu entries don't appear in the list.
		Assert.Equal(new[] { a, b }, Enumerable.Range(0, form.mnuFavArray.Count).Select(i => form.mnuFavArray[(short)i]).Where(m => m.Available).Select(m => m.Text));
		Assert.Contains(form.mnuFavArray[1], form.mnuFav.DropDownItems.Cast<ToolStripItem>());

		// Clicking a favourite opens its file and makes it the current file.
		form.mnuFavArray[0].PerformClick();
		Assert.Equal(a, Module1.strCurrFile);
	}

	[Fact]
	public void ExportThenImportAddsTheSystem()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		string file = Temp("export.996");
		// Exports only system 1 (County) to the file.
		Assert.True(form.ExportSystems(file, new[] { 1 }));
		form.mnuImportFreeSCAN_Click(null, EventArgs.Empty);
		// The editor stays disabled while the import form is open, and it is enabled again once
		// that form closes.
		Assert.False(form.Enabled);
		frmImport import = FreeSCAN.My.MyProject.Forms.frmImport;
		Assert.True(import.LoadFile(file));
		// Each list entry shows the system name followed by its type in parentheses.
		Assert.Equal("County (Conventional)", import.lstSystems.Items[0]);
		Assert.Equal(1, import.ImportChecked());
		import.Close();
		Assert.True(form.Enabled);

		// The imported copy lands in the first free slot, 2.
		Assert.Equal("County", Module1.varSite[2, 0, 0, 1]);
		Assert.Equal("2", Module1.RadioSetting[20]);
		// The imported group is given a new ID rather than the exported one, and its channel is
		// found through that new ID.
		Assert.NotEqual(Module1.varSite[1, 1, 0, 10], Module1.varSite[2, 1, 0, 10]);
		Assert.Equal("154.4300", Module1.ChanInfo[Module1.ChanIndex(Module1.varSite[2, 1, 0, 10], 1), 1]);
		// One channel from County and one from its imported copy.
		Assert.Equal(2, Module1.ChanCount());
		Assert.Equal(2, form.treeSystems.Nodes[0].Nodes.Count);
		Assert.True(Module1.blnChanged);
	}

	[Fact]
	public void MemFileGivesItsSystemsAndChannels()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		// The second argument is false for this .mem file and true for the .usd file below; the
		// return value is the number of systems read.
		Assert.Equal(2, form.ImportScannerFile(Data("sample.mem"), false));
		Assert.Equal(new[] { "County Fire", "1", "City Trunk", "2" }, new[] { Module1.varSite[2, 0, 0, 1], Module1.varSite[2, 0, 0, 3], Module1.varSite[3, 0, 0, 1], Module1.varSite[3, 0, 0, 3] });
		string fire = Module1.varSite[2, 1, 0, 10];
		int chan = Module1.ChanIndex(fire, 1);
		// Checks fields 0, 1, 2, 3, 5 and 7 of the first channel of the Fire group.
		Assert.Equal(new[] { "Fire Disp", "154.4300", "FM", "76", "0", "1" }, new[] { 0, 1, 2, 3, 5, 7 }.Select(f => Module1.ChanInfo[chan, f]));
		Assert.Equal("1", Module1.ChanInfo[Module1.ChanIndex(fire, 2), 5]);
		Assert.Equal("3", Module1.varSite[3, 1, 0, 5]);
		// Two trunk frequencies are linked through field 2 to the ID of system 3's site row; only
		// frequency rows 1 to 10 are searched.
		Assert.Equal(2, Enumerable.Range(1, 10).Count(i => Module1.strTrunkFreq[i, 2] == Module1.varSite[3, 1, 0, 10]));
		Assert.Equal("1234", Module1.ChanInfo[Module1.ChanIndex(Module1.varSite[3, 2, 0, 10], 1), 1]);
		// County plus the two imported systems.
		Assert.Equal(3, form.treeSystems.Nodes[0].Nodes.Count);
	}

	[Fact]
	public void UasdFileGivesItsChannelsWithTones()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		Assert.Equal(1, form.ImportScannerFile(Data("sample.usd"), true));
		Assert.Equal("Marine", Module1.varSite[2, 0, 0, 1]);
		string harbor = Module1.varSite[2, 1, 0, 10];
		// Field 3 of a channel is an index into the CTCSS table; here the three channels map to a
		// CTCSS tone, a DCS code and none.
		Assert.Equal(new[] { "CTCSS 100.0", "DCS 023", "NONE" }, Enumerable.Range(1, 3).Select(n => Module1.CTCSS[int.Parse(Module1.ChanInfo[Module1.ChanIndex(harbor, n), 3])]));
		Assert.Equal("156.6500", Module1.ChanInfo[Module1.ChanIndex(harbor, 2), 1]);
	}

	[Fact]
	public void PrintSendsSystemsGroupsAndChannelsToThePrinterChosen()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		PrintDocument doc = form.MakePrintDoc();
		// Collects the printed pages in memory, so no real printer is used and the page count can
		// be read.
		PreviewPrintController printer = new PreviewPrintController();
		doc.PrintController = printer;
		// The print dialog is cancelled, so nothing may print.
		AnswerNextDialog();
		form.PrintFile(doc);
		Assert.Empty(printer.GetPreviewPageInfo());
		// This time the print dialog is accepted, and exactly one page comes out.
		AnswerNextDialog(true);
		form.PrintFile(doc);
		Assert.Single(printer.GetPreviewPageInfo());
		Assert.Contains(form.PrintLines(), l => l.Contains("Dispatch") && l.Contains("154.4300"));
	}

	[Fact]
	public void EmptyFileNameSavesAndOpensNothing()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		Module1.MarkChange();
		// An empty name writes nothing and leaves the model marked as changed.
		Save(form, "");
		Assert.True(Module1.blnChanged);
		Assert.False(form.OpenMyFile(""));
		// Opening "" fails and must leave system 1 in place.
		Assert.Equal("County", Module1.varSite[1, 0, 0, 1]);
	}

	[Fact]
	public void CancelledDialogsChangeNothing()
	{
		frmSystemEditor form = MainFormTests.ShowFormWithSystem();
		string file = Temp("cancel.996");
		// Deleted first, so a file left by an earlier run can't make the test pass.
		File.Delete(file);
		// The dialog is pre-filled with the file name, so only the cancel keeps the file from
		// being written.
		form.ExportFileDlg.FileName = file;
		AnswerNextDialog();
		form.mnuExportAllSys_Click(null, EventArgs.Empty);
		Assert.False(File.Exists(file));

		Module1.MarkChange();
		// With no current file, Save shows a file dialog; cancelling it must leave the model
		// unsaved and the current file empty.
		AnswerNextDialog();
		form.mnuFileSave_Click(null, EventArgs.Empty);
		Assert.True(Module1.blnChanged);
		Assert.Equal("", Module1.strCurrFile);
	}
}

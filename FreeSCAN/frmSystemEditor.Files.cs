/*
 * Moves the editor's data held in Module1 between disk, printer and menus. Clicks that would
 * replace the data go through AskSaveChanges, which may save first, before OpenMyFile, ClearAll or
 * exit run. Saving and exporting share WriteMyFile, which walks the chosen systems' group rows and
 * collects their group IDs so a partial write carries only the channels and trunk frequencies tied
 * to those groups. Rows from ReadMyFile either replace everything (OpenMyFile) or are merged as
 * new systems with clashing IDs renumbered (ImportSystems), while ImportScannerFile builds systems
 * line by line from .mem and UASD text. Recent files and favourites live in the VB settings store
 * and are mirrored into the menus after each change.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	// The file jobs: the .996 file, recent files, favourites, exit, print, export and the imports.
	// A .996 file is text: the line "996", then one line a row, its fields split by tabs, an empty field for none:
	//   R <index> <value>                 a RadioSetting
	//   S <system> <group> <field 0..62>  a row of varSite (group 0: the system)
	//   C <field 0..30>                   a channel (ChanInfo), in their order
	//   F <index> <field 0..5>            a trunk frequency (strTrunkFreq)
	// An export is the same without R lines, holding just its systems with their channels and trunk frequencies.
	internal partial class frmSystemEditor : Form
	{
		/// <summary>
		/// First line of every file written here; ReadMyFile refuses any file whose first line
		/// differs.
		/// </summary>
		const string FileHead = "996";
		/// <summary>
		/// The index is the system type stored in varSite field 3, e.g. "P25S" is 5; the empty
		/// entry makes a blank type give 0, which ImportScannerFile skips like an unknown one.
		/// </summary>
		static readonly string[] MemTypes = { "", "CNV", "MOT", "EDC", "LTR", "P25S", "EDS", "MOT1" };

		/// <summary>
		/// Fills the recent-file and favourite menus from the settings before the base class raises
		/// Load.
		/// </summary>
		protected override void OnLoad(EventArgs e)
		{
			LoadRecentFiles();
			LoadFavorites();
			base.OnLoad(e);
		}

		public void mnuFileNew_Click(object eventSender, EventArgs eventArgs)
		{
			// Stops when the user cancels or a requested save did not clear the changed flag.
			if (!AskSaveChanges())
				return;
			Module1.ClearAll();
			DrawSystemTree();
			SetFormCaption();
		}

		public void NewToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
			mnuFileNew_Click(mnuFileNew, new EventArgs());
		}

		public void mnuFileOpen_Click(object eventSender, EventArgs eventArgs)
		{
			if (AskSaveChanges() && OpenFileDialog1.ShowDialog(this) == DialogResult.OK)
				OpenMyFile(OpenFileDialog1.FileName);
		}

		public void OpenToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
			mnuFileOpen_Click(mnuFileOpen, new EventArgs());
		}

		public void mnuFileSave_Click(object eventSender, EventArgs eventArgs)
		{
			// An untitled document has an empty strCurrFile, so Save falls back to Save As.
			string strFileName = Module1.strCurrFile;
			if (strFileName == "")
				mnuFileSaveas_Click(mnuFileSaveAs, new EventArgs());
			else
				SaveMyFile(ref strFileName);
		}

		public void SaveToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
			mnuFileSave_Click(mnuFileSave, new EventArgs());
		}

		public void mnuFileSaveas_Click(object eventSender, EventArgs eventArgs)
		{
			ProfileFileSaveDlg.FileName = Module1.strCurrFile;
			ProfileFileSaveDlg.ShowDialog(this);
		}

		public void mnuLastFile_Click(object eventSender, EventArgs eventArgs)
		{
			// The full path is kept in the item's Tag by LoadRecentFiles, since the Text carries
			// an "&n " prefix.
			if (AskSaveChanges())
				OpenMyFile(Conversions.ToString(((ToolStripMenuItem)eventSender).Tag));
		}

		public void mnuFavAdd_Click(object eventSender, EventArgs eventArgs)
		{
			// A favourite is a path, so an untitled document cannot be added.
			if (Module1.strCurrFile == "")
			{
				Interaction.MsgBox("Please save the file before adding it to the favorites.");
				return;
			}
			List<string> files = Favorites();
			// Duplicates are caught by exact, case-sensitive string comparison.
			if (!files.Contains(Module1.strCurrFile))
				files.Add(Module1.strCurrFile);
			SaveFavorites(files);
		}

		public void mnuFavArray_Click(object eventSender, EventArgs eventArgs)
		{
			// Favourite items show the bare path as their Text, so it can be opened as it stands.
			if (AskSaveChanges())
				OpenMyFile(((ToolStripMenuItem)eventSender).Text);
		}

		public void mnuFavOrg_Click(object eventSender, EventArgs eventArgs)
		{
			List<string> files = Favorites();
			// A dialog built in code: its only button closes it with OK, while closing the window
			// gives Cancel and leaves the stored list unchanged.
			using (Form dlg = new Form { Text = "Organize Favorites", ClientSize = new Size(460, 260), StartPosition = FormStartPosition.CenterParent, MinimizeBox = false, MaximizeBox = false, ShowInTaskbar = false })
			{
				CheckedListBox lstFav = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true };
				lstFav.Items.AddRange(files.ToArray());
				dlg.Controls.Add(lstFav);
				dlg.Controls.Add(new Button { Text = "Remove Checked", Dock = DockStyle.Bottom, DialogResult = DialogResult.OK });
				// Keeps the unchecked paths in their original order.
				if (dlg.ShowDialog(this) == DialogResult.OK)
					SaveFavorites(files.Where(f => !lstFav.CheckedItems.Contains(f)).ToList());
			}
		}

		public void mnuExitSaveChanges_Click(object eventSender, EventArgs eventArgs)
		{
			// Environment.Exit ends the whole process at once, not just this form.
			if (AskSaveChanges())
				Environment.Exit(0);
		}

		public void mnuFilePrint_Click(object eventSender, EventArgs eventArgs)
		{
			PrintFile(MakePrintDoc());
		}

		// Asks for the printer and copies, then sends the document's pages there.
		internal void PrintFile(PrintDocument doc)
		{
			using (PrintDialog dlg = new PrintDialog { Document = doc })
				if (dlg.ShowDialog(this) == DialogResult.OK)
					doc.Print();
		}

		public void PrintToolStripButton_Click(object eventSender, EventArgs eventArgs)
		{
			mnuFilePrint_Click(mnuFilePrint, new EventArgs());
		}

		public void PrintToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
			mnuFilePrint_Click(mnuFilePrint, new EventArgs());
		}

		public void mnuExportSngSys_Click(object eventSender, EventArgs eventArgs)
		{
			// Field 3 of a system's group-0 row holds its type; blank or 0 means the current slot
			// holds no system.
			if (Conversion.Val(Module1.varSite[Module1.intCurrentSys, 0, 0, 3]) == 0.0)
			{
				Interaction.MsgBox("Please select a valid system before continuing.");
				return;
			}
			ExportFromDialog(new[] { Module1.intCurrentSys });
		}

		public void mnuExportAllSys_Click(object eventSender, EventArgs eventArgs)
		{
			ExportFromDialog(Module1.UsedSystems().ToArray());
		}

		public void mnuImportMEM_Click(object eventSender, EventArgs eventArgs)
		{
			ImportFromDialog("Scanner memory files (*.mem)|*.mem|All files (*.*)|*.*", false);
		}

		public void mnuImportUASD_Click(object eventSender, EventArgs eventArgs)
		{
			ImportFromDialog("UASD files (*.usd)|*.usd|All files (*.*)|*.*", true);
		}

		public void SaveMyFile(ref string strFileName)
		{
			// A failed write or an empty name leaves the current file name and the changed flag as
			// they were.
			if (string.IsNullOrEmpty(strFileName) || !WriteMyFile(strFileName, Module1.UsedSystems(), true))
				return;
			Module1.strCurrFile = strFileName;
			Module1.blnChanged = false;
			AddRecentFile(strFileName);
			SetFormCaption();
			string text = "Saved " + strFileName;
			DispStat(ref text);
		}

		// Reads a .996 file into Module1 in place of the open one.
		public bool OpenMyFile(string strFileName)
		{
			List<string[]> rows = ReadMyFile(strFileName);
			if (rows == null)
				return false;
			// Cleared only after the file proved readable, so a missing or foreign file leaves the
			// open data intact.
			Module1.ClearAll();
			// Channels take consecutive slots from 1 in file order, whatever slots they had when
			// saved.
			int chan = 0;
			foreach (string[] row in rows)
			{
				// Rows of any other kind, such as blank lines, are skipped.
				switch (row[0])
				{
					case "R":
						Module1.RadioSetting[Conversions.ToInteger(row[1])] = Field(row, 2);
						break;
					case "S":
						for (int f = 0; f <= Module1.MaxField; f++)
							Module1.varSite[Conversions.ToInteger(row[1]), Conversions.ToInteger(row[2]), 0, f] = Field(row, 3 + f);
						break;
					case "C":
						chan++;
						for (int f = 0; f <= 30; f++)
							Module1.ChanInfo[chan, f] = Field(row, 1 + f);
						break;
					case "F":
						for (int f = 0; f <= 5; f++)
							Module1.strTrunkFreq[Conversions.ToInteger(row[1]), f] = Field(row, 2 + f);
						break;
				}
			}
			Module1.strCurrFile = strFileName;
			AddRecentFile(strFileName);
			DrawSystemTree();
			SetFormCaption();
			return true;
		}

		// The rows of a .996 file, or null when there is none or it is no such file.
		internal static List<string[]> ReadMyFile(string strFileName)
		{
			if (string.IsNullOrEmpty(strFileName))
				return null;
			if (!File.Exists(strFileName))
			{
				Interaction.MsgBox("File not found: " + strFileName, MsgBoxStyle.Exclamation);
				return null;
			}
			string[] lines = File.ReadAllLines(strFileName);
			if (lines.Length == 0 || lines[0] != FileHead)
			{
				Interaction.MsgBox(strFileName + " is not a scanner file.", MsgBoxStyle.Exclamation);
				return null;
			}
			// Each row keeps its kind letter at index 0; empty fields stay empty strings until
			// Field turns them into null.
			return lines.Skip(1).Select(l => l.Split('\t')).ToList();
		}

		/// <summary>
		/// Maps both a missing trailing field and an empty one to null, so a null that was written
		/// survives a round trip; e.g. for {"R","5",""} index 2 and index 3 both give null.
		/// </summary>
		static string Field(string[] row, int i) => i < row.Length && row[i] != "" ? row[i] : null;


		// Writes the systems with their groups, sites, channels and trunk frequencies; blnAll adds the settings and every channel and frequency.
		static bool WriteMyFile(string strFileName, IEnumerable<int> systems, bool blnAll)
		{
			// IDs of the written groups (field 10 of rows g > 0), used to pick the channels (field
			// 10) and trunk frequencies (field 2) that belong with them.
			var ids = new HashSet<string>();
			var text = new StringBuilder(FileHead + "\r\n");
			// The blnAll test sits in the loop condition, so an export writes no settings.
			for (int i = 0; blnAll && i < Module1.RadioSetting.Length; i++)
				if (Module1.RadioSetting[i] != null)
					Line(text, "R", new[] { i.ToString(), Module1.RadioSetting[i] });
			foreach (int s in systems)
			{
				for (int g = 0; g <= Module1.MaxGroup; g++)
				{
					string[] row = Enumerable.Range(0, Module1.MaxField + 1).Select(f => Module1.varSite[s, g, 0, f]).ToArray();
					// Blank group slots are left out; on reading, those slots keep whatever
					// ClearAll left.
					if (row.All(string.IsNullOrEmpty))
						continue;
					if (g > 0 && !string.IsNullOrEmpty(row[10]))
						ids.Add(row[10]);
					Line(text, "S", new[] { s.ToString(), g.ToString() }.Concat(row));
				}
			}
			int count = Module1.ChanCount();
			for (int i = 1; i <= count; i++)
				if (blnAll || ids.Contains(Module1.ChanInfo[i, 10]))
					Line(text, "C", Enumerable.Range(0, 31).Select(f => Module1.ChanInfo[i, f]));
			for (int i = 1; i <= Module1.MaxTrunkFreq; i++)
				if (!string.IsNullOrEmpty(Module1.strTrunkFreq[i, 2]) && (blnAll || ids.Contains(Module1.strTrunkFreq[i, 2])))
					Line(text, "F", new[] { i.ToString() }.Concat(Enumerable.Range(0, 6).Select(f => Module1.strTrunkFreq[i, f])));
			// Only I/O and access errors become a message and false; any other exception
			// propagates to the caller.
			try
			{
				File.WriteAllText(strFileName, text.ToString());
				return true;
			}
			catch (Exception ex) when (ex is IOException || ex is UnauthorizedAccessException)
			{
				Interaction.MsgBox("Could not write " + strFileName + ": " + ex.Message, MsgBoxStyle.Exclamation);
				return false;
			}
		}

		static void Line(StringBuilder text, string strKind, IEnumerable<string> fields)
		{
			text.Append(strKind);
			foreach (string field in fields)
				text.Append('\t').Append((field ?? "").Replace('\t', ' ').Replace('\r', ' ').Replace('\n', ' '));
			text.Append("\r\n");
		}

		// False when the user cancels; a changed file is saved first when the user says so.
		bool AskSaveChanges()
		{
			if (!Module1.blnChanged)
				return true;
			MsgBoxResult answer = Interaction.MsgBox("The file has changed. Save the changes?", MsgBoxStyle.YesNoCancel | MsgBoxStyle.Question);
			if (answer == MsgBoxResult.Yes)
				mnuFileSave_Click(mnuFileSave, new EventArgs());
			// No and Cancel need no save; after Yes the answer counts only if the save cleared
			// blnChanged, so a failed write or unfinished Save As keeps the current data open.
			return answer == MsgBoxResult.No || (answer == MsgBoxResult.Yes && !Module1.blnChanged);
		}

		// The last opened files, newest first, kept in the settings LastFile0..3.
		static List<string> RecentFiles() => Enumerable.Range(0, 4).Select(i => Interaction.GetSetting("FreeSCAN", "Settings", "LastFile" + i, "")).Where(f => f != "").ToList();

		/// <summary>
		/// Moves or adds the path to the front and keeps four; e.g. A,B,C,D then opening C gives
		/// C,A,B,D, while opening E gives E,A,B,C. Unused slots are written empty so stale names
		/// disappear.
		/// </summary>
		void AddRecentFile(string strFileName)
		{
			List<string> files = RecentFiles();
			files.Remove(strFileName);
			files.Insert(0, strFileName);
			for (int i = 0; i <= 3; i++)
				Interaction.SaveSetting("FreeSCAN", "Settings", "LastFile" + i, i < files.Count ? files[i] : "");
			LoadRecentFiles();
		}

		void LoadRecentFiles()
		{
			List<string> files = RecentFiles();
			for (short i = 0; i <= 3; i++)
			{
				// Slots beyond the stored count are hidden rather than removed.
				mnuLastFile[i].Visible = i < files.Count;
				mnuLastFile[i].Tag = i < files.Count ? files[i] : null;
				// The & makes the digit an access key, e.g. "&1 C:\x.996" is shown with an
				// underlined 1.
				mnuLastFile[i].Text = i < files.Count ? "&" + (i + 1) + " " + files[i] : "";
			}
		}

		// The favourite files, kept in the setting Favorites split by "|"; mnuFavArray grows to hold them.
		static List<string> Favorites() => Strings.Split(Interaction.GetSetting("FreeSCAN", "Settings", "Favorites", ""), "|").Where(f => f != "").ToList();

		void SaveFavorites(List<string> files)
		{
			// Reloading right after saving keeps the menu in step with the stored list.
			Interaction.SaveSetting("FreeSCAN", "Settings", "Favorites", string.Join("|", files));
			LoadFavorites();
		}

		void LoadFavorites()
		{
			List<string> files = Favorites();
			// Creates items only for indices mnuFavArray does not hold yet, so the array grows to
			// the largest count seen and shorter lists hide the surplus in the loop below.
			for (short i = (short)mnuFavArray.Count; i < files.Count; i++)
			{
				ToolStripMenuItem item = new ToolStripMenuItem();
				mnuFav.DropDownItems.Add(item);
				mnuFavArray.SetIndex(item, i);
			}
			for (short i = 0; i < mnuFavArray.Count; i++)
			{
				mnuFavArray[i].Visible = i < files.Count;
				mnuFavArray[i].Text = i < files.Count ? files[i] : "";
			}
			mnuFavSep.Visible = files.Count > 0;
		}

		// The open file's systems, groups and channels as lines of text.
		internal List<string> PrintLines()
		{
			// Opens with the file name, or "(untitled)", and a blank line.
			List<string> lines = new List<string> { Module1.strCurrFile == "" ? "(untitled)" : Module1.strCurrFile, "" };
			int count = Module1.ChanCount();
			foreach (int s in Module1.UsedSystems())
			{
				// Type 1 marks a conventional system; only those print the modulation and tone
				// columns.
				bool conv = Conversion.Val(Module1.varSite[s, 0, 0, 3]) == 1.0;
				lines.Add(Module1.varSite[s, 0, 0, 1] + " (" + Module1.SysTypes[(int)Conversion.Val(Module1.varSite[s, 0, 0, 3])] + ")");
				for (int g = 1; g <= Module1.MaxGroup; g++)
				{
					// Groups without an ID are empty slots.
					string id = Module1.varSite[s, g, 0, 10];
					if (string.IsNullOrEmpty(id))
						continue;
					// Field 5 of "3" marks a site, as AddGroup writes for TRSDATA lines.
					lines.Add("    " + Module1.varSite[s, g, 0, 1] + (Module1.varSite[s, g, 0, 5] == "3" ? " (site)" : ""));
					for (int i = 1; i <= count; i++)
						if (Module1.ChanInfo[i, 10] == id)
							lines.Add(string.Format("        {0,-18}{1,-12}{2,-6}{3}", Module1.ChanInfo[i, 0], Module1.ChanInfo[i, 1], conv ? Module1.ChanInfo[i, 2] : "", conv ? Module1.CTCSS[(int)Conversion.Val(Module1.ChanInfo[i, 3])] : ""));
				}
			}
			return lines;
		}

		internal PrintDocument MakePrintDoc()
		{
			PrintDocument doc = new PrintDocument { DocumentName = Module1.strCurrFile };
			// Shared by both handlers; BeginPrint rebuilds them so each print run starts at the
			// first line with current data.
			List<string> lines = null;
			int next = 0;
			doc.BeginPrint += (s, e) => { lines = PrintLines(); next = 0; };
			doc.PrintPage += (s, e) =>
			{
				using (Font font = new Font(FontFamily.GenericMonospace, 9f))
				{
					float y = e.MarginBounds.Top;
					float height = font.GetHeight(e.Graphics);
					// Lines are drawn while a whole line height still fits above the bottom
					// margin; e.g. top 900, bottom 1000, height 15 lets y run 900 to 975, six
					// lines.
					for (; next < lines.Count && y + height <= e.MarginBounds.Bottom; y += height)
						e.Graphics.DrawString(lines[next++], font, Brushes.Black, e.MarginBounds.Left, y);
				}
				// Another page is requested while lines remain; next carries the position into the
				// following PrintPage call.
				e.HasMorePages = next < lines.Count;
			};
			return doc;
		}

		void ExportFromDialog(int[] systems)
		{
			// Set to true before the dialog so that export runs only when blnUserCancel is false
			// once the dialog closes.
			blnUserCancel = true;
			// An export is the same format as a save, so it shares the save dialog's filter and
			// the .996 extension.
			ExportFileDlg.Filter = ProfileFileSaveDlg.Filter;
			ExportFileDlg.DefaultExt = "996";
			ExportFileDlg.ShowDialog(this);
			if (!blnUserCancel)
				ExportSystems(ExportFileDlg.FileName, systems);
		}

		internal bool ExportSystems(string strFileName, int[] systems)
		{
			if (string.IsNullOrEmpty(strFileName) || !WriteMyFile(strFileName, systems, false))
				return false;
			string text = systems.Length + " system(s) exported to " + strFileName;
			DispStat(ref text);
			return true;
		}

		// Adds the chosen systems of a file's rows as new systems, with new IDs where the open file holds them already; the number added.
		internal int ImportSystems(List<string[]> rows, ICollection<int> systems)
		{
			// Every ID in use: system IDs from field 23 of row 0 and group IDs from field 10 of
			// the other rows.
			HashSet<string> used = new HashSet<string>();
			for (int s = 1; s <= Module1.MaxSys; s++)
				for (int g = 0; g <= Module1.MaxGroup; g++)
					used.Add(Module1.varSite[s, g, 0, g == 0 ? 23 : 10] ?? "");
			// sysMap maps a file's system number to its new slot; ids maps a file's ID to the ID
			// it gets here.
			Dictionary<int, int> sysMap = new Dictionary<int, int>();
			Dictionary<string, string> ids = new Dictionary<string, string>();
			// A system gets its free slot at its first S row, so all its later group rows land in
			// the same slot.
			foreach (string[] row in rows.Where(r => r[0] == "S" && systems.Contains(Conversions.ToInteger(r[1]))))
			{
				int g = Conversions.ToInteger(row[2]);
				if (!sysMap.TryGetValue(Conversions.ToInteger(row[1]), out int s))
				{
					if ((s = Module1.FreeSys()) == 0)
					{
						Interaction.MsgBox("CRITICAL ERROR: " + Conversions.ToString(Module1.MaxSys) + " system limit reached. No more systems can be created.");
						// Stops at the first system that finds no slot; channels and frequencies
						// of systems already placed are still imported.
						break;
					}
					sysMap[Conversions.ToInteger(row[1])] = s;
				}
				for (int f = 0; f <= Module1.MaxField; f++)
					Module1.varSite[s, g, 0, f] = Field(row, 3 + f);
				string id = Module1.varSite[s, g, 0, g == 0 ? 23 : 10];
				if (string.IsNullOrEmpty(id))
					continue;
				// A clashing ID gets a new one from CreateGroupID, and used grows so later rows
				// also avoid it; e.g. group "X" already open becomes a fresh ID that every C row
				// with "X" in field 11 follows.
				ids[id] = used.Contains(id) ? Module1.CreateGroupID() : id;
				used.Add(Module1.varSite[s, g, 0, g == 0 ? 23 : 10] = ids[id]);
			}
			// Field 11 of a C row is ChanInfo field 10, shifted by the kind column; a null ID
			// becomes "" because Dictionary.ContainsKey throws on null.
			foreach (string[] row in rows.Where(r => r[0] == "C" && ids.ContainsKey(Field(r, 11) ?? "")))
			{
				string id = ids[row[11]];
				// A negative slot ends all channel import.
				int chan = Module1.InsertChan(ref id, true);
				if (chan < 0)
					break;
				for (int f = 0; f <= 30; f++)
					Module1.ChanInfo[chan, f] = Field(row, 1 + f);
				// Field 10 is reset after the copy, which had written the file's old group ID.
				Module1.ChanInfo[chan, 10] = id;
			}
			foreach (string[] row in rows.Where(r => r[0] == "F" && ids.ContainsKey(Field(r, 4) ?? "")))
			{
				string id = ids[row[4]];
				int i = Module1.InsertTrunkFreq(ref id);
				if (i < 0)
					break;
				for (int f = 0; f <= 5; f++)
					Module1.strTrunkFreq[i, f] = f == 2 ? id : Field(row, 2 + f);
			}
			// RadioSetting 20 rises by the number of systems added, as ImportScannerFile raises it
			// by one per system.
			Module1.RadioSetting[20] = Conversions.ToString(Conversion.Val(Module1.RadioSetting[20]) + sysMap.Count);
			if (sysMap.Count > 0)
			{
				Module1.MarkChange();
				DrawSystemTree();
			}
			return sysMap.Count;
		}

		void ImportFromDialog(string strFilter, bool blnUASD)
		{
			using (OpenFileDialog dlg = new OpenFileDialog { Filter = strFilter })
			{
				if (dlg.ShowDialog(this) == DialogResult.OK)
					ImportScannerFile(dlg.FileName, blnUASD);
			}
		}

		// A scanner memory file (.mem): comma-separated lines, read in order, others skipped:
		//   SYSDATA,<type CNV|MOT|EDC|LTR|P25S|EDS|MOT1>,<name>,<quick key>,<lockout 0/1>   a new system
		//   TRSDATA,<site name>,<frequency>,...                                               a site of the trunked system
		//   GROUPDATA,<name>,<quick key>,<lockout>                                            a group of the system
		//   CHN,<name>,<frequency or talkgroup ID>,<modulation>,<tone code>,<lockout>,<priority>  a channel of the group
		// A UASD file (conventional systems): SYSTEM,<name> / GROUP,<name> /
		//   CHANNEL,<name>,<frequency>,<modulation>,<tone: NONE, SEARCH, C<CTCSS in tenths of Hz>, D<DCS code>>
		internal int ImportScannerFile(string strFileName, bool blnUASD)
		{
			int s = 0, g = 0, count = 0;
			foreach (string line in File.ReadAllLines(strFileName))
			{
				// Seven padding commas guarantee at least eight trimmed parts, so p[1] to p[7]
				// exist even on short or blank lines.
				string[] p = Strings.Split(line + ",,,,,,,", ",").Select(Strings.Trim).ToArray();
				string kind = Strings.UCase(p[0]);
				if (blnUASD)
				{
					if (kind == "CHANNEL")
					{
						string tone = Strings.UCase(p[4]);
						// UASD lines are rewritten as the .mem line of the same kind so one switch
						// serves both; channels get lockout and priority 0 and the tone converted
						// by USDToneLookUp.
						p = new[] { "CHN", p[1], p[2], p[3], Conversions.ToString(USDToneLookUp(ref tone)), "0", "0" };
					}
					else if (kind == "SYSTEM")
						p = new[] { "SYSDATA", "CNV", p[1], "", "0" };
					else if (kind == "GROUP")
						p = new[] { "GROUPDATA", p[1], "", "0" };
					// Other UASD lines keep their own first field and are ignored unless it
					// matches a case below exactly.
					kind = p[0];
				}
				string id;
				switch (kind)
				{
					case "SYSDATA":
						// E.g. "p25s" becomes P25S, index 5; an unknown or blank type gives -1 or
						// 0, so s and g are 0 and the system's groups and channels are skipped.
						int type = Array.IndexOf(MemTypes, Strings.UCase(p[1]));
						g = 0;
						s = type > 0 ? Module1.FreeSys() : 0;
						if (s == 0)
							break;
						Module1.varSite[s, 0, 0, 1] = Module1.MakeItKosher(ref p[2]);
						Module1.varSite[s, 0, 0, 2] = Bit(p[4]);
						Module1.varSite[s, 0, 0, 3] = Conversions.ToString(type);
						Module1.varSite[s, 0, 0, 4] = p[3];
						// The system ID sits in field 23 of row 0, the field ImportSystems checks
						// for clashes.
						Module1.varSite[s, 0, 0, 23] = Module1.CreateGroupID();
						Module1.RadioSetting[20] = Conversions.ToString(Conversion.Val(Module1.RadioSetting[20]) + 1.0);
						count++;
						break;
					case "TRSDATA":
						// Sites are added only to trunked systems; a conventional system (type 1)
						// or no current system skips the line.
						int site = s == 0 || Module1.varSite[s, 0, 0, 3] == "1" ? 0 : AddGroup(s, p[1], "3");
						if (site == 0)
							break;
						id = Module1.varSite[s, site, 0, 10];
						// Each later field with a positive value becomes a frequency of the site's
						// group ID, written with four decimals; zero or blank fields are skipped.
						foreach (string freq in p.Skip(2).Where(f => Conversion.Val(f) > 0.0))
						{
							int i = Module1.InsertTrunkFreq(ref id);
							if (i > 0)
								Module1.strTrunkFreq[i, 0] = Freq(freq);
						}
						break;
					case "GROUPDATA":
						// Conventional systems get group kind 1, trunked ones kind 2; a full
						// system gives 0, which drops the group's channels.
						g = s == 0 ? 0 : AddGroup(s, p[1], Module1.varSite[s, 0, 0, 3] == "1" ? "1" : "2");
						if (g == 0)
							break;
						Module1.varSite[s, g, 0, 2] = p[2];
						Module1.varSite[s, g, 0, 3] = Bit(p[3]);
						break;
					case "CHN":
						// A channel needs a current group; before any group, after a failed one or
						// after a new SYSDATA line it is skipped.
						if (g == 0)
							break;
						id = Module1.varSite[s, g, 0, 10];
						bool conv = Module1.varSite[s, 0, 0, 3] == "1";
						int chan = Module1.InsertChan(ref id, conv);
						if (chan < 0)
							break;
						Module1.ChanInfo[chan, 0] = Module1.MakeItKosher(ref p[1]);
						// Conventional channels hold a frequency, e.g. 154.43 becomes 154.4300;
						// trunked ones keep the talkgroup text as it is.
						Module1.ChanInfo[chan, 1] = conv ? Freq(p[2]) : p[2];
						Module1.ChanInfo[chan, 2] = p[3] == "" ? "AUTO" : Strings.UCase(p[3]);
						Module1.ChanInfo[chan, 3] = Conversions.ToString(Conversion.Val(p[4]));
						Module1.ChanInfo[chan, 5] = Bit(p[5]);
						Module1.ChanInfo[chan, 7] = Bit(p[6]);
						break;
				}
			}
			if (count > 0)
			{
				Module1.MarkChange();
				DrawSystemTree();
			}
			string text = count + " system(s) imported from " + strFileName;
			DispStat(ref text);
			return count;
		}

		/// <summary>
		/// Any nonzero leading number gives "1"; blank or non-numeric text gives "0".
		/// </summary>
		static string Bit(string strValue) => Conversion.Val(strValue) != 0.0 ? "1" : "0";

		/// <summary>
		/// Invariant culture keeps the dot as separator; e.g. "851.0125" stays "851.0125" and "abc"
		/// gives "0.0000".
		/// </summary>
		static string Freq(string strValue) => Conversion.Val(strValue).ToString("0.0000", CultureInfo.InvariantCulture);

		// A new group or site of the system in its first free slot (0 when all are used).
		static int AddGroup(int intSys, string strName, string strKind)
		{
			for (int g = 1; g <= Module1.MaxGroup; g++)
			{
				// A slot counts as used when it has a group ID in field 10.
				if (!string.IsNullOrEmpty(Module1.varSite[intSys, g, 0, 10]))
					continue;
				Module1.varSite[intSys, g, 0, 1] = Module1.MakeItKosher(ref strName);
				// Field 3 starts at 0; GROUPDATA then sets it from its lockout value.
				Module1.varSite[intSys, g, 0, 3] = "0";
				Module1.varSite[intSys, g, 0, 5] = strKind;
				Module1.varSite[intSys, g, 0, 10] = Module1.CreateGroupID();
				return g;
			}
			return 0;
		}
	}
}

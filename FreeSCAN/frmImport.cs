using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	// Imports the chosen systems of a .996 or exported file into the open file.
	internal class frmImport : Form
	{
		internal Label lblFile;
		internal CheckedListBox lstSystems;
		internal Button cmdBrowse;
		internal Button cmdImport;
		internal Button cmdCancel;
		internal OpenFileDialog OpenFileDialog1;
		List<string[]> rows;
		List<int> sysNums = new List<int>();

		public frmImport()
		{
			lblFile = new Label { Text = "Open a file to list its systems.", Dock = DockStyle.Top, Height = 24, AutoEllipsis = true };
			lstSystems = new CheckedListBox { Dock = DockStyle.Fill, CheckOnClick = true, IntegralHeight = false };
			FlowLayoutPanel buttons = new FlowLayoutPanel { Dock = DockStyle.Bottom, Height = 34, FlowDirection = FlowDirection.RightToLeft };
			cmdCancel = new Button { Text = "Cancel" };
			cmdImport = new Button { Text = "Import", Enabled = false };
			cmdBrowse = new Button { Text = "Open File...", Width = 90 };
			buttons.Controls.AddRange(new Control[] { cmdCancel, cmdImport, cmdBrowse });
			Controls.AddRange(new Control[] { lstSystems, lblFile, buttons });
			OpenFileDialog1 = new OpenFileDialog { Filter = "Scanner files (*.996)|*.996|All files (*.*)|*.*" };
			cmdBrowse.Click += cmdBrowse_Click;
			cmdImport.Click += cmdImport_Click;
			cmdCancel.Click += (s, e) => Close();
			FormClosed += frmImport_FormClosed;
			Text = "Import Systems";
			ClientSize = new Size(420, 340);
			StartPosition = FormStartPosition.CenterScreen;
			ShowInTaskbar = false;
		}

		private void cmdBrowse_Click(object sender, EventArgs e)
		{
			if (OpenFileDialog1.ShowDialog(this) == DialogResult.OK)
				LoadFile(OpenFileDialog1.FileName);
		}

		// Lists the systems of a file, all checked.
		public bool LoadFile(string strFileName)
		{
			rows = frmSystemEditor.ReadMyFile(strFileName);
			lstSystems.Items.Clear();
			sysNums.Clear();
			lblFile.Text = rows == null ? "" : strFileName;
			cmdImport.Enabled = rows != null;
			if (rows == null)
				return false;
			foreach (string[] row in rows.Where(r => r[0] == "S" && r.Length > 6 && r[2] == "0"))
			{
				sysNums.Add(Conversions.ToInteger(row[1]));
				lstSystems.Items.Add(row[4] + " (" + Module1.SysTypes[(int)Conversion.Val(row[6]) % Module1.SysTypes.Length] + ")", true);
			}
			return true;
		}

		// Imports the checked systems into the open file; the number imported.
		public int ImportChecked()
		{
			List<int> chosen = lstSystems.CheckedIndices.Cast<int>().Select(i => sysNums[i]).ToList();
			return rows == null || chosen.Count == 0 ? 0 : My.MyProject.Forms.frmSystemEditor.ImportSystems(rows, chosen);
		}

		private void cmdImport_Click(object sender, EventArgs e)
		{
			string text = ImportChecked() + " system(s) imported.";
			My.MyProject.Forms.frmSystemEditor.DispStat(ref text);
			Close();
		}

		private void frmImport_FormClosed(object sender, FormClosedEventArgs e)
		{
			My.MyProject.Forms.frmSystemEditor.Enabled = true;
			My.MyProject.Forms.frmSystemEditor.Activate();
		}
	}
}

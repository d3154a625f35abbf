using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	internal partial class lblSiteNote : Form
	{
		public void mnuFileNew_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void NewToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuFileOpen_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void OpenToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuFileSave_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void SaveToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuFileSaveas_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuLastFile_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuFavAdd_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuFavArray_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuFavOrg_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuExitSaveChanges_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuFilePrint_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void PrintToolStripButton_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void PrintToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuExportSngSys_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuExportAllSys_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuImportMEM_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuImportUASD_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void SaveMyFile(ref string strFileName)
		{
		}
	}
}

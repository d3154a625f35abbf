using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	internal partial class lblSiteNote : Form
	{
		public void mnuToolsControl_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void UploadScannerToolStripButton4_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void DownloadScannerToolStripButton5_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void ControlScannerToolStripButton6_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdConvGrab_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdEZGrabTGID_Click(object eventSender, EventArgs eventArgs)
		{
		}
	}
}

using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	internal partial class lblSiteNote : Form
	{
		public void NewSystemToolStripMenuItem_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void NewSysToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void NewSiteToolStripMenuItem_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void NewSiteToolStripButton2_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void NewGroupToolStripMenuItem_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void NewGroupToolStripButton3_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuDeleteSystem_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdDeleteConvChan_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdDelTGID_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void DeleteChannelToolStripMenuItem_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdNewConvChannel_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdNewTGID_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void InsertChannelToolStripMenuItem_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdConvChanMoveUp_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdConvChannelMoveDown_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuCutChannel_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuCopyChannel_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void CutToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void CopyToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void PasteToolStripButton1_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuCreateNewSystem_Click()
		{
		}

		public void CreateNewSite()
		{
		}

		public void mnuCreateGroup_Click()
		{
		}

		private void treeSystems_DragEnter(object sender, DragEventArgs e)
		{
		}

		public void SortIt(ref string strField, ref string strDirection)
		{
		}
	}
}

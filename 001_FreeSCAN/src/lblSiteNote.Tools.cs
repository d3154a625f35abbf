using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	internal partial class lblSiteNote : Form
	{
		public void mnuFind_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuFindDupGlobal_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuFindDupGlobalTGID_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuEditFreqFill_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuEditSysQK_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdFreegQK_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuToolsAutoOpt_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuHighlightTrunkSys_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void PreferencesToolStripMenuItem_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuAbout_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuAboutDonate_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuHelpOnline_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuCheckUpdate_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void FindDupe(ref string strScope, ref string strKind)
		{
		}
	}
}

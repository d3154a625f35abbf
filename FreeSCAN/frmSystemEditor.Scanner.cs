using System;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.IO.Ports;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	internal partial class frmSystemEditor : Form
	{
		public void mnuToolsControl_Click(object eventSender, EventArgs eventArgs)
		{
			if (Module1.blnRmtCtlMode)
			{
				frmRemote.Current?.Activate();
				return;
			}
			Module1.blnRmtCtlMode = true;
			new frmRemote().Show();
		}

		public void UploadScannerToolStripButton4_Click(object eventSender, EventArgs eventArgs)
		{
			mnuToolsUL_Click(mnuToolsUL, new EventArgs());
		}

		public void DownloadScannerToolStripButton5_Click(object eventSender, EventArgs eventArgs)
		{
			mnuToolsDL_Click(mnuToolsDL, new EventArgs());
		}

		public void ControlScannerToolStripButton6_Click(object eventSender, EventArgs eventArgs)
		{
			mnuToolsControl_Click(mnuToolsControl, new EventArgs());
		}

		// Adds the frequency the scanner shows now to the group's channels.
		public void cmdConvGrab_Click(object eventSender, EventArgs eventArgs)
		{
			string[] glg = ScannerFreq();
			if (glg != null)
				GrabInto(ScannerLink.FromScanFreq(glg[1]), glg[6], glg[2], true);
		}

		// Adds the frequency the scanner shows now to the site's frequencies.
		public void cmdEZGrabTrunk_Click(object eventSender, EventArgs eventArgs)
		{
			string[] glg = ScannerFreq();
			if (glg == null)
				return;
			string site = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
			int i = Module1.InsertTrunkFreq(ref site);
			string text = "Grab: no room for another frequency.";
			if (i > 0)
			{
				text = "Grabbed " + (Module1.strTrunkFreq[i, 0] = ScannerLink.FromScanFreq(glg[1]));
				string strSection = "TrunkFreq";
				LoadData(ref strSection);
				Module1.MarkChange();
			}
			DispStat(ref text);
		}

		// The scanner's GLG answer when it shows a frequency, or null once the user is told why not.
		string[] ScannerFreq()
		{
			string[] glg = ScannerReception();
			if (glg != null && glg[1] == "")
			{
				string text = "Grab: the scanner shows no frequency.";
				DispStat(ref text);
				return null;
			}
			return glg;
		}

		// Adds the talkgroup the scanner shows now to the group's talkgroups.
		public void cmdEZGrabTGID_Click(object eventSender, EventArgs eventArgs)
		{
			string[] glg = ScannerReception();
			if (glg == null)
				return;
			if (glg[3] == "")
			{
				string text = "Grab: the scanner shows no talkgroup.";
				DispStat(ref text);
				return;
			}
			GrabInto(glg[3], glg[6], "", false);
		}

		void GrabInto(string strValue, string strName, string strMod, bool blnConv)
		{
			string group = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
			int chan = string.IsNullOrEmpty(group) ? -1 : Module1.InsertChan(ref group, blnConv);
			string text = chan < 0 ? "Grab: select a group with room for a channel." : "Grabbed " + strValue;
			if (chan > 0)
			{
				Module1.ChanInfo[chan, 0] = strName;
				Module1.ChanInfo[chan, 1] = strValue;
				if (strMod != "")
					Module1.ChanInfo[chan, 2] = strMod;
				if (blnConv)
					LoadConvChanGrid();
				else
					LoadTrunkChanGrid();
				Module1.MarkChange();
			}
			DispStat(ref text);
		}

		// The scanner's GLG answer (through the remote control window's port while it is connected), or null after an error.
		string[] ScannerReception()
		{
			try
			{
				if (frmRemote.Current != null && frmRemote.Current.Link != null)
					return frmRemote.Current.Link.Send("GLG");
				using (ScannerLink link = new ScannerLink(null))
					return link.Send("GLG");
			}
			catch (Exception ex)
			{
				string text = "Grab: " + ex.Message;
				DispStat(ref text);
				return null;
			}
		}
	}
}

/*
 * Counts systems, sites, groups, channels, talkgroups and trunk frequencies and shows them on one
 * label filled by MakeStats. It first maps every used group ID to its kind from column 5. It then
 * classifies each channel and trunk frequency by looking up the group ID that the channel or
 * frequency points to.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;

namespace FreeSCAN
{
	// Counts of what the open file holds.
	internal class frmStats : Form
	{
		public Label lblStats = new Label { Dock = DockStyle.Fill, Padding = new Padding(8) };

		public frmStats()
		{
			Text = "Statistics";
			FormBorderStyle = FormBorderStyle.FixedToolWindow;
			ClientSize = new Size(240, 130);
			Controls.Add(lblStats);
		}

		public void MakeStats()
		{
			int systems = 0, sites = 0, groups = 0, channels = 0, talkgroups = 0, freqs = 0;
			var kinds = new Dictionary<string, string>();
			foreach (int s in Module1.UsedSystems())
			{
				systems++;
				for (int g = 1; g <= Module1.MaxGroup; g++)
				{
					string id = Module1.varSite[s, g, 0, 10];
					if (string.IsNullOrEmpty(id))
						continue;
					// Kind "3" is a site and any other kind counts as a group.
					kinds[id] = Module1.varSite[s, g, 0, 5];
					if (kinds[id] == "3")
						sites++;
					else
						groups++;
				}
			}
			int count = Module1.ChanCount();
			for (int i = 1; i <= count; i++)
			{
				// Kind "1" counts as a channel and kind "2" as a talkgroup. Any other kind counts
				// as neither.
				kinds.TryGetValue(Module1.ChanInfo[i, 10], out string kind);
				if (kind == "1")
					channels++;
				else if (kind == "2")
					talkgroups++;
			}
			for (int i = 1; i <= Module1.MaxTrunkFreq; i++)
			{
				// Only trunk frequencies whose group is a site are counted, and an empty group ID
				// is skipped before the lookup.
				if (!string.IsNullOrEmpty(Module1.strTrunkFreq[i, 2]) && kinds.TryGetValue(Module1.strTrunkFreq[i, 2], out string kind) && kind == "3")
					freqs++;
			}
			lblStats.Text = "Systems: " + systems + "\nSites: " + sites + "\nGroups: " + groups + "\nChannels: " + channels + "\nTalkgroups: " + talkgroups + "\nFrequencies: " + freqs;
		}
	}
}

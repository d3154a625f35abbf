using System;
using System.Collections.Generic;
using System.Linq;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	// The program's data model: every system, site, group, channel, talkgroup and trunk frequency of the open file.
	//
	// varSite[system 1..700, group 0..277, 0, field 0..62]; group 0 holds the system itself.
	//   system fields: 1 name, 2 lockout, 3 type (0 none, 1 conventional, 2.. trunked: see SysTypes), 4 quick key,
	//     6 hold time, 7 delay time, 8 startup key, 9 GPS enabled, 11 ID search (1) / ID scan (0), 12 state,
	//     13 emergency alert type, 14 EDACS ID format AFS (1) / decimal (0), 15 emergency alert level, 16 fleet map,
	//     17 custom fleet map, 18 latitude, 19 longitude, 20 range, 21 Motorola end code, 22 Motorola status bit,
	//     23 system ID (CreateGroupID), 24 record, 25 I-Call, 26 Motorola digital end code, 27 quick-key group
	//     lockouts ("0"/"1" for keys 1..10), 28 number tag, 29 AGC analog, 30 AGC digital, 31 P25 wait,
	//     32 protect, 33 P25 NAC search, 51 alert colour, 52 alert pattern, 54 priority scan.
	//   group/site fields: 1 name, 2 quick key, 3 lockout, 4 modulation, 5 kind (1 conventional group, 2 talkgroup
	//     group, 3 trunk site), 6 attenuation, 7 hold time, 8 startup key, 9 GPS enabled, 10 group ID, 12 state,
	//     13 site type, 14 control channel only, 15 data skip, 18 latitude, 19 longitude, 20 range,
	//     40..47 APCO bandplan base frequencies, 48..55 APCO bandplan steps, 56 rebanding table, 61 P25 wait.
	// ChanInfo[channel 1..MaxChan, field 0..30]: 0 name, 1 frequency (conventional) or talkgroup ID, 2 modulation,
	//   3 tone code (CTCSS index), 4 tone lockout, 5 lockout, 6 attenuation, 7 priority, 8 alert tone, 9 alert level,
	//   10 ID of the group it belongs to, 11 alert colour, 12 alert pattern, 13 volume offset, 14 number tag,
	//   15 record, 16 step, 17 NAC, 18 audio type, 19 comment. A group's channels stand in the array in their order.
	// strTrunkFreq[1..6000, field]: 0 frequency, 1 LCN, 2 site ID, 3 lockout, 4 number tag, 5 volume offset.
	// RadioSetting[index]: 19 scanner name shown at the tree's root, 20 number of systems; 0..18 the scanner's settings.
	internal static class Module1
	{
		public const int MaxSys = 700;
		public const int MaxGroup = 277;
		public const int MaxField = 62;
		public const int MaxChan = 25000;
		public const int MaxTrunkFreq = 6000;

		public static string[,,,] varSite = new string[MaxSys + 1, MaxGroup + 1, 1, MaxField + 1];
		public static string[,] ChanInfo = new string[MaxChan + 1, 31];
		public static string[,] ChanCopy = new string[1, 31];
		public static string[,] strSysCopy = new string[MaxGroup + 1, MaxField + 1];
		public static string[,] strTrunkFreq = new string[MaxTrunkFreq + 1, 6];
		public static string[] RadioSetting = new string[64];
		public static string[] CTCSS = BuildToneTable();
		public static readonly string[] SysTypes = { "", "Conventional", "Motorola", "EDACS", "LTR", "P25 Trunk", "EDACS SCAT", "Motorola Type I" };

		public static int intCurrentSys;
		public static int intCurrentGroup;
		public static int intCurrentChannel;
		public static string strCurrFile = "";
		public static bool blnChanged;
		public static bool blnRmtCtlMode;

		// Scanner tone codes: 0 none, 64..113 CTCSS, 127 search, 128..231 DCS.
		static string[] BuildToneTable()
		{
			string[] tones = new string[232];
			string[] ctcss = Strings.Split("67.0 69.3 71.9 74.4 77.0 79.7 82.5 85.4 88.5 91.5 94.8 97.4 100.0 103.5 107.2 110.9 114.8 118.8 123.0 127.3 131.8 136.5 141.3 146.2 151.4 156.7 159.8 162.2 165.5 167.9 171.3 173.8 177.3 179.9 183.5 186.2 189.9 192.8 196.6 199.5 203.5 206.5 210.7 218.1 225.7 229.1 233.6 241.8 250.3 254.1");
			string[] dcs = Strings.Split("023 025 026 031 032 036 043 047 051 053 054 065 071 072 073 074 114 115 116 122 125 131 132 134 143 145 152 155 156 162 165 172 174 205 212 223 225 226 243 244 245 246 251 252 255 261 263 265 266 271 274 306 311 315 325 331 332 343 346 351 356 364 365 371 411 412 413 423 431 432 445 446 452 454 455 462 464 465 466 503 506 516 523 526 532 546 565 606 612 624 627 631 632 654 662 664 703 712 723 731 732 734 743 754");
			tones[0] = "NONE";
			tones[127] = "SEARCH";
			for (int i = 0; i < ctcss.Length; i++)
				tones[64 + i] = "CTCSS " + ctcss[i];
			for (int i = 0; i < dcs.Length; i++)
				tones[128 + i] = "DCS " + dcs[i];
			return tones;
		}

		public static void MarkChange()
		{
			blnChanged = true;
			My.MyProject.Forms.frmSystemEditor.SetFormCaption();
		}

		// A name the scanner takes: printable ASCII without the comma (the scanner's field separator), at most 16 characters.
		public static string MakeItKosher(ref string strText)
		{
			string result = "";
			foreach (char c in strText ?? "")
			{
				if (c >= ' ' && c <= '~' && c != ',')
					result += c;
			}
			return Strings.Left(result, 16);
		}

		// 1 for a checked/true value, else 0; the text becomes "True" or "False".
		public static int MakeBinary(ref string strBinary)
		{
			string text = Strings.Trim(Strings.UCase(strBinary));
			int result = (text == "TRUE" || text == "CHECKED" || Conversion.Val(text) != 0.0) ? 1 : 0;
			strBinary = result == 1 ? "True" : "False";
			return result;
		}

		public static long MakePositive(ref long lngValue)
		{
			return lngValue < 0 ? 0 : lngValue;
		}

		public static string CreateGroupID()
		{
			return Strings.Left(Guid.NewGuid().ToString("N").ToUpper(), 16);
		}

		// Number of channels in use: they stand at 1..count, each with its group ID in field 10.
		public static int ChanCount()
		{
			int count = 0;
			while (count < MaxChan && !string.IsNullOrEmpty(ChanInfo[count + 1, 10]))
				count++;
			return count;
		}

		// A new channel slot after the last channel of the group (TopSort: a conventional channel, else a talkgroup).
		public static int InsertChan(ref string strGroupID, bool TopSort)
		{
			int count = ChanCount();
			int pos = count + 1;
			for (int i = count; i >= 1; i--)
			{
				if (Operators.CompareString(ChanInfo[i, 10], strGroupID, false) == 0)
				{
					pos = i + 1;
					break;
				}
			}
			return MakeChanSlot(pos, count, ref strGroupID, TopSort);
		}

		// A new channel slot before the first channel of the group.
		public static int InsertChanTop(ref string strGroupID, bool TopSort)
		{
			int count = ChanCount();
			int pos = count + 1;
			for (int i = 1; i <= count; i++)
			{
				if (Operators.CompareString(ChanInfo[i, 10], strGroupID, false) == 0)
				{
					pos = i;
					break;
				}
			}
			return MakeChanSlot(pos, count, ref strGroupID, TopSort);
		}

		static int MakeChanSlot(int pos, int count, ref string strGroupID, bool TopSort)
		{
			if (count >= MaxChan)
				return -1;
			for (int i = count; i >= pos; i--)
				for (int f = 0; f <= 30; f++)
					ChanInfo[i + 1, f] = ChanInfo[i, f];
			for (int f = 0; f <= 30; f++)
				ChanInfo[pos, f] = "";
			ChanInfo[pos, 1] = TopSort ? "0.0000" : "0";
			ChanInfo[pos, 2] = "AUTO";
			ChanInfo[pos, 3] = "0";
			ChanInfo[pos, 10] = strGroupID;
			return pos;
		}

		// Removes a channel and closes the gap.
		public static void DeleteChan(int intChan)
		{
			int count = ChanCount();
			for (int i = intChan; i < count; i++)
				for (int f = 0; f <= 30; f++)
					ChanInfo[i, f] = ChanInfo[i + 1, f];
			for (int f = 0; f <= 30; f++)
				ChanInfo[count, f] = null;
		}

		// The numbers of the systems in use, in order.
		public static IEnumerable<int> UsedSystems() => Enumerable.Range(1, MaxSys).Where(s => Conversion.Val(varSite[s, 0, 0, 3]) != 0.0);

		// The first system number not in use, or 0 when all are.
		public static int FreeSys()
		{
			for (int s = 1; s <= MaxSys; s++)
			{
				if (Conversion.Val(varSite[s, 0, 0, 3]) == 0.0)
					return s;
			}
			return 0;
		}

		// A free trunk-frequency slot for the site, or -1 when all are used.
		public static int InsertTrunkFreq(ref string strSiteID)
		{
			for (int i = 1; i <= MaxTrunkFreq; i++)
			{
				if (string.IsNullOrEmpty(strTrunkFreq[i, 2]))
				{
					strTrunkFreq[i, 2] = strSiteID;
					return i;
				}
			}
			return -1;
		}

		// The ChanInfo index of the nth (1-based) channel of a group, or 0.
		public static int ChanIndex(string strGroupID, int intNth)
		{
			int count = ChanCount();
			for (int i = 1; i <= count; i++)
			{
				if (Operators.CompareString(ChanInfo[i, 10], strGroupID, false) == 0 && --intNth == 0)
					return i;
			}
			return 0;
		}

		// Empties the model, as for a new file.
		public static void ClearAll()
		{
			Array.Clear(varSite, 0, varSite.Length);
			Array.Clear(ChanInfo, 0, ChanInfo.Length);
			Array.Clear(strTrunkFreq, 0, strTrunkFreq.Length);
			Array.Clear(RadioSetting, 0, RadioSetting.Length);
			RadioSetting[19] = "Scanner";
			RadioSetting[20] = "0";
			intCurrentSys = 0;
			intCurrentGroup = 0;
			intCurrentChannel = 0;
			strCurrFile = "";
			blnChanged = false;
		}
	}
}

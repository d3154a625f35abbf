using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN;

internal partial class frmSystemEditor : Form
{
	public void mnuFindDupSystem_Click(object eventSender, EventArgs eventArgs)
	{
		if (Operators.CompareString(Module1.varSite[Module1.intCurrentSys, 0, 0, 3], "1", TextCompare: false) == 0)
		{
			string text = "SYSTEM";
			string text2 = "CONV";
			FindDupe(ref text, ref text2);
			return;
		}
		if (Conversion.Val(Module1.varSite[Module1.intCurrentSys, 0, 0, 3]) > 1.0)
		{
			string text = "SYSTEM";
			string text2 = "TGID";
			FindDupe(ref text, ref text2);
			return;
		}
		Interaction.MsgBox("Please select a valid system before continuing.");
	}

	public void mnuGroupHighlight_Click(object eventSender, EventArgs eventArgs)
	{
		mnuGroupHighlight.Checked = !mnuGroupHighlight.Checked;
		Interaction.SaveSetting("FreeSCAN", "Settings", "mnuGroupHighlight", Conversions.ToString(mnuGroupHighlight.Checked));
		DrawSystemTree();
	}

	public void mnuHighlightSite_Click(object eventSender, EventArgs eventArgs)
	{
		mnuHighlightSite.Checked = !mnuHighlightSite.Checked;
		Interaction.SaveSetting("FreeSCAN", "Settings", "mnuHighlightSite", Conversions.ToString(mnuHighlightSite.Checked));
		DrawSystemTree();
	}

	public void mnuImportFreeSCAN_Click(object eventSender, EventArgs eventArgs)
	{
		My.MyProject.Forms.frmImport.Visible = true;
		Enabled = false;
	}

	public void mnuImportRadRefConv_Click(object eventSender, EventArgs eventArgs)
	{
		My.MyProject.Forms.frmRRCon.initForm();
		My.MyProject.Forms.frmRRCon.Visible = true;
		My.MyProject.Forms.frmRRCon.Activate();
	}

	public void mnuImportRadRefTrunk_Click(object eventSender, EventArgs eventArgs)
	{
		My.MyProject.Forms.frmRRTrn.initForm();
		My.MyProject.Forms.frmRRTrn.Visible = true;
	}

	public int USDToneLookUp(ref string strTone)
	{
		int result = 0;
		string text = strTone;
		if (Strings.Len(strTone) > 2)
		{
			if (Operators.CompareString(strTone, "NONE", TextCompare: false) == 0)
			{
				result = 0;
			}
			else if (Operators.CompareString(strTone, "SEARCH", TextCompare: false) == 0)
			{
				result = 127;
			}
			else
			{
				if (Operators.CompareString(Strings.Left(strTone, 1), "D", TextCompare: false) == 0)
				{
					text = Strings.Right(strTone, Strings.Len(strTone) - 1);
					int num = 127;
					do
					{
						if (Strings.InStr(Module1.CTCSS[num], text)> 0)
						{
							result = num;
							num = 231;
						}
						num++;
					}
					while (num <= 231);
				}
				else if (Operators.CompareString(Strings.Left(strTone, 1), "C", TextCompare: false) == 0)
				{
					text = Strings.Right(strTone, Strings.Len(strTone) - 1);
					text=Conversions.ToString(Conversion.Val(text) / 10.0);
					int num = 0;
					do
					{
						if (Strings.InStr(Module1.CTCSS[num], text)> 0)
						{
							result = num;
							num = 127;
						}
						num++;
					}
					while (num <= 127);
				}
			}
		}
		return result;
	}

	public void mnuLockoutAll_Click(object eventSender, EventArgs eventArgs)
	{
		int intLO = 1;
		ModAllLO(ref intLO);
	}

	public void ModAllLO(ref int intLO)
	{
		int intCurrentSys = Module1.intCurrentSys;
		if (Conversion.Val(Module1.varSite[intCurrentSys, 0, 0, 3]) != 0.0)
		{
			if (Conversion.Val(Module1.varSite[intCurrentSys, 0, 0, 3]) == 1.0)
			{
				Module1.varSite[intCurrentSys, 0, 0, 2] = Conversions.ToString(intLO);
			}
			int num = 1;
			do
			{
				if (Conversion.Val(Module1.varSite[intCurrentSys, num, 0, 5]) == 3.0)
				{
					Module1.varSite[intCurrentSys, num, 0, 3] = Conversions.ToString(intLO);
				}
				num++;
			}
			while (num <= Module1.MaxGroup);
		}
		UpdateViewMode();
		DrawSystemTree();
	}

	public void mnuPasteChannel_Click(object eventSender, EventArgs eventArgs)
	{
		if (Information.UBound(Module1.ChanCopy, 1) == 0)
		{
			Module1.ChanCopy = new string[2, 2];
		}

		bool flag = false;
		int num = 0;
		string text;
		string text4;
		if (frmGroupConv.Visible && Operators.CompareString(Module1.ChanCopy[0, 0], "CONV", TextCompare: false) == 0)
		{
			text = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
			while (!flag)
			{
				num++;
				int num2 = Module1.InsertChanTop(ref text, TopSort: true);
				if (num2 == -1)
				{
					Interaction.MsgBox("Insufficient memory resources to create any more channels. Delete some and try again.");
					flag = true;
					continue;
				}
				int num4 = 0;
				do
				{
					Module1.ChanInfo[num2, num4] = Module1.ChanCopy[num, num4];
					num4++;
				}
				while (num4 <= 30);
				Module1.ChanInfo[num2, 10] = text;
				if (Operators.CompareString(Module1.ChanCopy[num + 1, 10], "", TextCompare: false) == 0)
				{
					flag = true;
				}
			}
			LoadConvChanGrid();
			text4 = Conversions.ToString(num) + " channel(s) pasted from buffer.";
			DispStat(ref text4);
		}
		else if (frmGroupTrunk.Visible && Operators.CompareString(Module1.ChanCopy[0, 0], "TGID", TextCompare: false) == 0)
		{
			text = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
			num = 0;
			while (!flag)
			{
				num++;
				int chanTop = Module1.InsertChanTop(ref text, TopSort: false);
				if (chanTop == -1)
				{
					Interaction.MsgBox("Insufficient memory resources to create any more channels. Delete some and try again.");
					flag = true;
					continue;
				}

				int num6 = 0;
				do
				{
					Module1.ChanInfo[chanTop, num6] = Module1.ChanCopy[num, num6];
					num6++;
				}
				while (num6 <= 30);
				Module1.ChanInfo[chanTop, 10] = text;
				if (Operators.CompareString(Module1.ChanCopy[num + 1, 10], "", TextCompare: false) == 0)
				{
					flag = true;
				}
			}
			LoadTrunkChanGrid();
			text4 = Conversions.ToString(num) + " channel(s) pasted from buffer.";
			DispStat(ref text4);
		}

		else if (grdTrunkFreq.Visible && Operators.CompareString(Module1.ChanCopy[0, 0], "TRN", TextCompare: false) == 0)
		{
			text = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
			while (!flag)
			{
				num++;
				int num7 = Module1.InsertTrunkFreq(ref text);
				if (num7 == -1)
				{
					Interaction.MsgBox("Insufficient memory resources to create any more channels. Delete some and try again.");
					flag = true;
					continue;
				}

				Module1.strTrunkFreq[num7, 0] = Module1.ChanCopy[num, 1];
				Module1.strTrunkFreq[num7, 1] = Module1.ChanCopy[num, 2];
				Module1.strTrunkFreq[num7, 2] = text;
				Module1.strTrunkFreq[num7, 3] = Module1.ChanCopy[num, 3];
				Module1.strTrunkFreq[num7, 4] = Module1.ChanCopy[num, 4];
				Module1.strTrunkFreq[num7, 5] = Module1.ChanCopy[num, 5];
				if (Operators.CompareString(Module1.ChanCopy[num + 1, 1], "", TextCompare: false) == 0)
				{
					flag = true;
				}
			}
			text4 = "TrunkFreq";
			LoadData(ref text4);
			text4 = Conversions.ToString(num) + " trunk frequencies pasted from buffer.";
			DispStat(ref text4);
		}
		else if (Operators.CompareString(Module1.ChanCopy[0, 0], "SYSTEM", TextCompare: false) == 0)
		{
			int num9;
			int num2 = 0;
			if (Conversion.Val(Module1.RadioSetting[20]) == 0.0)
			{
				Module1.RadioSetting[20] = "1";
				Module1.intCurrentSys = 1;
				num9 = 1;
				Module1.intCurrentGroup = 0;
				Module1.intCurrentChannel = 0;
			}
			else
			{
				num9 = 1;
				while (!flag && num9 != Module1.MaxSys)
				{
					if (Conversion.Val(Module1.varSite[num9, 0, 0, 3]) == 0.0)
					{
						flag = true;
						num9--;
					}
					num9++;
				}
				if (num9 == Module1.MaxSys)
				{
					Interaction.MsgBox("CRITICAL ERROR: " + Conversions.ToString(Module1.MaxSys) + " system limit reached. No more systems can be created.");
					return;
				}

				Module1.RadioSetting[20] = Conversions.ToString(Conversion.Val(Module1.RadioSetting[20]) + 1.0);
			}
			Module1.intCurrentSys = num9;
			Module1.intCurrentGroup = 0;
			Module1.intCurrentChannel = 0;
			int num10 = 0;
			do
			{
				Module1.varSite[Module1.intCurrentSys, 0, 0, num10] = Module1.strSysCopy[0, num10];
				num10++;
			}
			while (num10 <= Module1.MaxField);
			string[] array = new string[Module1.MaxGroup + 1];
			num9 = 1;
			do
			{
				if (Strings.Len(Module1.strSysCopy[num9, 10]) == 16)
				{
					num10 = 0;
					do
					{
						Module1.varSite[Module1.intCurrentSys, num9, 0, num10] = Module1.strSysCopy[num9, num10];
						num10++;
					}
					while (num10 <= Module1.MaxField);
					array[num9] = Module1.varSite[Module1.intCurrentSys, num9, 0, 10];
					Module1.varSite[Module1.intCurrentSys, num9, 0, 10] = Module1.CreateGroupID();
					if (num2 != -1)
					{
						if (Operators.CompareString(Module1.varSite[Module1.intCurrentSys, num9, 0, 5], "3", TextCompare: false) == 0)
						{
							string text2 = array[num9];
							for (num = 1; num <= Information.UBound(Module1.ChanCopy, 1); num++)
							{
								if (Operators.CompareString(Module1.ChanCopy[num, 2], text2, TextCompare: false) != 0)
								{
									continue;
								}

								num2 = Module1.InsertTrunkFreq(ref text2);
								if (num2 > 0)
								{
									Module1.strTrunkFreq[num2, 0] = Module1.ChanCopy[num, 0];
									Module1.strTrunkFreq[num2, 1] = Module1.ChanCopy[num, 1];
									Module1.strTrunkFreq[num2, 2] = Module1.varSite[Module1.intCurrentSys, num9, 0, 10];
								}
							}
						}
						else if (Operators.CompareString(Module1.varSite[Module1.intCurrentSys, num9, 0, 5], "", TextCompare: false) != 0)
						{
							string text3 = array[num9];
							for (num = 1; num <= Information.UBound(Module1.ChanCopy, 1); num++)
							{
								if (Operators.CompareString(Module1.ChanCopy[num, 10], text3, TextCompare: false) != 0)
								{
									continue;
								}

								num2 = ((Operators.CompareString(Module1.varSite[Module1.intCurrentSys, num9, 0, 5], "1", TextCompare: false) != 0) ? Module1.InsertChan(ref Module1.varSite[Module1.intCurrentSys, num9, 0, 10], TopSort: false) : Module1.InsertChan(ref Module1.varSite[Module1.intCurrentSys, num9, 0, 10], TopSort: true));
								if (num2 > 0)
								{
									num10 = 0;
									do
									{
										Module1.ChanInfo[num2, num10] = Module1.ChanCopy[num, num10];
										num10++;
									}
									while (num10 <= 30);
									Module1.ChanInfo[num2, 10] = Module1.varSite[Module1.intCurrentSys, num9, 0, 10];
								}
							}
						}
					}
				}
				num9++;
			}
			while (num9 <= Module1.MaxGroup);
			if (num2 == -1)
			{
				Interaction.MsgBox("Insufficient memory available to copy all channels and/or trunked frequencies. As a result, some may be lost.",MsgBoxStyle.Critical, "Out of memory");
			}
			Module1.varSite[Module1.intCurrentSys, 0, 0, 23] = Module1.CreateGroupID();
			Module1.MarkChange();
			DrawSystemTree();
		}
		else if (Operators.CompareString(Module1.ChanCopy[0, 0], "TRUNKSITE", TextCompare: false) == 0 || Operators.CompareString(Module1.ChanCopy[0, 0], "TRUNKGROUP", TextCompare: false) == 0 || Operators.CompareString(Module1.ChanCopy[0, 0], "CONVGROUP", TextCompare: false) == 0)
		{
			if (Operators.CompareString(Module1.ChanCopy[0, 0], "CONVGROUP", TextCompare: false) == 0 && Operators.CompareString(Module1.varSite[Module1.intCurrentSys, 0, 0, 3], "1", TextCompare: false) != 0)
			{
				Interaction.MsgBox("Please select a conventional system prior to pasting this group.");
				return;
			}

			if (Operators.CompareString(Module1.varSite[Module1.intCurrentSys, 0, 0, 3], "1", TextCompare: false) == 0 && Operators.CompareString(Module1.ChanCopy[0, 0], "CONVGROUP", TextCompare: false) != 0)
			{
				Interaction.MsgBox("You cannot paste a trunk group or site into a conventional system.");
				return;
			}

			int num2 = -1;
			int num18 = 1;
			do
			{
				if (Operators.CompareString(Module1.varSite[Module1.intCurrentSys, num18, 0, 10], "", TextCompare: false) == 0)
				{
					num2 = num18;
					num18 = Module1.MaxGroup;
				}
				num18++;
			}
			while (num18 <= Module1.MaxGroup);
			if (num2 == -1)
			{
				Interaction.MsgBox("This system cannot hold any more groups or sites.");
				return;
			}

			Module1.intCurrentGroup = num2;
			int num20 = num2;
			int num22 = 0;
			do
			{
				Module1.varSite[Module1.intCurrentSys, num20, 0, num22] = Module1.strSysCopy[0, num22];
				num22++;
			}
			while (num22 <= Module1.MaxField);
			text = Module1.varSite[Module1.intCurrentSys, num20, 0, 10];
			Module1.varSite[Module1.intCurrentSys, num20, 0, 10] = Module1.CreateGroupID();
			num2 = 0;
			if (Operators.CompareString(Module1.varSite[Module1.intCurrentSys, num20, 0, 5], "3", TextCompare: false) == 0)
			{
				for (num = 1; num <= Information.UBound(Module1.ChanCopy, 1); num++)
				{
					if (Operators.CompareString(Module1.ChanCopy[num, 2], text, TextCompare: false) != 0)
					{
						continue;
					}

					num2 = Module1.InsertTrunkFreq(ref text);
					if (num2 > 0)
					{
						Module1.strTrunkFreq[num2, 0] = Module1.ChanCopy[num, 0];
						Module1.strTrunkFreq[num2, 1] = Module1.ChanCopy[num, 1];
						Module1.strTrunkFreq[num2, 2] = Module1.varSite[Module1.intCurrentSys, num20, 0, 10];
					}
				}
			}
			else if (Operators.CompareString(Module1.varSite[Module1.intCurrentSys, num20, 0, 5], "", TextCompare: false) != 0)
			{
				for (num = 1; num <= Information.UBound(Module1.ChanCopy, 1); num++)
				{
					if (Operators.CompareString(Module1.ChanCopy[num, 10], text, TextCompare: false) != 0)
					{
						continue;
					}

					num2 = ((Operators.CompareString(Module1.ChanCopy[0, 0], "TRUNKGROUP", TextCompare: false) != 0) ? Module1.InsertChan(ref Module1.varSite[Module1.intCurrentSys, num20, 0, 10], TopSort: true) : Module1.InsertChan(ref Module1.varSite[Module1.intCurrentSys, num20, 0, 10], TopSort: false));
					if (num2 > 0)
					{
						num22 = 0;
						do
						{
							Module1.ChanInfo[num2, num22] = Module1.ChanCopy[num, num22];
							num22++;
						}
						while (num22 <= 30);
						Module1.ChanInfo[num2, 10] = Module1.varSite[Module1.intCurrentSys, num20, 0, 10];
					}
				}
			}
			if (num2 == -1)
			{
				Interaction.MsgBox("Insufficient memory available to copy all channels and/or trunked frequencies. As a result, some may be lost.", MsgBoxStyle.Critical, "Out of memory");
			}
			Module1.MarkChange();
			if (!blnSkipRedraw)
			{
				DrawSystemTree();
			}
		}
		else if (Operators.CompareString(Module1.ChanCopy[0, 0], "", TextCompare: false) == 0)
		{
			Interaction.MsgBox("Nothing in clipboard",MsgBoxStyle.Exclamation,"Cannot Paste");
			return;
		}
		UpdateViewMode();
		if (Operators.CompareString(Module1.ChanCopy[0, 0], "TRN", TextCompare: false) == 0)
		{
			tabTrunkSite.SelectedIndex = 1;
		}
	}

	public void mnuPopSel_Click(object eventSender, EventArgs eventArgs)
	{
		switch (mnuPopSel.GetIndex((ToolStripMenuItem)eventSender))
		{
		case 2:
			mnuCreateNewSystem_Click();
			break;
		case 3:
			CreateNewSite();
			break;
		case 4:
			mnuCreateGroup_Click();
			break;
		case 6:
			mnuCutChannel_Click(mnuCutChannel, new System.EventArgs());
			break;
		case 7:
			mnuCopyChannel_Click(mnuCopyChannel, new System.EventArgs());
			break;
		case 8:
			mnuPasteChannel_Click(mnuPasteChannel, new System.EventArgs());
			break;
		case 9:
			mnuDeleteSystem_Click(mnuDeleteSystem, new System.EventArgs());
			break;
		}
	}

	public void mnuQuickDrawAUto_Click(object eventSender, EventArgs eventArgs)
	{
		if (!mnuQuickDrawAUto.Checked)
		{
			mnuQuickDrawAUto.Checked = true;
			mnuQuickDrawOn.Checked = false;
			mnuQuickDrawOff.Checked = false;
		}
		else
		{
			mnuQuickDrawAUto.Checked = false;
		}
		Interaction.SaveSetting("FreeSCAN", "Settings", "QuickDraw", "2");
	}

	public void mnuQuickDrawOff_Click(object eventSender, EventArgs eventArgs)
	{
		if (!mnuQuickDrawOff.Checked)
		{
			mnuQuickDrawOff.Checked = true;
			mnuQuickDrawOn.Checked = false;
			mnuQuickDrawAUto.Checked = false;
		}
		else
		{
			mnuQuickDrawOff.Checked = false;
		}
		Interaction.SaveSetting("FreeSCAN", "Settings", "QuickDraw", "0");
	}

	public void mnuQuickDrawOn_Click(object eventSender, EventArgs eventArgs)
	{
		if (!mnuQuickDrawOn.Checked)
		{
			mnuQuickDrawOn.Checked = true;
			mnuQuickDrawOff.Checked = false;
			mnuQuickDrawAUto.Checked = false;
		}
		else
		{
			mnuQuickDrawOn.Checked = false;
		}
		Interaction.SaveSetting("FreeSCAN", "Settings", "QuickDraw", "1");
	}

	public void mnuShowQK_Click(object eventSender, EventArgs eventArgs)
	{
		mnuShowQK.Checked = !mnuShowQK.Checked;
		Interaction.SaveSetting("FreeSCAN", "Settings", "mnuShowQK", Conversions.ToString(mnuShowQK.Checked));
		DrawSystemTree();
	}

	public void mnuShowStat_Click(object eventSender, EventArgs eventArgs)
	{
		My.MyProject.Forms.frmStats.Visible = true;
		My.MyProject.Forms.frmStats.MakeStats();
	}

	public void mnuShowSysType_Click(object eventSender, EventArgs eventArgs)
	{
		mnuShowSysType.Checked = !mnuShowSysType.Checked;
		Interaction.SaveSetting("FreeSCAN", "Settings", "ShowSysType", Conversions.ToString(mnuShowSysType.Checked));
		DrawSystemTree();
	}

	public void mnuSortByFreqAscending_Click(object eventSender, EventArgs eventArgs)
	{
		if (grdConvChan.Visible)
		{
			if (grdConvChan.RowCount > 1)
			{
				string text = "FREQ";
				string text2 = "ASC";
				SortIt(ref text, ref text2);
				LoadConvChanGrid();
			}
		}
		else if (grdTGID.Visible)
		{
			if (grdTGID.RowCount > 1)
			{
				string text = "TGID";
				string text2 = "ASC";
				SortIt(ref text, ref text2);
				LoadTrunkChanGrid();
			}
		}
	}

	public void mnuSortByFreqDescending_Click(object eventSender, EventArgs eventArgs)
	{
		if (grdConvChan.Visible)
		{
			if (grdConvChan.RowCount > 1)
			{
				string text = "FREQ";
				string text2 = "DESC";
				SortIt(ref text, ref text2);
				LoadConvChanGrid();
			}
		}
		else if (grdTGID.Visible)
		{
			if (grdTGID.RowCount > 1)
			{
				string text = "TGID";
				string text2 = "DESC";
				SortIt(ref text, ref text2);
				LoadTrunkChanGrid();
			}
		}
	}

	public void mnuSortByNameAscending_Click(object eventSender, EventArgs eventArgs)
	{
		if (grdConvChan.Visible)
		{
			if (grdConvChan.RowCount > 1)
			{
				string text = "CONVNAME";
				string text2 = "ASC";
				SortIt(ref text, ref text2);
				LoadConvChanGrid();
			}
		}
		else if (grdTGID.Visible)
		{
			if (grdTGID.RowCount > 1)
			{
				string text = "TGIDNAME";
				string text2 = "ASC";
				SortIt(ref text, ref text2);
				LoadTrunkChanGrid();
			}
		}
	}

	public void mnuSortByNameDescending_Click(object eventSender, EventArgs eventArgs)
	{
		if (grdConvChan.Visible)
		{
			if (grdConvChan.RowCount > 1)
			{
				string text = "CONVNAME";
				string text2 = "DESC";
				SortIt(ref text, ref text2);
				LoadConvChanGrid();
			}
		}
		else if (grdTGID.Visible)
		{
			if (grdTGID.RowCount > 1)
			{
				string text = "TGIDNAME";
				string text2 = "DESC";
				SortIt(ref text, ref text2);
				LoadTrunkChanGrid();
			}
		}
	}

	public void mnuToolsChanLockout_Click(object eventSender, EventArgs eventArgs)
	{
		My.MyProject.Forms.frmLockout.Visible = true;
		My.MyProject.Forms.frmLockout.cmdRefresh_Click_1(null, new EventArgs());
	}

	public void mnuToolsDL_Click(object eventSender, EventArgs eventArgs)
	{
		if (Module1.blnRmtCtlMode)
		{
			Interaction.MsgBox("You currently have a remote control window open. Please close this window before proceeding.");
		}
		else
		{
			Visible = false;
			My.MyProject.Forms.frmCommsDownload.Visible = true;
		}
	}

	public void mnuToolsSetup_Click(object eventSender, EventArgs eventArgs)
	{
		Visible = false;
		My.MyProject.Forms.frmRadioPref246.LoadData();
		My.MyProject.Forms.frmRadioPref246.Visible = true;
		My.MyProject.Forms.frmRadioPref246.Activate();
	}

	public void mnuToolsUL_Click(object eventSender, EventArgs eventArgs)
	{
		if (My.MyProject.Forms.frmCommsUpload.optWriteMode[0].Checked)
		{
			My.MyProject.Forms.frmCommsUpload.optWriteMode[1].Checked = true;
		}
		My.MyProject.Forms.frmCommsUpload.Visible = true;
		Visible = false;
		if (!My.MyProject.Forms.frmCommsUpload.msc.IsOpen)
		{
			My.MyProject.Forms.frmCommsUpload.initForm();
			My.MyProject.Forms.frmCommsUpload.LoadList();
		}
	}

	public void mnuUnlockAll_Click(object eventSender, EventArgs eventArgs)
	{
		int intLO = 0;
		ModAllLO(ref intLO);
	}

	private void optConvTapeOut_CheckedChanged(object eventSender, EventArgs eventArgs)
	{
		if (!Conversions.ToBoolean(NewLateBinding.LateGet(eventSender, null, "Checked", new object[0], null, null, null)))
		{
			return;
		}

		short index = optConvTapeOut.GetIndex((RadioButton)eventSender);
		if (blnBusy)
		{
			return;
		}

		int num = 0;
		do
		{
			if (optConvTapeOut[(short)num].Checked)
			{
				Module1.varSite[Module1.intCurrentSys, 0, 0, 24] = Conversions.ToString(num);
				num = 2;
			}
			num++;
		}
		while (num <= 2);
		Module1.MarkChange();
	}

	private void optEDACSIDAFS_CheckedChanged(object eventSender, EventArgs eventArgs)
	{
		if (!blnBusy && Conversions.ToBoolean(NewLateBinding.LateGet(eventSender, null, "Checked", new object[0], null, null, null)))
		{
			string text = Conversions.ToString(optEDACSIDAFS.Checked);
			Module1.varSite[Module1.intCurrentSys, 0, 0, 14] = Conversions.ToString(Module1.MakeBinary(ref text));
			Module1.MarkChange();
		}
	}
}

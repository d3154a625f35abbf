/*
 * Event handlers for the system editor form. They copy edits from its controls into the shared
 * Module1.varSite array, at the system and group held in Module1.intCurrentSys and
 * intCurrentGroup, and then flag the edit with Module1.MarkChange. Each value handler returns at
 * once while blnBusy is set, so values that LoadData pushes into controls are not written back.
 * Tree events rename systems and groups, pick the view panel through UpdateViewMode, and move
 * items between systems. A move sets the current indices and calls the cut, copy and paste menu
 * handlers in order. Menu handlers save the tree sort order and view choices to the settings store
 * and redraw the tree.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.ComponentModel;



namespace FreeSCAN
{
	internal partial class frmSystemEditor : System.Windows.Forms.Form
	{
		
		/// <summary>
		/// Only the call for a button turning on writes anything, because the event also fires for
		/// the button turning off. Field 14 is set from optEDACSIDAFS.Checked, so it records
		/// whether the AFS button of the pair is the selected one.
		/// </summary>
		private void optEDACSIDDec_CheckedChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			// Checked is read by late binding on the sender, so any control with a Checked
			// property works with this handler.
			if (Conversions.ToBoolean(NewLateBinding.LateGet(eventSender, null, "Checked", new object[] {}, null, null, null)))
			{
				string strChecked = Conversions.ToString(optEDACSIDAFS.Checked);
				Module1.varSite[Module1.intCurrentSys, 0, 0, 14] = Conversions.ToString(Module1.MakeBinary(ref strChecked));
				Module1.MarkChange();
			}
		}
		
		/// <summary>
		/// optIDScan and optIDSearch both write field 11 from optIDSearch.Checked, whichever button
		/// fired. LoadData checks optIDSearch when the field is "1" and checks optIDScan otherwise.
		/// </summary>
		private void optIDScan_CheckedChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			if (Conversions.ToBoolean(NewLateBinding.LateGet(eventSender, null, "Checked", new object[] {}, null, null, null)))
			{
				string strChecked = Conversions.ToString(optIDSearch.Checked);
				Module1.varSite[Module1.intCurrentSys, 0, 0, 11] = Conversions.ToString(Module1.MakeBinary(ref strChecked));
				Module1.MarkChange();
			}
		}
		private void optIDSearch_CheckedChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			if (Conversions.ToBoolean(NewLateBinding.LateGet(eventSender, null, "Checked", new object[] {}, null, null, null)))
			{
				string strChecked = Conversions.ToString(optIDSearch.Checked);
				Module1.varSite[Module1.intCurrentSys, 0, 0, 11] = Conversions.ToString(Module1.MakeBinary(ref strChecked));
				Module1.MarkChange();
			}
		}
		
		private void optTrnRecord_CheckedChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			if (Conversions.ToBoolean(NewLateBinding.LateGet(eventSender, null, "Checked", new object[] {}, null, null, null)))
			{
				// optTrnRecord is a control array, and GetIndex gives the position of the button
				// that turned on. That position is stored as field 24, and LoadData selects the
				// button again, capping the stored number at 2.
				short Index = this.optTrnRecord.GetIndex(((System.Windows.Forms.RadioButton) eventSender));
				Module1.varSite[Module1.intCurrentSys, 0, 0, 24] = Conversions.ToString(Index);
				Module1.MarkChange();
			}
		}
		private void tabTrunkSite_SelectedIndexChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
            string strSection;
            // Tab indexes 0 to 3 map to the sections TRUNKSITESETUP, TrunkFreq, APCOBP and REBAND,
            // and any other index loads nothing. LoadData upper-cases the name, so the mixed case
            // of TrunkFreq still matches. ViewMode calls this handler directly to fill whichever
            // tab is showing.
            switch (this.tabTrunkSite.SelectedIndex)
            {
                case 0:
                    strSection = "TRUNKSITESETUP";
                    LoadData(ref strSection);
                    break;
                case 1:
                    strSection = "TrunkFreq";
                    LoadData(ref strSection);
                    break;
                case 2:
                    strSection = "APCOBP";
                    LoadData(ref strSection);
                    break;
                case 3:
                    strSection = "REBAND";
                    LoadData(ref strSection);
                    break;
            }
		}
		
		private void treeSystems_AfterLabelEdit(System.Object eventSender, System.Windows.Forms.NodeLabelEditEventArgs eventArgs)
		{
			bool Cancel = eventArgs.CancelEdit;
			
			string strLabel = eventArgs.Label;
			// A null Label means the edit ended without a new text, so nothing is stored and no
			// change is marked.
			if (strLabel == null)
			{
				return;
			}
			
			// Node names come from SysKey and GroupKey: 5 characters for a system (S0003) and 10
			// for a group (S0003G0012). For S0003G0012, Right 4 gives group 12, and Right 4 of the
			// first 5 characters gives system 3.
			string strSel = treeSystems.SelectedNode.Name;
            switch (strSel)
            {
                case "Root":
                    {
                        // The root shows the scanner name from RadioSetting[19]. Its old text is
                        // put back and the edit is cancelled.
                        treeSystems.SelectedNode.Text = Module1.RadioSetting[19];
                        eventArgs.CancelEdit = true;
                        Interaction.MsgBox("This paramater cannot be changed.", MsgBoxStyle.OkOnly, null);
                        break;
                    }
                default:
                    {
                        if (Strings.Len(strSel) == 5)
                        {
                            // The cleaned label is stored as field 1 of the system row and copied
                            // into the system name box.
                            strLabel = Module1.MakeItKosher(ref strLabel);
                            string sysKey = Strings.Right(strSel, 4);
                            Module1.varSite[Conversions.ToInteger(sysKey), 0, 0, 1] = strLabel;
                            txtSiteName.Text = strLabel;
                        }
                        else if (Strings.Len(strSel) == 10)
                        {
                            strLabel = Module1.MakeItKosher(ref strLabel);
                            int groupNum = Conversions.ToInteger(Strings.Right(strSel, 4));
                            int sysNum = Conversions.ToInteger(Strings.Right(Strings.Left(strSel, 5), 4));
                            Module1.varSite[sysNum, groupNum, 0, 1] = strLabel;
                            // Both group name boxes are set because a group can be shown in either
                            // the conventional panel or the talkgroup panel.
                            txtTGIDGroupName.Text = strLabel;
                            txtConvGroupName.Text = strLabel;
                        }
                        break;
                    }
            }
			
			Module1.MarkChange();
			
			// The status bar is rebuilt from the current system and group names so a rename shows
			// there at once.
			StatusBar.Items[1].Text = Module1.varSite[Module1.intCurrentSys, 0, 0, 1] + " - " + Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 1];
		}
		
		private void treeSystems_AfterSelect(System.Object sender, System.Windows.Forms.TreeViewEventArgs e)
		{
			// UpdateViewMode first sets intCurrentSys and intCurrentGroup from the selected node,
			// and the status text below reads them. Group 0 means a system node, so only the
			// system name is shown.
			UpdateViewMode();
			
			
			if (Module1.intCurrentGroup > 0)
			{
				StatusBar.Items[1].Text = Module1.varSite[Module1.intCurrentSys, 0, 0, 1] + " - " + Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 1];
			}
			else
			{
				StatusBar.Items[1].Text = Module1.varSite[Module1.intCurrentSys, 0, 0, 1];
			}
		}
		private void treeSystems_DragDrop(System.Object sender, System.Windows.Forms.DragEventArgs e)
		{
            System.Windows.Forms.TreeView s = (System.Windows.Forms.TreeView)sender;

			// The drop point arrives in screen coordinates and is turned into tree client
			// coordinates to find the node under the cursor. A drop on empty space does nothing.
			Point pp = new Point(e.X, e.Y);
			Point localFormP = s.PointToClient(pp);
			TreeNode n = s.GetNodeAt(localFormP);
			if (n == null)
			{
				return;
			}
			
			string sTag = Conversions.ToString(n.Tag);
			// The target system number is taken from the node tag (S0003 or S0003G0012) through
			// Mod996.OldMid and Val, then rounded. The checked conversion throws on an
			// out-of-range value instead of wrapping.
			intTargetSys = checked((int) Math.Round(Conversion.Val(Mod996.OldMid(sTag, 2, 4))));
			
			string draggedType = Module1.varSite[intDraggedSysNum, 0, 0, 3];
			string targetType = Module1.varSite[intTargetSys, 0, 0, 3];
			
			// Type "1" is the conventional type. When both systems are conventional the move goes
			// ahead, and when only one is, the move is refused with a message. The same-system
			// test is reached only when neither type is "1", so dropping onto its own trunked
			// system does nothing.
			if (draggedType == "1" & targetType == "1")
			{
			}
			else if (draggedType == "1" & targetType != "1")
			{
				Interaction.MsgBox("You cannot move a conventional group into a trunked system", MsgBoxStyle.Critical, null);
				return;
			}
			else if (targetType == "1" & draggedType != "1")
			{
				Interaction.MsgBox("You cannot move a trunked site/group into a conventional system.", MsgBoxStyle.Critical, null);
				return;
			}
			else if (intTargetSys == intDraggedSysNum)
			{
				return;
			}
			
			
			// A right-button drag, recorded by ItemDrag, offers cut or copy through mnuCutCopy.
			// Its handlers, mnuMoveCut_Click and mnuMoveCopy_Click, run the same steps as the
			// left-button branch.
			if (blnDragRightClick)
			{
				this.ContextMenuStrip = mnuCutCopy;
				this.ContextMenuStrip.Show(this, localFormP);
			}
			else
			{
				// A left drop moves the item. The dragged system and site become current for the
				// cut, with channel 0; then the target system, with group 0, becomes current for
				// the paste. The order of these assignments is what tells each handler its source
				// and destination, and blnSkipRedraw is true only across the cut call.
				Module1.intCurrentSys = intDraggedSysNum;
				Module1.intCurrentGroup = intDraggedSiteNum;
				Module1.intCurrentChannel = 0;
				blnSkipRedraw = true;
				mnuCutChannel_Click(null, null);
				
				Module1.intCurrentSys = intTargetSys;
				Module1.intCurrentGroup = 0;
				blnSkipRedraw = false;
				mnuPasteChannel_Click(null, null);
			}
		}
		
		private void treeSystems_ItemDrag(System.Object sender, System.Windows.Forms.ItemDragEventArgs e)
		{
			// The button that started the drag is stored for DragDrop to read, and a Move drag of
			// the tree node begins.
			blnDragRightClick = e.Button == MouseButtons.Right;
			this.DoDragDrop(e.Item, DragDropEffects.Move);
		}
		
		private void treeSystems_MouseClick(Object sender, System.Windows.Forms.MouseEventArgs  eventargs)
        {
			short Button = Conversions.ToShort(checked((int) Math.Round(Conversion.Val(((int) eventargs.Button) / 1048576))));
			short Shift = Conversions.ToShort(((int) Control.ModifierKeys) / 65536);
		}
		
		private void treeSystems_MouseDown(Object eventSender, System.Windows.Forms.MouseEventArgs eventArgs)
		{
			// MouseButtons values are bit flags: Left is 0x100000 and Right is 0x200000. Dividing
			// by 1048576 therefore gives 1 for left and 2 for right, the numbering the test below
			// uses.
			short Button = Conversions.ToShort(checked((int) Math.Round(Conversion.Val(((int) eventArgs.Button) / 1048576))));
			short Shift = Conversions.ToShort(((int) Control.ModifierKeys) / 65536);
			
			// Only a right press on the focused tree sets up the pop-up menu.
			if (Button != 2 | !treeSystems.Focused)
			{
				return;
			}
			// The pop-up's title and its New Site item follow the selection: no system, a
			// conventional system or group (type "1", New Site off), or a trunked one. A system of
			// 0 with a non-zero group matches no branch and leaves the menu as it was.
			if (Module1.intCurrentSys == 0 & Module1.intCurrentGroup == 0)
			{
				mnuPopUpCon_NewSite.Enabled = false;
				mnuPopUpCon_ObjName.Text = "(No System Selected)";
			}
			else if (Module1.intCurrentSys != 0 & Module1.intCurrentGroup == 0)
			{
				if (Module1.varSite[Module1.intCurrentSys, 0, 0, 3] == "1")
				{
					mnuPopUpCon_NewSite.Enabled = false;
				}
				else
				{
					mnuPopUpCon_NewSite.Enabled = true;
				}
				mnuPopUpCon_ObjName.Text = " --    " + Module1.varSite[Module1.intCurrentSys, 0, 0, 1] + "    -- ";
			}
			else if ((Module1.intCurrentSys != 0) & (Module1.intCurrentGroup != 0))
			{
				if (Module1.varSite[Module1.intCurrentSys, 0, 0, 3] == "1")
				{
					mnuPopUpCon_NewSite.Enabled = false;
				}
				else
				{
					mnuPopUpCon_NewSite.Enabled = true;
				}
				mnuPopUpCon_ObjName.Text = " --    " + Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 1] + "    -- ";
			}
			
			if (eventArgs.Button == MouseButtons.Right)
			{
				// The form's ContextMenuStrip is set so the menu shows for this right click.
				// mnuPopUpCon_Closed clears it afterwards.
				this.ContextMenuStrip = mnuPopUpCon;
			}

		}
		public void ShowTreeContextMenu()
		{
		}
		private void txtConvGroupName_TextChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			// The cleaned name is stored and the tree node updated on every keystroke, and
			// MarkChange is left to the Leave handler.
			string strName = txtConvGroupName.Text;
			Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 1] = Module1.MakeItKosher(ref strName);
			UpdateDisplayNode(ref Module1.intCurrentSys, ref Module1.intCurrentGroup);
        }
		
		private void txtConvGroupName_Leave(System.Object eventSender, System.EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			Module1.MarkChange();
		}
		
		private void txtSiteName_TextChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			string strName = txtSiteName.Text;
			Module1.varSite[Module1.intCurrentSys, 0, 0, 1] = Module1.MakeItKosher(ref strName);
			Module1.MarkChange();
						
			// Group 0 is passed through a local because UpdateDisplayNode takes its arguments by
			// ref. Group 0 selects the system node rather than a group node.
			int intGroup = 0;
			UpdateDisplayNode(ref Module1.intCurrentSys, ref intGroup);
		}
		
		private void txtTGIDGroupName_TextChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			string strName = txtTGIDGroupName.Text;
			Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 1] = Module1.MakeItKosher(ref strName);
			UpdateDisplayNode(ref Module1.intCurrentSys, ref Module1.intCurrentGroup);
            Module1.MarkChange();
		}
		
		private void txtTrunkSiteName_TextChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			string strName = txtTrunkSiteName.Text;
			Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 1] = Module1.MakeItKosher(ref strName);
			UpdateDisplayNode(ref Module1.intCurrentSys, ref Module1.intCurrentGroup);
            Module1.MarkChange();
        }
		
		private void txtTrunkSysName_TextChanged(System.Object eventSender, System.EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			string strName = txtTrunkSysName.Text;
			// MakeItKosher takes the name by ref: whatever it leaves in strName goes back into the
			// box, and its return value is what gets stored.
			string strKosher = Module1.MakeItKosher(ref strName);
			txtTrunkSysName.Text = strName;
			Module1.varSite[Module1.intCurrentSys, 0, 0, 1] = strKosher;
			
			int intGroup = 0;
			UpdateDisplayNode(ref Module1.intCurrentSys, ref intGroup);
			Module1.MarkChange();
		}
		private void mnuPopUpCon_Cut_Click(System.Object sender, System.EventArgs e)
		{
			// Each pop-up item forwards to the matching main-menu handler, with the form as sender
			// and null event arguments.
			mnuCutChannel_Click(this, null);
		}
		
		private void mnuPopUpCon_Delete_Click(System.Object sender, System.EventArgs e)
		{
			mnuDeleteSystem_Click(this, null);
		}
		
		private void mnuPopUpCon_Paste_Click(System.Object sender, System.EventArgs e)
		{
			mnuPasteChannel_Click(this, null);
		}
		
		private void mnuPopUpCon_Copy_Click(System.Object sender, System.EventArgs e)
		{
			mnuCopyChannel_Click(this, null);
		}
		
		private void grdTGID_CellClick(System.Object sender, System.Windows.Forms.DataGridViewCellEventArgs e)
		{
			if (this.grdTGID.RowCount == 0)
			{
				return;
			}
			// intCurrentChannel is 1-based, so row index 0 gives channel 1. An empty grid leaves
			// the current channel as it was.
			Module1.intCurrentChannel = this.grdTGID.CurrentRow.Index + 1;
		}
		
		
		private void Button1_Click(System.Object sender, System.EventArgs e)
		{
			int i = 0;
		}
		
		private void grdConvChan_CellClick(object sender, System.Windows.Forms.DataGridViewCellEventArgs e)
		{
			if (this.grdConvChan.RowCount > 0)
			{
				Module1.intCurrentChannel = this.grdConvChan.CurrentRow.Index + 1;
			}
		}
		
		private void chkSimpleView_CheckedChanged(object sender, System.EventArgs e)
		{
			// A checked box means the simple view. The checked state is saved as it stands, then
			// the flag is inverted so that checked hides the extra columns; for example, checked
			// is saved as True and makes every column below invisible.
			bool fullView = this.chkSimpleView.Checked;
            Interaction.SaveSetting("FreeSCAN", "Settings", "ConvSimple", Conversions.ToString(fullView));
            if (fullView)
                fullView = false;
            else
                fullView = true;
			
			grdConvChan_NAC.Visible = fullView;
			grdConvChan_AltTone.Visible = fullView;
			grdConvChan_AltLevel.Visible = fullView;
			grdConvChan_AltColor.Visible = fullView;
			grdConvChan_AltPattern.Visible = fullView;
			grdConvChan_VolOffset.Visible = fullView;
			grdConvChan_NumTag.Visible = fullView;
			grdConvChan_RecOut.Visible = fullView;
			grdConvChan_Step.Visible = fullView;
		}
		
		private void chkTGIDSimpleView_Click(object sender, System.EventArgs e)
		{
			// Works like chkSimpleView for the talkgroup grid, saved under TGIDSimple. The
			// constructor calls this handler directly so the columns match the loaded setting.
			bool fullView = chkTGIDSimpleView.Checked;
			Interaction.SaveSetting("FreeSCAN", "Settings", "TGIDSimple", Conversions.ToString(fullView));
            if (fullView)
                fullView = false;
            else
                fullView = true;
			
			cmbTGIDAlertTone.Visible = fullView;
			cmbTGIDAlertLevel.Visible = fullView;
			grdTGID_AltColor.Visible = fullView;
			grdTGID_AltPat.Visible = fullView;
			grdTGID_VolOffset.Visible = fullView;
			grdTGID_NumTag.Visible = fullView;
			colTapeOut.Visible = fullView;
		}
		
		private void grdTrunkFreq_UserDeletedRow(object sender, System.Windows.Forms.DataGridViewRowEventArgs e)
		{
			// After the user deletes a row, the rows that remain are written back through
			// ApplyTrunkFreq.
			ApplyTrunkFreq();
			Module1.MarkChange();
		}
		private void cmdDeleteTrunkFreq_Click(object sender, System.EventArgs e)
		{
			// BuildGridArray puts the selected row indices, lowest first, into intGridSel, or sets
			// it to null when none are selected. IsArray rejects null, so an empty selection ends
			// here.
			BuildGridArray();
			if (!Information.IsArray(intGridSel))
			{
				return;
			}
			// WarnDelete is read from settings in the constructor. Answering No keeps every row.
			if (WarnDelete)
			{
				if (Interaction.MsgBox("Are you sure you want to delete the selected rows?", MsgBoxStyle.YesNo | MsgBoxStyle.Critical | MsgBoxStyle.Question, null) == MsgBoxResult.No)
				{
					return;
				}
			}
			
            int i = Information.UBound(intGridSel, 1);
			
            // Rows are removed from the highest index down so that each removal does not shift the
            // rows still to go. A selection of {1, 3} removes row 3, then row 1.
            while (i >= 0)
            {
                grdTrunkFreq.Rows.RemoveAt(intGridSel[i]);
                i--;
            }
			
			ApplyTrunkFreq();
		}
		
		private void grdTrunkFreq_CellContentClick(System.Object sender, System.Windows.Forms.DataGridViewCellEventArgs e)
		{
		}
		
		private void grdTrunkFreq_Click(System.Object sender, System.EventArgs e)
		{

			if (grdTrunkFreq.RowCount > 0)
			{
                // Uses the row of the current cell, 1-based like the other grids.
                Module1.intCurrentChannel = grdTrunkFreq.CurrentCell.RowIndex + 1;
			}
		}
		private void grdTGID_Click(System.Object sender, System.EventArgs e)
		{
			if (grdTGID.RowCount > 0)
			{
				Module1.intCurrentChannel = grdTGID.CurrentRow.Index + 1;
			}
		}
		
		
		private void ProfileFileSaveDlg_FileOk(object sender, System.ComponentModel.CancelEventArgs e)
		{
			string FileName = ProfileFileSaveDlg.FileName;
			
			// An empty name or the bare *.996 pattern saves nothing. Otherwise the name becomes
			// the current file before SaveMyFile runs, so SetFormCaption shows it.
			if (FileName == "" | FileName == "*.996")
				return;
			Module1.strCurrFile = FileName;
			SaveMyFile(ref FileName);
			SetFormCaption();
		}
		
		
		
		
		private void ExportFileDlg_FileOk(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// Accepting the export dialog clears blnUserCancel. A cancelled dialog does not raise
			// FileOk, so the flag keeps whatever value it had.
			blnUserCancel = false;
		}
		
		private void chkTrnAGCA_CheckStateChanged(object sender, System.EventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
			// CheckState is stored as its number: 0 unchecked, 1 checked, 2 indeterminate.
			// LoadData's Check treats any non-zero value as checked.
			Module1.varSite[Module1.intCurrentSys, 0, 0, 29] = Conversions.ToString((int) chkTrnAGCA.CheckState);
		}
		
		private void chkTrnAGCD_CheckStateChanged(object sender, System.EventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
			Module1.varSite[Module1.intCurrentSys, 0, 0, 30] = Conversions.ToString((int) chkTrnAGCD.CheckState);
		}
		
		private void txtTrnNumTag_LostFocus(object sender, System.EventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
			// Field 28 is normalized by MakeItKosherNumTag when focus leaves, and the stored form
			// is written back so the box shows what was saved. The conventional NumTag box writes
			// the same field.
			Module1.varSite[Module1.intCurrentSys, 0, 0, 28] = Mod996.MakeItKosherNumTag(txtTrnNumTag.Text);
			txtTrnNumTag.Text = Module1.varSite[Module1.intCurrentSys, 0, 0, 28];
		}
		
		
		
		private void txtCnvNumTag_LostFocus(object sender, System.EventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
			Module1.varSite[Module1.intCurrentSys, 0, 0, 28] = Mod996.MakeItKosherNumTag(txtCnvNumTag.Text);
			txtCnvNumTag.Text = Module1.varSite[Module1.intCurrentSys, 0, 0, 28];
		}
		
		private void chkCnvAGCA_CheckStateChanged(object sender, System.EventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
			Module1.varSite[Module1.intCurrentSys, 0, 0, 29] = Conversions.ToString((int) chkCnvAGCA.CheckState);
		}
		
		private void chkCnvAGCD_CheckStateChanged(object sender, System.EventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
			Module1.varSite[Module1.intCurrentSys, 0, 0, 30] = Conversions.ToString((int) chkCnvAGCD.CheckState);
		}
		
		private void frmSystemEditor_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
		{
            // The close is cancelled every time, after mnuExitSaveChanges_Click has run, so ending
            // the form is left to that handler.
            mnuExitSaveChanges_Click(this.mnuExitSaveChanges, new System.EventArgs());
            e.Cancel = true;
		}
		
		private void cmbTrnAltPat_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
			// The text maps to a stored code, compared case-sensitively: On is 0, Slow is 1 and
			// Fast is 2. Any other text leaves field 52 as it was but still marks a change.
			// LoadData reads field 52 back as a list index, not by text.
			string tmpStr = cmbTrnAltPat.Text;
			if (Operators.CompareString(tmpStr, "On", false) == 0)
			{
				Module1.varSite[Module1.intCurrentSys, 0, 0, 52] = "0";
			}
			else if (Operators.CompareString(tmpStr, "Slow", false) == 0)
			{
				Module1.varSite[Module1.intCurrentSys, 0, 0, 52] = "1";
			}
			else if (Operators.CompareString(tmpStr, "Fast", false) == 0)
			{
				Module1.varSite[Module1.intCurrentSys, 0, 0, 52] = "2";
			}
			Module1.MarkChange();
		}
		
		private void cmbTrnAltCol_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
			// The colour is stored in upper case. SetCombo in LoadData finds it again because
			// FindStringExact ignores case.
			Module1.varSite[Module1.intCurrentSys, 0, 0, 51] = Strings.UCase(cmbTrnAltCol.Text);
			Module1.MarkChange();
		}
		
		private void cmbTrnP25Wait_SelectedIndexChanged(System.Object sender, System.EventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
			// The trunked P25 wait is kept per site (the group row, field 61), while the
			// conventional one below is kept per system (field 31). LoadData reads each from the
			// same place.
			Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 61] = cmbTrnP25Wait.Text;
			Module1.MarkChange();
		}
		
		private void cmbCnvP25Wait_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
			Module1.varSite[Module1.intCurrentSys, 0, 0, 31] = cmbCnvP25Wait.Text;
			Module1.MarkChange();
		}
		
		private void grdTGID_CurrentCellChanged(System.Object sender, System.EventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
		}
		private void chkTGIDGpsEnabled_CheckedChanged(object sender, System.EventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
			// GPS enable for a group is field 9 of the group row, and the system-level field 9
			// feeds chkSysGPSEnable.
			Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 9] = Conversions.ToString((int) chkTGIDGpsEnabled.CheckState);
		}
		private void chkCnvGrpGPS_CheckedChanged(object eventSender, System.EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 9] = Conversions.ToString((int) chkCnvGrpGPS.CheckState);
		}
		private void cmdCnvGrpGPSEdit_Click(object eventSender, System.EventArgs eventArgs)
		{
			// Conventional groups reuse the talkgroup GPS edit handler.
			cmdTGIDGpsEdit_Click(null, null);
		}
		private void mnuMoveCut_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Runs the same steps as a left-button drop, chosen from the mnuCutCopy menu after a
			// right-button drag.
			Module1.intCurrentSys = this.intDraggedSysNum;
			Module1.intCurrentGroup = this.intDraggedSiteNum;
			Module1.intCurrentChannel = 0;
			this.blnSkipRedraw = true;
			this.mnuCutChannel_Click(null, null);
			
			Module1.intCurrentSys = this.intTargetSys;
			Module1.intCurrentGroup = 0;
			this.blnSkipRedraw = false;
			this.mnuPasteChannel_Click(null, null);
		}
		
		private void mnuMoveCopy_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			// Works like mnuMoveCut_Click but calls copy, so the source keeps its items.
			Module1.intCurrentSys = this.intDraggedSysNum;
			Module1.intCurrentGroup = this.intDraggedSiteNum;
			Module1.intCurrentChannel = 0;
			this.blnSkipRedraw = true;
			this.mnuCopyChannel_Click(null, null);
			
			Module1.intCurrentSys = this.intTargetSys;
			Module1.intCurrentGroup = 0;
			this.blnSkipRedraw = false;
			this.mnuPasteChannel_Click(null, null);
		}
		private void _cmdToolBar_3_Click(System.Object eventSender, System.EventArgs eventArgs)
		{
			this.mnuFilePrint_Click(null, null);
		}
		private void chkTrnSysProtect_CheckStateChanged(object sender, System.EventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
			Module1.varSite[Module1.intCurrentSys, 0, 0, 32] = Conversions.ToString((int) chkTrnSysProtect.CheckState);
		}
		private void chkCnvSysProtect_CheckStateChanged(object eventSender, System.EventArgs eventArgs)
		{
			if (blnBusy)
			{
				return;
			}
			Module1.varSite[Module1.intCurrentSys, 0, 0, 32] = Conversions.ToString((int) chkCnvSysProtect.CheckState);
		}
		private void mnuPopUpCon_Closed(object sender, ToolStripDropDownClosedEventArgs e)
		{
			// Clears the form-wide menu set by treeSystems_MouseDown, so later right clicks on the
			// form do not reopen it.
			ContextMenuStrip = null;
		}
		
		private void chkTrnPriScan_CheckStateChanged(object sender, System.EventArgs e)
		{
			if (blnBusy)
			{
				return;
			}
			Module1.varSite[Module1.intCurrentSys, 0, 0, 54] = Conversions.ToString((int) chkTrnPriScan.CheckState);
		}
		
		private void mnuTreeSortName_Click(System.Object sender, System.EventArgs e)
		{
			// The four sort items act as a single choice, and picking the one already checked does
			// nothing. Otherwise code 0 to 3 is saved, and DrawSystemTree reads it back to order
			// systems by name, by quick key, by type or not at all.
			if (mnuTreeSortName.Checked)
			{
				return;
			}

			mnuTreeSortName.Checked = true;
            mnuTreeSortQK.Checked = false;
			mnuTreeSortType.Checked = false;
			mnuTreeSortNone.Checked = false;
			
			Interaction.SaveSetting("FreeSCAN", "Settings", "SortOrder", "0");
						
			DrawSystemTree();
		}
		
		private void mnuTreeSortQK_Click(System.Object sender, System.EventArgs e)
		{
			if (mnuTreeSortQK.Checked)
			{
				return;
			}

			mnuTreeSortQK.Checked = true;
            mnuTreeSortName.Checked = false;
			mnuTreeSortType.Checked = false;
			mnuTreeSortNone.Checked = false;
			Interaction.SaveSetting("FreeSCAN", "Settings", "SortOrder", "1");
						
			DrawSystemTree();
		}
		
		private void mnuTreeSortType_Click(System.Object sender, System.EventArgs e)
		{
			if (mnuTreeSortType.Checked)
			{
				return;
			}

			mnuTreeSortType.Checked = true;
			mnuTreeSortName.Checked = false;
			mnuTreeSortQK.Checked = false;
			mnuTreeSortNone.Checked = false;
			Interaction.SaveSetting("FreeSCAN", "Settings", "SortOrder", "2");
						
			DrawSystemTree();
		}
		private void mnuTreeSortNone_Click(System.Object sender, System.EventArgs e)
		{
			if (mnuTreeSortNone.Checked)
			{
				return;
			}

			mnuTreeSortNone.Checked = true;
            mnuTreeSortName.Checked = false;
			mnuTreeSortType.Checked = false;
			mnuTreeSortQK.Checked = false;
			Interaction.SaveSetting("FreeSCAN", "Settings", "SortOrder", "3");
						
			DrawSystemTree();
		}

	}
}

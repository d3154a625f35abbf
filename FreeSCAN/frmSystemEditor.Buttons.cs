/*
 * Click handlers and layout code of the system editor. The three justify handlers map the clicked
 * button's index in its control array to L, C or R and pass the field text to frmJust.Justify.
 * Several handlers only forward to other handlers or menu routines of the same class. FormReSize
 * gives every detail panel the same bounds beside the tree. ApplyTrunkFreq replaces the current
 * group's rows in Module1.strTrunkFreq with the grid's rows. Saving the fleet map and applying
 * trunk frequencies end with Module1.MarkChange.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
    internal partial class frmSystemEditor : System.Windows.Forms.Form
    {
        private void cmdJustTGID_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // Index 0 gives L, 1 gives C, and any other index gives R.
            short Index = cmdJustTGID.GetIndex((Button)eventSender);
            string strAlign;
            switch (Index)
            {
                case 0:
                    strAlign = "L";
                    break;
                case 1:
                    strAlign = "C";
                    break;
                default:
                    strAlign = "R";
                    break;
            }
            string strText = txtTGIDGroupName.Text;
            // Justify takes both values by ref, and its return value replaces the field.
            txtTGIDGroupName.Text = FreeSCAN.My.MyProject.Forms.frmJust.Justify(ref strText, ref strAlign);
        }

        private void cmdJustTrnSite_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // Same index mapping as the TGID handler.
            short Index = cmdJustTrnSite.GetIndex((Button)eventSender);
            string strAlign;
            switch (Index)
            {
                case 0:
                    strAlign = "L";
                    break;
                case 1:
                    strAlign = "C";
                    break;
                default:
                    strAlign = "R";
                    break;
            }
            string strText = txtTrunkSiteName.Text;
            txtTrunkSiteName.Text = FreeSCAN.My.MyProject.Forms.frmJust.Justify(ref strText, ref strAlign);
        }

        private void cmdJustTrnSys_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            short Index = cmdJustTrnSys.GetIndex((Button)eventSender);
            string strAlign;
            switch (Index)
            {
                case 0:
                    strAlign = "L";
                    break;
                case 1:
                    strAlign = "C";
                    break;
                default:
                    strAlign = "R";
                    break;
            }
            string strText = txtTrunkSysName.Text;
            txtTrunkSysName.Text = FreeSCAN.My.MyProject.Forms.frmJust.Justify(ref strText, ref strAlign);
        }

        private void cmdMoveDownTGID_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // Moving a talkgroup reuses the conventional channel move, with that button passed as
            // the sender.
            cmdConvChannelMoveDown_Click(cmdConvChannelMoveDown, new System.EventArgs());
        }

        private void cmdMoveUpTGID_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            cmdConvChanMoveUp_Click(cmdConvChanMoveUp, new System.EventArgs());
        }

        private void cmdNewSite_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            CreateNewSite();
        }

        private void cmdNewSys_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            mnuCreateNewSystem_Click();
        }

        public void FormReSize()
        {
            int ss;
            int st;
            int bidx;
            int btop;
            // Each margin result goes through MakePositive before it is used. For example, a split
            // container 300 pixels high gives 280 before that call.
            long lngSize = SplitContainer1.Height - 20;
            ss = (int)Module1.MakePositive(ref lngSize);
            lngSize = this.Width - 20;
            SplitContainer1.Width = (int)Module1.MakePositive(ref lngSize);
            treeSystems.Height = ss;
            lngSize = SplitContainer1.Panel2.Width - 10;
            st = (int)Module1.MakePositive(ref lngSize);

            bidx = 10;
            btop = treeSystems.Top + 3;

            // While blnBusy is set, only the split container and the tree are resized, and the
            // panels keep their old bounds.
            if (blnBusy)
                return;

            // Every panel sits 10 pixels from the left and 3 below the tree's top and takes the
            // tree's height, so whichever one is shown fills the same area.
            frmGroupConv.Height = ss;
            frmGroupConv.Left = bidx;
            frmGroupConv.Top = btop;
            frmGroupConv.Width = st;

            frmGroupTrunk.Height = treeSystems.Height;
            frmGroupTrunk.Left = bidx;
            frmGroupTrunk.Top = btop;
            frmGroupTrunk.Width = st;

            frmTrunkSys.Height = treeSystems.Height;
            frmTrunkSys.Left = bidx;
            frmTrunkSys.Top = btop;
            frmTrunkSys.Width = st;

            frmFleetMap.Height = treeSystems.Height;
            frmFleetMap.Left = bidx;
            frmFleetMap.Width = st;
            frmFleetMap.Top = btop;

            frmSiteOptConv[0].Height = treeSystems.Height;
            frmSiteOptConv[0].Left = bidx;
            frmSiteOptConv[0].Top = btop;
            frmSiteOptConv[0].Width = st;

            tabTrunkSite.Height = treeSystems.Height;
            tabTrunkSite.Left = bidx;
            tabTrunkSite.Top = btop;
            tabTrunkSite.Width = st;

            // The trunk frequency grid is 70 pixels shorter than the tree.
            grdTrunkFreq.Height = treeSystems.Height - 70;
        }

        private void cmdSaveAPCOBP_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
        }

        private void cmdSaveFleetMap_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            string newfleet = null;
            // A combo text of custom in any letter case stores 16. Any other text stores the
            // number shown minus one, for example "3" gives "2".
            if (Strings.UCase(cmbFleetMap.Text) == Strings.Trim("CUSTOM"))
            {
                Module1.varSite[Module1.intCurrentSys, 0, 0, 16] = "16";
            }
            else
            {
                Module1.varSite[Module1.intCurrentSys, 0, 0, 16] = Convert.ToString(Conversion.Val(cmbFleetMap.Text) - 1);
            }

            // The eight size codes are joined as two-digit numbers, each after a "!", so 4 and 12
            // give "!04!12". A non-numeric box gives "!00".
            for (int Aidx = 0; Aidx <= 7; Aidx++)
            {
                newfleet = newfleet + "!" + Conversion.Val(cmbSizeCode[(short)Aidx].Text).ToString("00");
            }

            Module1.varSite[Module1.intCurrentSys, 0, 0, 17] = newfleet;
            string strMode = "TrunkSysSetup";
            // After saving, the view returns to the trunked system setup.
            ViewMode(ref strMode);
            string strStat = "New fleet mapping saved.";
            DispStat(ref strStat);
            Module1.MarkChange();
        }

        public void ApplyTrunkFreq()
        {
            int i;
            // Every row whose column 2 matches the current group's ID is cleared first, so the
            // grid becomes that group's only list.
            for (i = 1; i <= Module1.MaxTrunkFreq; i++)
            {
                if (Operators.CompareString(Module1.strTrunkFreq[i, 2], Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10], false) == 0)
                {
                    Module1.strTrunkFreq[i, 0] = null;
                    Module1.strTrunkFreq[i, 1] = null;
                    Module1.strTrunkFreq[i, 2] = null;
                    Module1.strTrunkFreq[i, 3] = null;
                    Module1.strTrunkFreq[i, 4] = null;
                    Module1.strTrunkFreq[i, 5] = null;
                }
            }

            if (grdTrunkFreq.RowCount != 0)
            {
                // Each grid row takes the first row with an empty column 2, searching from 1 to
                // MaxTrunkFreq. When no such row is left, that grid row is not stored.
                for (int ridx = 0; ridx <= grdTrunkFreq.RowCount - 1; ridx++)
                {
                    for (i = 1; i <= Module1.MaxTrunkFreq; i++)
                    {
                        if (string.IsNullOrEmpty(Module1.strTrunkFreq[i, 2]))
                        {
                            Module1.strTrunkFreq[i, 0] = Convert.ToString(grdTrunkFreq[0, ridx].Value);
                            Module1.strTrunkFreq[i, 1] = Convert.ToString(grdTrunkFreq[1, ridx].Value);
                            Module1.strTrunkFreq[i, 2] = Module1.varSite[Module1.intCurrentSys, Module1.intCurrentGroup, 0, 10];
                            {
                                // Grid column 2 goes through MakeBinary by ref. The cell shows the
                                // text MakeBinary leaves, and the number it returns goes to column
                                // 3.
                                DataGridViewCell withBlock = grdTrunkFreq[2, ridx];
                                string strBinary = Convert.ToString(withBlock.Value);
                                int intBinary = Module1.MakeBinary(ref strBinary);
                                withBlock.Value = strBinary;
                                Module1.strTrunkFreq[i, 3] = Convert.ToString(intBinary);
                            }
                            // Grid column 4 goes to column 4, and grid column 3 goes to column 5.
                            Module1.strTrunkFreq[i, 4] = Convert.ToString(grdTrunkFreq[4, ridx].Value);
                            Module1.strTrunkFreq[i, 5] = Convert.ToString(grdTrunkFreq[3, ridx].Value);
                            break;
                        }
                    }
                }
            }
            Module1.MarkChange();
        }

        private void cmdToolBar_Click(System.Object eventSender, System.EventArgs eventArgs)
        {
            // Index 0 runs the File New menu handler, and 4 to 6 run the download, upload and
            // control menu handlers. Any other index does nothing.
            switch (cmdToolBar.GetIndex((Button)eventSender))
            {
                case 0:
                    mnuFileNew_Click(mnuFileNew, new System.EventArgs());
                    break;
                case 1:
                    break;
                case 2:
                    break;
                case 3:
                    break;
                case 4: //Download
                    mnuToolsDL_Click(mnuToolsDL, new System.EventArgs());
                    break;
                case 5: //Upload
                    mnuToolsUL_Click(mnuToolsUL, new System.EventArgs());
                    break;
                case 6: //Control Head
                    mnuToolsControl_Click(mnuToolsControl, new System.EventArgs());
                    break;
            }
        }

        private void frmSystemEditor_Activated(System.Object eventSender, System.EventArgs eventArgs)
        {
            FormReSize();
            // blnSplashed makes the splash come forward only on the first activation while it is
            // visible.
            if (FreeSCAN.My.MyProject.Forms.frmSplash.Visible & ! blnSplashed)
            {
                FreeSCAN.My.MyProject.Forms.frmSplash.Activate();
                blnSplashed = true;
            }

            // A saved Blind value of 1 shows the Action menu. Any other value hides it, and a
            // missing setting reads as "0".
            double trouble = Conversion.Val(Interaction.GetSetting("FreeSCAN", "Settings", "Blind", "0"));
            if (trouble == 1)
            {
                ActionToolStripMenuItem.Visible = true;
            }
            else
            {
                ActionToolStripMenuItem.Visible = false;
            }

            // An empty tree switches the view to OFF.
            if (treeSystems.Nodes.Count == 0)
            {
                string strMode = "OFF";
                ViewMode(ref strMode);
            }

            // When blnVirtControlStartup is set, the first activation clears it and hides the
            // editor, and later activations leave the editor visible.
            if (blnVirtControlStartup)
            {
                blnVirtControlStartup = false;
                this.Visible = false;
            }
        }
    }
}

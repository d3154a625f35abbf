using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	internal partial class lblSiteNote : Form
	{
		public void BandplanToolStripMenuItem_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbAPCO_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void chkConvGroupLockout_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void chkTGIDGroupLockout_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void chkICall_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void chkMotDigEndCode_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void chkMotStatusBit_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void chkUseMotEndCode_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void chkSysGPSEnable_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void chkQGLCnv_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void chkQGLTrn_CheckStateChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbConvDelayTime_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbConvHoldTime_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbConvStartupKey_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbConvState_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbQuickKey_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbSiteState_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbTGIDGroupQuickkey_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbConvGroupQuickKey_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbTrnEmergAlertLevel_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbTrnEmergAlertType_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbTrnSysQK_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbTrunkSysDelay_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbTrnSysType_SelectedIndexChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmbTrnSysType_TextChanged(object eventSender, EventArgs eventArgs)
		{
		}

		public void txtP25NacSearch_LostFocus(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdEditFleetMap_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdJust_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdJustCnvGrp_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdJustCnvSys_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdJustTGIDChan_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void mnuEditJustChan_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdSysGPS_Click(object eventSender, EventArgs eventArgs)
		{
		}

		public void cmdTGIDGpsEdit_Click(object eventSender, EventArgs eventArgs)
		{
		}

		private void grdConvChan_CellValueChanged(object sender, DataGridViewCellEventArgs e)
		{
		}

		private void grdTGID_CellValueChanged(object sender, DataGridViewCellEventArgs e)
		{
		}

		private void grdTrunkFreq_CellEndEdit(object sender, DataGridViewCellEventArgs e)
		{
		}

		private void grdAPCO_CellEndEdit(object sender, DataGridViewCellEventArgs e)
		{
		}

		private void grdReband_CellValueChanged(object sender, DataGridViewCellEventArgs e)
		{
		}

		private void txtP25NacSearch_KeyPress(object sender, KeyPressEventArgs e)
		{
		}
	}
}

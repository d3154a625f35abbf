/*
 * Properties that store the form's controls in backing fields. The tab control and the trunk site
 * name box also move their event handler from the old control to the new one whenever the property
 * is assigned, so the handler follows whatever control the property holds. The setters lock the
 * form instance, so only one assignment runs at a time.
 */
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace FreeSCAN
{
	// The controls the form's code uses that no other file gives a property.
	internal partial class frmSystemEditor : Form
	{
		public virtual TabControl tabTrunkSite
		{
			get
			{
				return _tabTrunkSite;
			}
			// Synchronized makes the setter hold a lock on this form for its whole body.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// Two delegates built from the same method on the same instance compare equal, so
				// -= removes the one added by the previous assignment. Assigning null detaches the
				// old tab and attaches nothing.
				EventHandler handler = tabTrunkSite_SelectedIndexChanged;
				if (_tabTrunkSite != null)
				{
					_tabTrunkSite.SelectedIndexChanged -= handler;
				}
				_tabTrunkSite = value;
				if (_tabTrunkSite != null)
				{
					_tabTrunkSite.SelectedIndexChanged += handler;
				}
			}
		}

		public virtual TextBox txtTrunkSiteName
		{
			get
			{
				return _txtTrunkSiteName;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// The same rewiring for TextChanged, so typing in this box reaches
				// txtTrunkSiteName_TextChanged.
				EventHandler handler = txtTrunkSiteName_TextChanged;
				if (_txtTrunkSiteName != null)
				{
					_txtTrunkSiteName.TextChanged -= handler;
				}
				_txtTrunkSiteName = value;
				if (_txtTrunkSiteName != null)
				{
					_txtTrunkSiteName.TextChanged += handler;
				}
			}
		}

		public virtual GroupBox frmFleetMap
		{
			get
			{
				return _frmFleetMap;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// This property and all those after it only store the control; no events are
				// attached.
				_frmFleetMap = value;
			}
		}

		public virtual SplitContainer SplitContainer1
		{
			get
			{
				return _SplitContainer1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_SplitContainer1 = value;
			}
		}

		public virtual ComboBox cmbFleetMap
		{
			get
			{
				return _cmbFleetMap;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_cmbFleetMap = value;
			}
		}

		/// <summary>
		/// These grid columns are the ones the simple-view check boxes hide and show.
		/// </summary>
		public virtual DataGridViewCheckBoxColumn colTapeOut
		{
			get
			{
				return _colTapeOut;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_colTapeOut = value;
			}
		}

		public virtual DataGridViewTextBoxColumn grdConvChan_NAC
		{
			get
			{
				return _grdConvChan_NAC;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_grdConvChan_NAC = value;
			}
		}

		public virtual DataGridViewComboBoxColumn grdConvChan_AltTone
		{
			get
			{
				return _grdConvChan_AltTone;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_grdConvChan_AltTone = value;
			}
		}

		public virtual DataGridViewComboBoxColumn grdConvChan_AltLevel
		{
			get
			{
				return _grdConvChan_AltLevel;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_grdConvChan_AltLevel = value;
			}
		}

		public virtual DataGridViewComboBoxColumn grdConvChan_AltColor
		{
			get
			{
				return _grdConvChan_AltColor;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_grdConvChan_AltColor = value;
			}
		}

		public virtual DataGridViewComboBoxColumn grdConvChan_AltPattern
		{
			get
			{
				return _grdConvChan_AltPattern;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_grdConvChan_AltPattern = value;
			}
		}

		public virtual DataGridViewComboBoxColumn grdConvChan_VolOffset
		{
			get
			{
				return _grdConvChan_VolOffset;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_grdConvChan_VolOffset = value;
			}
		}

		public virtual DataGridViewTextBoxColumn grdConvChan_NumTag
		{
			get
			{
				return _grdConvChan_NumTag;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_grdConvChan_NumTag = value;
			}
		}

		public virtual DataGridViewCheckBoxColumn grdConvChan_RecOut
		{
			get
			{
				return _grdConvChan_RecOut;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_grdConvChan_RecOut = value;
			}
		}

		public virtual DataGridViewComboBoxColumn grdConvChan_Step
		{
			get
			{
				return _grdConvChan_Step;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_grdConvChan_Step = value;
			}
		}

		public virtual DataGridViewComboBoxColumn grdTGID_VolOffset
		{
			get
			{
				return _grdTGID_VolOffset;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_grdTGID_VolOffset = value;
			}
		}

		public virtual DataGridViewTextBoxColumn grdTGID_NumTag
		{
			get
			{
				return _grdTGID_NumTag;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_grdTGID_NumTag = value;
			}
		}
	}
}

/*
 * Exposes the editor form's system, site and talkgroup controls as overridable properties over
 * private backing fields, so the rest of the form reaches each control through one accessor. Every
 * setter carries MethodImplOptions.Synchronized, which locks the form instance while it runs,
 * whereas every getter returns the field without locking. Setters for controls the form reacts to
 * move the form's handler from the control being replaced to the new one: detach from the old
 * value, store, then attach to the new value, with a null guard on each side. Setters for labels,
 * group boxes and the numbered buttons, check boxes and radio buttons store the value and attach
 * nothing.
 */
namespace FreeSCAN
{
	using Microsoft.VisualBasic.CompilerServices;
	using System;
	using System.Runtime.CompilerServices;
	using System.Windows.Forms;

	internal partial class frmSystemEditor : Form
	{
		/// <summary>
		/// The two _optConvTapeOut radio buttons are stored with no handler attached, so nothing in
		/// the form reacts through these setters when either is checked; their Checked state counts
		/// only when some code reads it.
		/// </summary>
		public virtual System.Windows.Forms.RadioButton _optConvTapeOut_1
		{
			get
			{
				return this.__optConvTapeOut_1;
			}
			// MethodImplOptions.Synchronized on an instance accessor locks the form object itself,
			// so two threads setting controls on the same form run their setters one after
			// another. The getters take no lock and may see either the old or the new control.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__optConvTapeOut_1 = value;
			}
		}

		public virtual System.Windows.Forms.RadioButton _optConvTapeOut_0
		{
			get
			{
				return this.__optConvTapeOut_0;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__optConvTapeOut_0 = value;
			}
		}

		/// <summary>
		/// Frame13, like every group box here, is only stored; replacing the field swaps the
		/// reference and neither moves the old box's child controls nor rewires them.
		/// </summary>
		public virtual System.Windows.Forms.GroupBox Frame13
		{
			get
			{
				return this._Frame13;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._Frame13 = value;
			}
		}

		/// <summary>
		/// Builds a new EventHandler on every set, yet the -= below still removes the earlier
		/// subscription, because delegates for the same method on the same form compare equal. So
		/// assigning the same combo box twice leaves one subscription, and assigning a different
		/// box leaves the old one silent.
		/// </summary>
		public virtual System.Windows.Forms.ComboBox cmbConvStartupKey
		{
			get
			{
				return this._cmbConvStartupKey;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmbConvStartupKey_SelectedIndexChanged);
				ComboBox box = this._cmbConvStartupKey;
				if (box != null)
				{
					// Detaching must come before the field is overwritten: once the field holds
					// the new box, the old one is unreachable here and would go on calling
					// cmbConvStartupKey_SelectedIndexChanged for a control the form no longer
					// tracks.
					box.SelectedIndexChanged -= handler;
				}
				this._cmbConvStartupKey = value;
				box = this._cmbConvStartupKey;
				// Tests the field after the store; a null value passes through with the handler
				// already detached, which leaves no box wired at all.
				if (box != null)
				{
					box.SelectedIndexChanged += handler;
				}
			}
		}

		/// <summary>
		/// SelectedIndexChanged fires when SelectedIndex changes from code as well as from the
		/// user, so filling or preselecting this box while it is wired also runs
		/// cmbConvDelayTime_SelectedIndexChanged.
		/// </summary>
		public virtual System.Windows.Forms.ComboBox cmbConvDelayTime
		{
			get
			{
				return this._cmbConvDelayTime;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmbConvDelayTime_SelectedIndexChanged);
				ComboBox box = this._cmbConvDelayTime;
				if (box != null)
				{
					box.SelectedIndexChanged -= handler;
				}
				this._cmbConvDelayTime = value;
				box = this._cmbConvDelayTime;
				if (box != null)
				{
					box.SelectedIndexChanged += handler;
				}
			}
		}

		/// <summary>
		/// The handler is moved only by this setter; a box stored straight into _cmbConvHoldTime,
		/// bypassing the property, would never get cmbConvHoldTime_SelectedIndexChanged.
		/// </summary>
		public virtual System.Windows.Forms.ComboBox cmbConvHoldTime
		{
			get
			{
				return this._cmbConvHoldTime;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmbConvHoldTime_SelectedIndexChanged);
				ComboBox box = this._cmbConvHoldTime;
				if (box != null)
				{
					box.SelectedIndexChanged -= handler;
				}
				this._cmbConvHoldTime = value;
				box = this._cmbConvHoldTime;
				if (box != null)
				{
					box.SelectedIndexChanged += handler;
				}
			}
		}

		/// <summary>
		/// Button.Click comes from a mouse click, from Space or Enter while the button has focus,
		/// and from PerformClick, and each of these reaches cmdSysGPS_Click through this single
		/// subscription.
		/// </summary>
		public virtual System.Windows.Forms.Button cmdSysGPS
		{
			get
			{
				return this._cmdSysGPS;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmdSysGPS_Click);
				Button button = this._cmdSysGPS;
				if (button != null)
				{
					button.Click -= handler;
				}
				this._cmdSysGPS = value;
				button = this._cmdSysGPS;
				if (button != null)
				{
					button.Click += handler;
				}
			}
		}

		/// <summary>
		/// Listens on CheckStateChanged rather than CheckedChanged; for a two-state box both fire
		/// together, but only CheckStateChanged reports a move between Checked and Indeterminate,
		/// since Checked is true in both.
		/// </summary>
		public virtual System.Windows.Forms.CheckBox chkSysGPSEnable
		{
			get
			{
				return this._chkSysGPSEnable;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.chkSysGPSEnable_CheckStateChanged);
				CheckBox checkBox = this._chkSysGPSEnable;
				if (checkBox != null)
				{
					checkBox.CheckStateChanged -= handler;
				}
				this._chkSysGPSEnable = value;
				checkBox = this._chkSysGPSEnable;
				if (checkBox != null)
				{
					checkBox.CheckStateChanged += handler;
				}
			}
		}

		/// <summary>
		/// _Label27_2 and the _Label59 labels that follow are display-only; their setters attach
		/// nothing.
		/// </summary>
		public virtual System.Windows.Forms.Label _Label27_2
		{
			get
			{
				return this.__Label27_2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__Label27_2 = value;
			}
		}

		public virtual System.Windows.Forms.Label _Label59_18
		{
			get
			{
				return this.__Label59_18;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__Label59_18 = value;
			}
		}

		public virtual System.Windows.Forms.Label _Label59_17
		{
			get
			{
				return this.__Label59_17;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__Label59_17 = value;
			}
		}

		/// <summary>
		/// lblSysLong, lblSysLat and lblSysRange are plain labels with no handler; what they show
		/// is whatever code last wrote to their Text.
		/// </summary>
		public virtual System.Windows.Forms.Label lblSysLong
		{
			get
			{
				return this._lblSysLong;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._lblSysLong = value;
			}
		}

		public virtual System.Windows.Forms.Label lblSysLat
		{
			get
			{
				return this._lblSysLat;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._lblSysLat = value;
			}
		}

		public virtual System.Windows.Forms.Label lblSysRange
		{
			get
			{
				return this._lblSysRange;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._lblSysRange = value;
			}
		}

		public virtual System.Windows.Forms.GroupBox Frame3
		{
			get
			{
				return this._Frame3;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._Frame3 = value;
			}
		}

		/// <summary>
		/// Same swap as the other combo boxes; cmbQuickKey_SelectedIndexChanged runs only for the
		/// box currently held in _cmbQuickKey.
		/// </summary>
		public virtual System.Windows.Forms.ComboBox cmbQuickKey
		{
			get
			{
				return this._cmbQuickKey;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmbQuickKey_SelectedIndexChanged);
				ComboBox box = this._cmbQuickKey;
				if (box != null)
				{
					box.SelectedIndexChanged -= handler;
				}
				this._cmbQuickKey = value;
				box = this._cmbQuickKey;
				if (box != null)
				{
					box.SelectedIndexChanged += handler;
				}
			}
		}

		/// <summary>
		/// TextChanged fires for each change to Text, typed or assigned, so txtSiteName_TextChanged
		/// also runs, once per change, when code loads a site name into the box.
		/// </summary>
		public virtual System.Windows.Forms.TextBox txtSiteName
		{
			get
			{
				return this._txtSiteName;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.txtSiteName_TextChanged);
				TextBox box = this._txtSiteName;
				if (box != null)
				{
					box.TextChanged -= handler;
				}
				this._txtSiteName = value;
				box = this._txtSiteName;
				if (box != null)
				{
					box.TextChanged += handler;
				}
			}
		}

		public virtual System.Windows.Forms.Label _Label28_25
		{
			get
			{
				return this.__Label28_25;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__Label28_25 = value;
			}
		}

		public virtual System.Windows.Forms.Label _Label28_35
		{
			get
			{
				return this.__Label28_35;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__Label28_35 = value;
			}
		}

		public virtual System.Windows.Forms.Label _Label28_34
		{
			get
			{
				return this.__Label28_34;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__Label28_34 = value;
			}
		}

		public virtual System.Windows.Forms.Label _Label28_24
		{
			get
			{
				return this.__Label28_24;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__Label28_24 = value;
			}
		}

		public virtual System.Windows.Forms.GroupBox _frmSiteOptConv_0
		{
			get
			{
				return this.__frmSiteOptConv_0;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__frmSiteOptConv_0 = value;
			}
		}

		/// <summary>
		/// Moves two handlers, SelectedIndexChanged and TextChanged, and detaches both from the old
		/// box before attaching either to the new one, so the pair always sits on a single control.
		/// Picking a list item changes both the index and the text, so one pick can run both
		/// handlers.
		/// </summary>
		public virtual System.Windows.Forms.ComboBox cmbTrnSysType
		{
			get
			{
				return this._cmbTrnSysType;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmbTrnSysType_SelectedIndexChanged);
				EventHandler handler2 = new EventHandler(this.cmbTrnSysType_TextChanged);
				ComboBox box = this._cmbTrnSysType;
				if (box != null)
				{
					box.SelectedIndexChanged -= handler;
					box.TextChanged -= handler2;
				}
				this._cmbTrnSysType = value;
				box = this._cmbTrnSysType;
				if (box != null)
				{
					box.SelectedIndexChanged += handler;
					box.TextChanged += handler2;
				}
			}
		}

		/// <summary>
		/// The three _cmdJustTrnSys buttons, like the other numbered buttons in this file, get no
		/// Click handler from their setters.
		/// </summary>
		public virtual System.Windows.Forms.Button _cmdJustTrnSys_0
		{
			get
			{
				return this.__cmdJustTrnSys_0;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__cmdJustTrnSys_0 = value;
			}
		}

		public virtual System.Windows.Forms.Button _cmdJustTrnSys_1
		{
			get
			{
				return this.__cmdJustTrnSys_1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__cmdJustTrnSys_1 = value;
			}
		}

		public virtual System.Windows.Forms.Button _cmdJustTrnSys_2
		{
			get
			{
				return this.__cmdJustTrnSys_2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__cmdJustTrnSys_2 = value;
			}
		}

		/// <summary>
		/// The ten _chkQGLTrn check boxes, declared from 10 down to 1, are stored without handlers,
		/// so ticking one raises nothing the form listens to through these properties.
		/// </summary>
		public virtual System.Windows.Forms.CheckBox _chkQGLTrn_10
		{
			get
			{
				return this.__chkQGLTrn_10;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__chkQGLTrn_10 = value;
			}
		}

		public virtual System.Windows.Forms.CheckBox _chkQGLTrn_9
		{
			get
			{
				return this.__chkQGLTrn_9;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__chkQGLTrn_9 = value;
			}
		}

		public virtual System.Windows.Forms.CheckBox _chkQGLTrn_8
		{
			get
			{
				return this.__chkQGLTrn_8;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__chkQGLTrn_8 = value;
			}
		}

		public virtual System.Windows.Forms.CheckBox _chkQGLTrn_7
		{
			get
			{
				return this.__chkQGLTrn_7;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__chkQGLTrn_7 = value;
			}
		}

		public virtual System.Windows.Forms.CheckBox _chkQGLTrn_6
		{
			get
			{
				return this.__chkQGLTrn_6;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__chkQGLTrn_6 = value;
			}
		}

		public virtual System.Windows.Forms.CheckBox _chkQGLTrn_5
		{
			get
			{
				return this.__chkQGLTrn_5;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__chkQGLTrn_5 = value;
			}
		}

		public virtual System.Windows.Forms.CheckBox _chkQGLTrn_4
		{
			get
			{
				return this.__chkQGLTrn_4;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__chkQGLTrn_4 = value;
			}
		}

		public virtual System.Windows.Forms.CheckBox _chkQGLTrn_3
		{
			get
			{
				return this.__chkQGLTrn_3;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__chkQGLTrn_3 = value;
			}
		}

		public virtual System.Windows.Forms.CheckBox _chkQGLTrn_2
		{
			get
			{
				return this.__chkQGLTrn_2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__chkQGLTrn_2 = value;
			}
		}

		public virtual System.Windows.Forms.CheckBox _chkQGLTrn_1
		{
			get
			{
				return this.__chkQGLTrn_1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__chkQGLTrn_1 = value;
			}
		}

		/// <summary>
		/// The _optTrnRecord radio buttons, numbered 2 down to 0, are likewise stored only; no
		/// handler sees a change between them.
		/// </summary>
		public virtual System.Windows.Forms.RadioButton _optTrnRecord_2
		{
			get
			{
				return this.__optTrnRecord_2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__optTrnRecord_2 = value;
			}
		}

		public virtual System.Windows.Forms.RadioButton _optTrnRecord_1
		{
			get
			{
				return this.__optTrnRecord_1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__optTrnRecord_1 = value;
			}
		}

		public virtual System.Windows.Forms.RadioButton _optTrnRecord_0
		{
			get
			{
				return this.__optTrnRecord_0;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__optTrnRecord_0 = value;
			}
		}

		public virtual System.Windows.Forms.GroupBox Frame14
		{
			get
			{
				return this._Frame14;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._Frame14 = value;
			}
		}

		/// <summary>
		/// Radio buttons in one container raise CheckedChanged on the button being checked and on
		/// the one being cleared, so if optIDSearch and optIDScan share a container, a single click
		/// runs both their handlers. Each handler can tell which side it is on from its sender's
		/// Checked value.
		/// </summary>
		public virtual System.Windows.Forms.RadioButton optIDSearch
		{
			get
			{
				return this._optIDSearch;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.optIDSearch_CheckedChanged);
				RadioButton radioButton = this._optIDSearch;
				if (radioButton != null)
				{
					radioButton.CheckedChanged -= handler;
				}
				this._optIDSearch = value;
				radioButton = this._optIDSearch;
				if (radioButton != null)
				{
					radioButton.CheckedChanged += handler;
				}
			}
		}

		public virtual System.Windows.Forms.RadioButton optIDScan
		{
			get
			{
				return this._optIDScan;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.optIDScan_CheckedChanged);
				RadioButton radioButton = this._optIDScan;
				if (radioButton != null)
				{
					radioButton.CheckedChanged -= handler;
				}
				this._optIDScan = value;
				radioButton = this._optIDScan;
				if (radioButton != null)
				{
					radioButton.CheckedChanged += handler;
				}
			}
		}

		public virtual System.Windows.Forms.GroupBox Frame6
		{
			get
			{
				return this._Frame6;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._Frame6 = value;
			}
		}

		/// <summary>
		/// cmbTrunkSysDelay_SelectedIndexChanged follows the box held in _cmbTrunkSysDelay;
		/// swapping the box moves the handler, so the old box stops reporting.
		/// </summary>
		public virtual System.Windows.Forms.ComboBox cmbTrunkSysDelay
		{
			get
			{
				return this._cmbTrunkSysDelay;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmbTrunkSysDelay_SelectedIndexChanged);
				ComboBox box = this._cmbTrunkSysDelay;
				if (box != null)
				{
					box.SelectedIndexChanged -= handler;
				}
				this._cmbTrunkSysDelay = value;
				box = this._cmbTrunkSysDelay;
				if (box != null)
				{
					box.SelectedIndexChanged += handler;
				}
			}
		}

		/// <summary>
		/// As with txtSiteName, each keystroke in the trunk system name raises TextChanged, so
		/// txtTrunkSysName_TextChanged runs per character rather than once per finished edit.
		/// </summary>
		public virtual System.Windows.Forms.TextBox txtTrunkSysName
		{
			get
			{
				return this._txtTrunkSysName;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.txtTrunkSysName_TextChanged);
				TextBox box = this._txtTrunkSysName;
				if (box != null)
				{
					box.TextChanged -= handler;
				}
				this._txtTrunkSysName = value;
				box = this._txtTrunkSysName;
				if (box != null)
				{
					box.TextChanged += handler;
				}
			}
		}

		/// <summary>
		/// cmdEditFleetMap_Click is attached to whichever button this property last received.
		/// </summary>
		public virtual System.Windows.Forms.Button cmdEditFleetMap
		{
			get
			{
				return this._cmdEditFleetMap;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmdEditFleetMap_Click);
				Button button = this._cmdEditFleetMap;
				if (button != null)
				{
					button.Click -= handler;
				}
				this._cmdEditFleetMap = value;
				button = this._cmdEditFleetMap;
				if (button != null)
				{
					button.Click += handler;
				}
			}
		}

		/// <summary>
		/// optEDACSIDDec and optEDACSIDAFS form a second pair with separate handlers; as with the
		/// ID scan pair, a switch between them within one container raises CheckedChanged on both
		/// buttons.
		/// </summary>
		public virtual System.Windows.Forms.RadioButton optEDACSIDDec
		{
			get
			{
				return this._optEDACSIDDec;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.optEDACSIDDec_CheckedChanged);
				RadioButton radioButton = this._optEDACSIDDec;
				if (radioButton != null)
				{
					radioButton.CheckedChanged -= handler;
				}
				this._optEDACSIDDec = value;
				radioButton = this._optEDACSIDDec;
				if (radioButton != null)
				{
					radioButton.CheckedChanged += handler;
				}
			}
		}

		public virtual System.Windows.Forms.RadioButton optEDACSIDAFS
		{
			get
			{
				return this._optEDACSIDAFS;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.optEDACSIDAFS_CheckedChanged);
				RadioButton radioButton = this._optEDACSIDAFS;
				if (radioButton != null)
				{
					radioButton.CheckedChanged -= handler;
				}
				this._optEDACSIDAFS = value;
				radioButton = this._optEDACSIDAFS;
				if (radioButton != null)
				{
					radioButton.CheckedChanged += handler;
				}
			}
		}

		public virtual System.Windows.Forms.GroupBox Frame8
		{
			get
			{
				return this._Frame8;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._Frame8 = value;
			}
		}

		/// <summary>
		/// chkMotDigEndCode, chkMotStatusBit, chkUseMotEndCode and chkICall each move their own
		/// CheckStateChanged handler; changing one box's state from code runs its handler just as a
		/// click does.
		/// </summary>
		public virtual System.Windows.Forms.CheckBox chkMotDigEndCode
		{
			get
			{
				return this._chkMotDigEndCode;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.chkMotDigEndCode_CheckStateChanged);
				CheckBox checkBox = this._chkMotDigEndCode;
				if (checkBox != null)
				{
					checkBox.CheckStateChanged -= handler;
				}
				this._chkMotDigEndCode = value;
				checkBox = this._chkMotDigEndCode;
				if (checkBox != null)
				{
					checkBox.CheckStateChanged += handler;
				}
			}
		}

		/// <summary>
		/// cmbTrnEmergAlertLevel and cmbTrnEmergAlertType are wired to separate handlers, so a
		/// change to each raises its own event, and neither setter ties the two boxes together.
		/// </summary>
		public virtual System.Windows.Forms.ComboBox cmbTrnEmergAlertLevel
		{
			get
			{
				return this._cmbTrnEmergAlertLevel;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmbTrnEmergAlertLevel_SelectedIndexChanged);
				ComboBox box = this._cmbTrnEmergAlertLevel;
				if (box != null)
				{
					box.SelectedIndexChanged -= handler;
				}
				this._cmbTrnEmergAlertLevel = value;
				box = this._cmbTrnEmergAlertLevel;
				if (box != null)
				{
					box.SelectedIndexChanged += handler;
				}
			}
		}

		public virtual System.Windows.Forms.ComboBox cmbTrnEmergAlertType
		{
			get
			{
				return this._cmbTrnEmergAlertType;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmbTrnEmergAlertType_SelectedIndexChanged);
				ComboBox box = this._cmbTrnEmergAlertType;
				if (box != null)
				{
					box.SelectedIndexChanged -= handler;
				}
				this._cmbTrnEmergAlertType = value;
				box = this._cmbTrnEmergAlertType;
				if (box != null)
				{
					box.SelectedIndexChanged += handler;
				}
			}
		}

		public virtual System.Windows.Forms.CheckBox chkMotStatusBit
		{
			get
			{
				return this._chkMotStatusBit;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.chkMotStatusBit_CheckStateChanged);
				CheckBox checkBox = this._chkMotStatusBit;
				if (checkBox != null)
				{
					checkBox.CheckStateChanged -= handler;
				}
				this._chkMotStatusBit = value;
				checkBox = this._chkMotStatusBit;
				if (checkBox != null)
				{
					checkBox.CheckStateChanged += handler;
				}
			}
		}

		public virtual System.Windows.Forms.CheckBox chkUseMotEndCode
		{
			get
			{
				return this._chkUseMotEndCode;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.chkUseMotEndCode_CheckStateChanged);
				CheckBox checkBox = this._chkUseMotEndCode;
				if (checkBox != null)
				{
					checkBox.CheckStateChanged -= handler;
				}
				this._chkUseMotEndCode = value;
				checkBox = this._chkUseMotEndCode;
				if (checkBox != null)
				{
					checkBox.CheckStateChanged += handler;
				}
			}
		}

		public virtual System.Windows.Forms.CheckBox chkICall
		{
			get
			{
				return this._chkICall;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.chkICall_CheckStateChanged);
				CheckBox checkBox = this._chkICall;
				if (checkBox != null)
				{
					checkBox.CheckStateChanged -= handler;
				}
				this._chkICall = value;
				checkBox = this._chkICall;
				if (checkBox != null)
				{
					checkBox.CheckStateChanged += handler;
				}
			}
		}

		/// <summary>
		/// _Label28_23, _Label28_22 and _Label28_21 are display-only, as is lblTGIDStat, whose
		/// setter also attaches nothing.
		/// </summary>
		public virtual System.Windows.Forms.Label _Label28_23
		{
			get
			{
				return this.__Label28_23;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__Label28_23 = value;
			}
		}

		public virtual System.Windows.Forms.Label _Label28_22
		{
			get
			{
				return this.__Label28_22;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__Label28_22 = value;
			}
		}

		public virtual System.Windows.Forms.GroupBox Frame7
		{
			get
			{
				return this._Frame7;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._Frame7 = value;
			}
		}

		public virtual System.Windows.Forms.Label lblTGIDStat
		{
			get
			{
				return this._lblTGIDStat;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._lblTGIDStat = value;
			}
		}

		public virtual System.Windows.Forms.Label _Label28_21
		{
			get
			{
				return this.__Label28_21;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__Label28_21 = value;
			}
		}

		/// <summary>
		/// frmTrunkSys is a GroupBox, stored with no handler.
		/// </summary>
		public virtual System.Windows.Forms.GroupBox frmTrunkSys
		{
			get
			{
				return this._frmTrunkSys;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._frmTrunkSys = value;
			}
		}

		/// <summary>
		/// The _cmdJustTGIDChan buttons, numbered 2 down to 0, are stored without Click handlers.
		/// </summary>
		public virtual System.Windows.Forms.Button _cmdJustTGIDChan_2
		{
			get
			{
				return this.__cmdJustTGIDChan_2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__cmdJustTGIDChan_2 = value;
			}
		}

		public virtual System.Windows.Forms.Button _cmdJustTGIDChan_1
		{
			get
			{
				return this.__cmdJustTGIDChan_1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__cmdJustTGIDChan_1 = value;
			}
		}

		public virtual System.Windows.Forms.Button _cmdJustTGIDChan_0
		{
			get
			{
				return this.__cmdJustTGIDChan_0;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__cmdJustTGIDChan_0 = value;
			}
		}

		/// <summary>
		/// cmdMoveDownTGID, cmdMoveUpTGID, cmdNewTGID, cmdDelTGID and cmdEZGrabTGID each carry
		/// their own Click handler, so replacing one of these buttons moves only that button's
		/// handler.
		/// </summary>
		public virtual System.Windows.Forms.Button cmdMoveDownTGID
		{
			get
			{
				return this._cmdMoveDownTGID;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmdMoveDownTGID_Click);
				Button button = this._cmdMoveDownTGID;
				if (button != null)
				{
					button.Click -= handler;
				}
				this._cmdMoveDownTGID = value;
				button = this._cmdMoveDownTGID;
				if (button != null)
				{
					button.Click += handler;
				}
			}
		}

		/// <summary>
		/// Same swap for cmdMoveUpTGID_Click; assigning null detaches it and leaves no button
		/// wired.
		/// </summary>
		public virtual System.Windows.Forms.Button cmdMoveUpTGID
		{
			get
			{
				return this._cmdMoveUpTGID;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmdMoveUpTGID_Click);
				Button button = this._cmdMoveUpTGID;
				if (button != null)
				{
					button.Click -= handler;
				}
				this._cmdMoveUpTGID = value;
				button = this._cmdMoveUpTGID;
				if (button != null)
				{
					button.Click += handler;
				}
			}
		}

		public virtual System.Windows.Forms.Button cmdNewTGID
		{
			get
			{
				return this._cmdNewTGID;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmdNewTGID_Click);
				Button button = this._cmdNewTGID;
				if (button != null)
				{
					button.Click -= handler;
				}
				this._cmdNewTGID = value;
				button = this._cmdNewTGID;
				if (button != null)
				{
					button.Click += handler;
				}
			}
		}

		public virtual System.Windows.Forms.Button cmdDelTGID
		{
			get
			{
				return this._cmdDelTGID;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmdDelTGID_Click);
				Button button = this._cmdDelTGID;
				if (button != null)
				{
					button.Click -= handler;
				}
				this._cmdDelTGID = value;
				button = this._cmdDelTGID;
				if (button != null)
				{
					button.Click += handler;
				}
			}
		}

		/// <summary>
		/// Its handler asks the scanner for a GLG reply through ScannerReception. If the talkgroup
		/// field is empty, it writes a status line and stops. Otherwise it hands the talkgroup and
		/// name to GrabInto, which adds a channel to the current group and reloads the trunk
		/// channel grid when a slot is found.
		/// </summary>
		public virtual System.Windows.Forms.Button cmdEZGrabTGID
		{
			get
			{
				return this._cmdEZGrabTGID;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler handler = new EventHandler(this.cmdEZGrabTGID_Click);
				Button button = this._cmdEZGrabTGID;
				if (button != null)
				{
					button.Click -= handler;
				}
				this._cmdEZGrabTGID = value;
				button = this._cmdEZGrabTGID;
				if (button != null)
				{
					button.Click += handler;
				}
			}
		}

		/// <summary>
		/// _cmdFreeGQK_1 is stored with no handler.
		/// </summary>
		public virtual System.Windows.Forms.Button _cmdFreeGQK_1
		{
			get
			{
				return this.__cmdFreeGQK_1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__cmdFreeGQK_1 = value;
			}
		}

		/// <summary>
		/// _cmdJustTGID_2 through _cmdJustTGID_0 close the file as store-only buttons; a click on
		/// any of them reaches no handler through these setters.
		/// </summary>
		public virtual System.Windows.Forms.Button _cmdJustTGID_2
		{
			get
			{
				return this.__cmdJustTGID_2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__cmdJustTGID_2 = value;
			}
		}

		public virtual System.Windows.Forms.Button _cmdJustTGID_1
		{
			get
			{
				return this.__cmdJustTGID_1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__cmdJustTGID_1 = value;
			}
		}

		public virtual System.Windows.Forms.Button _cmdJustTGID_0
		{
			get
			{
				return this.__cmdJustTGID_0;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this.__cmdJustTGID_0 = value;
			}
		}
	}
}

/*
 * Holds the editor form's controls for the group panels, status bar, system tree, control arrays
 * and file menu as virtual properties, each backed by a private field. A control whose events the
 * form handles gets a setter that moves the subscription. The setter unhooks the handler from the
 * control currently stored, stores the new value, and hooks the same handler onto it. This way the
 * event wiring follows whichever object the property holds. Properties with no handler only store
 * the value. Every setter runs under a lock on the form instance, while the getters return the
 * field with no locking.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.Compatibility.VB6;

namespace FreeSCAN
{
	internal partial class frmSystemEditor : System.Windows.Forms.Form
	{

		/// <summary>
		/// Quick-key combo box for the TGID group panel. Its selection changes reach
		/// cmbTGIDGroupQuickkey_SelectedIndexChanged only because this setter subscribes them.
		/// Writing the backing field directly instead of using the property would leave the new
		/// combo box unwired.
		/// </summary>
		public virtual ComboBox cmbTGIDGroupQuickkey {
			get {
				return _cmbTGIDGroupQuickkey;
			}
			// The Synchronized attribute holds the form instance's monitor for the whole setter
			// body. Two concurrent assignments therefore cannot interleave the unhook, store and
			// rehook steps below.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// A delegate built from the same instance method compares equal to the one
				// subscribed earlier. That is why a freshly built delegate still lets the -= below
				// find and remove the old subscription.
				EventHandler handler = cmbTGIDGroupQuickkey_SelectedIndexChanged;
				// Unhooking first keeps the subscription count at one. If combo A is assigned and
				// then A again, the earlier handler is removed before it is added back, so one
				// selection change fires the handler once, not twice. On the first assignment the
				// field is still null and this step is skipped.
				if (_cmbTGIDGroupQuickkey != null) {
					_cmbTGIDGroupQuickkey.SelectedIndexChanged -= handler;
				}
				// The store sits between the two null checks, so the second check tests the new
				// control. Assigning null leaves the old control unhooked and nothing subscribed.
				_cmbTGIDGroupQuickkey = value;
				// Example: the field holds combo A and a caller assigns combo B. A loses the
				// handler in the step above and B gains it here, so later selection changes on A
				// no longer reach the form.
				if (_cmbTGIDGroupQuickkey != null) {
					_cmbTGIDGroupQuickkey.SelectedIndexChanged += handler;
				}
			}
		}

		/// <summary>
		/// Wired on TextChanged, so txtTGIDGroupName_TextChanged runs on every change to the text,
		/// including changes made from code, not once when editing ends.
		/// </summary>
		public virtual TextBox txtTGIDGroupName {
			get {
				return _txtTGIDGroupName;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = txtTGIDGroupName_TextChanged;
				if (_txtTGIDGroupName != null) {
					_txtTGIDGroupName.TextChanged -= handler;
				}
				_txtTGIDGroupName = value;
				if (_txtTGIDGroupName != null) {
					_txtTGIDGroupName.TextChanged += handler;
				}
			}
		}

		/// <summary>
		/// CheckStateChanged is raised whenever the check state changes, whether by a click or by
		/// code assigning CheckState or Checked. The handler therefore also runs when the form
		/// fills the box.
		/// </summary>
		public virtual CheckBox chkTGIDGroupLockout {
			get {
				return _chkTGIDGroupLockout;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = chkTGIDGroupLockout_CheckStateChanged;
				if (_chkTGIDGroupLockout != null) {
					_chkTGIDGroupLockout.CheckStateChanged -= handler;
				}
				_chkTGIDGroupLockout = value;
				if (_chkTGIDGroupLockout != null) {
					_chkTGIDGroupLockout.CheckStateChanged += handler;
				}
			}
		}

		/// <summary>
		/// Plain store. This label's setter hooks no event, so replacing the label changes only the
		/// stored reference.
		/// </summary>
		public virtual Label _Label28_26 {
			get {
				return __Label28_26;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				__Label28_26 = value;
			}
		}

		/// <summary>
		/// Group box stored without any event wiring. Replacing it moves no subscriptions of the
		/// controls inside it, because those are wired through their own properties.
		/// </summary>
		public virtual GroupBox frmGroupTrunk {
			get {
				return _frmGroupTrunk;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_frmGroupTrunk = value;
			}
		}

		/// <summary>
		/// Click on this button goes to cmdDeleteConvChan_Click. The same detach, store and
		/// reattach order as the quick-key combo applies, with Click as the event.
		/// </summary>
		public virtual Button cmdDeleteConvChan {
			get {
				return _cmdDeleteConvChan;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmdDeleteConvChan_Click;
				if (_cmdDeleteConvChan != null) {
					_cmdDeleteConvChan.Click -= handler;
				}
				_cmdDeleteConvChan = value;
				if (_cmdDeleteConvChan != null) {
					_cmdDeleteConvChan.Click += handler;
				}
			}
		}

		/// <summary>
		/// New-channel button, wired to cmdNewConvChannel_Click on Click.
		/// </summary>
		public virtual Button cmdNewConvChannel {
			get {
				return _cmdNewConvChannel;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmdNewConvChannel_Click;
				if (_cmdNewConvChannel != null) {
					_cmdNewConvChannel.Click -= handler;
				}
				_cmdNewConvChannel = value;
				if (_cmdNewConvChannel != null) {
					_cmdNewConvChannel.Click += handler;
				}
			}
		}

		/// <summary>
		/// The move-up and move-down buttons each own a separate handler, so replacing one never
		/// disturbs the other's subscription.
		/// </summary>
		public virtual Button cmdConvChanMoveUp {
			get {
				return _cmdConvChanMoveUp;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmdConvChanMoveUp_Click;
				if (_cmdConvChanMoveUp != null) {
					_cmdConvChanMoveUp.Click -= handler;
				}
				_cmdConvChanMoveUp = value;
				if (_cmdConvChanMoveUp != null) {
					_cmdConvChanMoveUp.Click += handler;
				}
			}
		}

		public virtual Button cmdConvChannelMoveDown {
			get {
				return _cmdConvChannelMoveDown;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmdConvChannelMoveDown_Click;
				if (_cmdConvChannelMoveDown != null) {
					_cmdConvChannelMoveDown.Click -= handler;
				}
				_cmdConvChannelMoveDown = value;
				if (_cmdConvChannelMoveDown != null) {
					_cmdConvChannelMoveDown.Click += handler;
				}
			}
		}

		/// <summary>
		/// Routes Click to cmdConvGrab_Click. After null is assigned, the previously stored button
		/// no longer holds that handler.
		/// </summary>
		public virtual Button cmdConvGrab {
			get {
				return _cmdConvGrab;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmdConvGrab_Click;
				if (_cmdConvGrab != null) {
					_cmdConvGrab.Click -= handler;
				}
				_cmdConvGrab = value;
				if (_cmdConvGrab != null) {
					_cmdConvGrab.Click += handler;
				}
			}
		}

		/// <summary>
		/// The single buttons _cmdJust_0 to _cmdJust_2 get no event subscription here. The
		/// cmdJust_Click wiring is made on the cmdJust array property further down, not on these.
		/// </summary>
		public virtual Button _cmdJust_0 {
			get {
				return __cmdJust_0;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				__cmdJust_0 = value;
			}
		}

		public virtual Button _cmdJust_1 {
			get {
				return __cmdJust_1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				__cmdJust_1 = value;
			}
		}

		public virtual Button _cmdJust_2 {
			get {
				return __cmdJust_2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				__cmdJust_2 = value;
			}
		}

		/// <summary>
		/// This picture-pick button and the check box below only store their control. No handler is
		/// attached through these properties.
		/// </summary>
		public virtual Button cmdCnvPicPick {
			get {
				return _cmdCnvPicPick;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_cmdCnvPicPick = value;
			}
		}

		public virtual CheckBox chkCnvPic {
			get {
				return _chkCnvPic;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_chkCnvPic = value;
			}
		}

		/// <summary>
		/// Stores its button without wiring. The cmdFreeGQK array property further down is the one
		/// that attaches cmdFreegQK_Click.
		/// </summary>
		public virtual Button _cmdFreeGQK_0 {
			get {
				return __cmdFreeGQK_0;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				__cmdFreeGQK_0 = value;
			}
		}

		/// <summary>
		/// The three _cmdJustCnvGrp_ properties follow the same plain-store pattern. Their
		/// declaration order has no effect on behavior.
		/// </summary>
		public virtual Button _cmdJustCnvGrp_2 {
			get {
				return __cmdJustCnvGrp_2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				__cmdJustCnvGrp_2 = value;
			}
		}

		public virtual Button _cmdJustCnvGrp_1 {
			get {
				return __cmdJustCnvGrp_1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				__cmdJustCnvGrp_1 = value;
			}
		}

		public virtual Button _cmdJustCnvGrp_0 {
			get {
				return __cmdJustCnvGrp_0;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				__cmdJustCnvGrp_0 = value;
			}
		}

		/// <summary>
		/// Conventional-group quick-key combo, wired the same way as cmbTGIDGroupQuickkey but to
		/// its own handler.
		/// </summary>
		public virtual ComboBox cmbConvGroupQuickKey {
			get {
				return _cmbConvGroupQuickKey;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmbConvGroupQuickKey_SelectedIndexChanged;
				if (_cmbConvGroupQuickKey != null) {
					_cmbConvGroupQuickKey.SelectedIndexChanged -= handler;
				}
				_cmbConvGroupQuickKey = value;
				if (_cmbConvGroupQuickKey != null) {
					_cmbConvGroupQuickKey.SelectedIndexChanged += handler;
				}
			}
		}

		/// <summary>
		/// This text box carries two subscriptions, Leave and TextChanged. They are always removed
		/// together and added together, so the control never ends up holding only one of them.
		/// </summary>
		public virtual TextBox txtConvGroupName {
			get {
				return _txtConvGroupName;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// Both delegates are built before the null checks, so each -= and += pair uses
				// equal delegates.
				EventHandler handler = txtConvGroupName_Leave;
				EventHandler handler1 = txtConvGroupName_TextChanged;
				if (_txtConvGroupName != null) {
					_txtConvGroupName.Leave -= handler;
					_txtConvGroupName.TextChanged -= handler1;
				}
				// Example: after a text box has been stored, assigning null removes both the Leave
				// and the TextChanged handler from it. The adding block is then skipped, so no
				// text box stays wired.
				_txtConvGroupName = value;
				if (_txtConvGroupName != null) {
					_txtConvGroupName.Leave += handler;
					_txtConvGroupName.TextChanged += handler1;
				}
			}
		}

		/// <summary>
		/// Conventional-group lockout check box, wired on CheckStateChanged to
		/// chkConvGroupLockout_CheckStateChanged. It fires for code-driven changes too.
		/// </summary>
		public virtual CheckBox chkConvGroupLockout {
			get {
				return _chkConvGroupLockout;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = chkConvGroupLockout_CheckStateChanged;
				if (_chkConvGroupLockout != null) {
					_chkConvGroupLockout.CheckStateChanged -= handler;
				}
				_chkConvGroupLockout = value;
				if (_chkConvGroupLockout != null) {
					_chkConvGroupLockout.CheckStateChanged += handler;
				}
			}
		}

		/// <summary>
		/// Label stored without event wiring.
		/// </summary>
		public virtual Label _Label28_37 {
			get {
				return __Label28_37;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				__Label28_37 = value;
			}
		}

		public virtual Label _Label28_41 {
			get {
				return __Label28_41;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				__Label28_41 = value;
			}
		}

		/// <summary>
		/// Group box stored without event wiring.
		/// </summary>
		public virtual GroupBox frmGroupConv {
			get {
				return _frmGroupConv;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_frmGroupConv = value;
			}
		}

		/// <summary>
		/// The status strip and its two panels are plain stores, and nothing here reacts to their
		/// events.
		/// </summary>
		public virtual ToolStripStatusLabel _StatusBar_Panel1 {
			get {
				return __StatusBar_Panel1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				__StatusBar_Panel1 = value;
			}
		}

		public virtual ToolStripStatusLabel _StatusBar_Panel2 {
			get {
				return __StatusBar_Panel2;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				__StatusBar_Panel2 = value;
			}
		}

		public virtual StatusStrip StatusBar {
			get {
				return _StatusBar;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_StatusBar = value;
			}
		}

		/// <summary>
		/// The tree view carries seven subscriptions: mouse down, mouse click, item drag, drag
		/// enter, drag drop, after select and after label edit. All seven are removed from the old
		/// tree before the new one is stored, then all seven are added, so the handlers move as one
		/// set.
		/// </summary>
		public virtual TreeView treeSystems {
			get {
				return _treeSystems;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				// Each local has the delegate type its event requires. MouseEventHandler,
				// ItemDragEventHandler, DragEventHandler, TreeViewEventHandler and
				// NodeLabelEditEventHandler cannot be swapped for one another, so the types differ
				// even though the pattern is the same.
				MouseEventHandler handler = treeSystems_MouseDown;
				MouseEventHandler handler1 = treeSystems_MouseClick;
				ItemDragEventHandler handler2 = treeSystems_ItemDrag;
				DragEventHandler handler3 = treeSystems_DragEnter;
				DragEventHandler handler4 = treeSystems_DragDrop;
				TreeViewEventHandler handler5 = treeSystems_AfterSelect;
				NodeLabelEditEventHandler handler6 = treeSystems_AfterLabelEdit;
				if (_treeSystems != null) {
					_treeSystems.MouseDown -= handler;
					_treeSystems.MouseClick -= handler1;
					_treeSystems.ItemDrag -= handler2;
					_treeSystems.DragEnter -= handler3;
					_treeSystems.DragDrop -= handler4;
					_treeSystems.AfterSelect -= handler5;
					_treeSystems.AfterLabelEdit -= handler6;
				}
				_treeSystems = value;
				// Each event gets exactly one handler here, so the order of these += lines does
				// not change which code runs for any event.
				if (_treeSystems != null) {
					_treeSystems.MouseDown += handler;
					_treeSystems.MouseClick += handler1;
					_treeSystems.ItemDrag += handler2;
					_treeSystems.DragEnter += handler3;
					_treeSystems.DragDrop += handler4;
					_treeSystems.AfterSelect += handler5;
					_treeSystems.AfterLabelEdit += handler6;
				}
			}
		}

		/// <summary>
		/// Picture box held as a plain store.
		/// </summary>
		public virtual PictureBox imgNull {
			get {
				return _imgNull;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_imgNull = value;
			}
		}

		/// <summary>
		/// Picture box held as a plain store.
		/// </summary>
		public virtual PictureBox imgLock {
			get {
				return _imgLock;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_imgLock = value;
			}
		}

		/// <summary>
		/// Control array type from Microsoft.VisualBasic.Compatibility.VB6. The label arrays here
		/// only store the array object.
		/// </summary>
		public virtual Microsoft.VisualBasic.Compatibility.VB6.LabelArray Label27 {
			get {
				return _Label27;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Label27 = value;
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.LabelArray Label28 {
			get {
				return _Label28;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Label28 = value;
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.LabelArray Label59 {
			get {
				return _Label59;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Label59 = value;
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray Sep7 {
			get {
				return _Sep7;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_Sep7 = value;
			}
		}

		/// <summary>
		/// The handler is subscribed on the array object itself rather than on any single check box
		/// it holds. Replacing the array moves that one subscription.
		/// </summary>
		public virtual Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray chkQGLCnv {
			get {
				return _chkQGLCnv;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = chkQGLCnv_CheckStateChanged;
				if (_chkQGLCnv != null) {
					_chkQGLCnv.CheckStateChanged -= handler;
				}
				_chkQGLCnv = value;
				if (_chkQGLCnv != null) {
					_chkQGLCnv.CheckStateChanged += handler;
				}
			}
		}

		/// <summary>
		/// Trunk counterpart of chkQGLCnv, with its own handler chkQGLTrn_CheckStateChanged.
		/// </summary>
		public virtual Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray chkQGLTrn {
			get {
				return _chkQGLTrn;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = chkQGLTrn_CheckStateChanged;
				if (_chkQGLTrn != null) {
					_chkQGLTrn.CheckStateChanged -= handler;
				}
				_chkQGLTrn = value;
				if (_chkQGLTrn != null) {
					_chkQGLTrn.CheckStateChanged += handler;
				}
			}
		}

		/// <summary>
		/// This combo box array is wired on SelectedIndexChanged. The cmbSizeCode array below is a
		/// plain store with no handler.
		/// </summary>
		public virtual Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray cmbAPCO {
			get {
				return _cmbAPCO;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmbAPCO_SelectedIndexChanged;
				if (_cmbAPCO != null) {
					_cmbAPCO.SelectedIndexChanged -= handler;
				}
				_cmbAPCO = value;
				if (_cmbAPCO != null) {
					_cmbAPCO.SelectedIndexChanged += handler;
				}
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray cmbSizeCode {
			get {
				return _cmbSizeCode;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_cmbSizeCode = value;
			}
		}

		/// <summary>
		/// Wired to cmdFreegQK_Click, the handler name as spelled in this code. C# matches the name
		/// case-sensitively, so that spelling has to stay as it is.
		/// </summary>
		public virtual Microsoft.VisualBasic.Compatibility.VB6.ButtonArray cmdFreeGQK {
			get {
				return _cmdFreeGQK;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmdFreegQK_Click;
				if (_cmdFreeGQK != null) {
					_cmdFreeGQK.Click -= handler;
				}
				_cmdFreeGQK = value;
				if (_cmdFreeGQK != null) {
					_cmdFreeGQK.Click += handler;
				}
			}
		}

		/// <summary>
		/// Each button array from here down to cmdToolBar pairs one array with one Click handler of
		/// matching name, for example cmdJustTGID with cmdJustTGID_Click.
		/// </summary>
		public virtual Microsoft.VisualBasic.Compatibility.VB6.ButtonArray cmdJust {
			get {
				return _cmdJust;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmdJust_Click;
				if (_cmdJust != null) {
					_cmdJust.Click -= handler;
				}
				_cmdJust = value;
				if (_cmdJust != null) {
					_cmdJust.Click += handler;
				}
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.ButtonArray cmdJustCnvGrp {
			get {
				return _cmdJustCnvGrp;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmdJustCnvGrp_Click;
				if (_cmdJustCnvGrp != null) {
					_cmdJustCnvGrp.Click -= handler;
				}
				_cmdJustCnvGrp = value;
				if (_cmdJustCnvGrp != null) {
					_cmdJustCnvGrp.Click += handler;
				}
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.ButtonArray cmdJustCnvSys {
			get {
				return _cmdJustCnvSys;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmdJustCnvSys_Click;
				if (_cmdJustCnvSys != null) {
					_cmdJustCnvSys.Click -= handler;
				}
				_cmdJustCnvSys = value;
				if (_cmdJustCnvSys != null) {
					_cmdJustCnvSys.Click += handler;
				}
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.ButtonArray cmdJustTGID {
			get {
				return _cmdJustTGID;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmdJustTGID_Click;
				if (_cmdJustTGID != null) {
					_cmdJustTGID.Click -= handler;
				}
				_cmdJustTGID = value;
				if (_cmdJustTGID != null) {
					_cmdJustTGID.Click += handler;
				}
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.ButtonArray cmdJustTGIDChan {
			get {
				return _cmdJustTGIDChan;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmdJustTGIDChan_Click;
				if (_cmdJustTGIDChan != null) {
					_cmdJustTGIDChan.Click -= handler;
				}
				_cmdJustTGIDChan = value;
				if (_cmdJustTGIDChan != null) {
					_cmdJustTGIDChan.Click += handler;
				}
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.ButtonArray cmdJustTrnSite {
			get {
				return _cmdJustTrnSite;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmdJustTrnSite_Click;
				if (_cmdJustTrnSite != null) {
					_cmdJustTrnSite.Click -= handler;
				}
				_cmdJustTrnSite = value;
				if (_cmdJustTrnSite != null) {
					_cmdJustTrnSite.Click += handler;
				}
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.ButtonArray cmdJustTrnSys {
			get {
				return _cmdJustTrnSys;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmdJustTrnSys_Click;
				if (_cmdJustTrnSys != null) {
					_cmdJustTrnSys.Click -= handler;
				}
				_cmdJustTrnSys = value;
				if (_cmdJustTrnSys != null) {
					_cmdJustTrnSys.Click += handler;
				}
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.ButtonArray cmdToolBar {
			get {
				return _cmdToolBar;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = cmdToolBar_Click;
				if (_cmdToolBar != null) {
					_cmdToolBar.Click -= handler;
				}
				_cmdToolBar = value;
				if (_cmdToolBar != null) {
					_cmdToolBar.Click += handler;
				}
			}
		}

		/// <summary>
		/// Group box array stored without wiring.
		/// </summary>
		public virtual Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray frmSiteOptConv {
			get {
				return _frmSiteOptConv;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_frmSiteOptConv = value;
			}
		}

		/// <summary>
		/// The menu item arrays mnuFavArray, mnuLastFile and mnuPopSel each route Click to a
		/// handler of matching name.
		/// </summary>
		public virtual Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray mnuFavArray {
			get {
				return _mnuFavArray;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = mnuFavArray_Click;
				if (_mnuFavArray != null) {
					_mnuFavArray.Click -= handler;
				}
				_mnuFavArray = value;
				if (_mnuFavArray != null) {
					_mnuFavArray.Click += handler;
				}
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray mnuLastFile {
			get {
				return _mnuLastFile;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = mnuLastFile_Click;
				if (_mnuLastFile != null) {
					_mnuLastFile.Click -= handler;
				}
				_mnuLastFile = value;
				if (_mnuLastFile != null) {
					_mnuLastFile.Click += handler;
				}
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray mnuPopSel {
			get {
				return _mnuPopSel;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = mnuPopSel_Click;
				if (_mnuPopSel != null) {
					_mnuPopSel.Click -= handler;
				}
				_mnuPopSel = value;
				if (_mnuPopSel != null) {
					_mnuPopSel.Click += handler;
				}
			}
		}

		/// <summary>
		/// Radio button arrays are wired on CheckedChanged. WinForms raises it both when a button
		/// becomes checked and when one becomes unchecked, so one change of choice within a group
		/// can reach the handler twice.
		/// </summary>
		public virtual Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray optConvTapeOut {
			get {
				return _optConvTapeOut;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = optConvTapeOut_CheckedChanged;
				if (_optConvTapeOut != null) {
					_optConvTapeOut.CheckedChanged -= handler;
				}
				_optConvTapeOut = value;
				if (_optConvTapeOut != null) {
					_optConvTapeOut.CheckedChanged += handler;
				}
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray optTrnRecord {
			get {
				return _optTrnRecord;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = optTrnRecord_CheckedChanged;
				if (_optTrnRecord != null) {
					_optTrnRecord.CheckedChanged -= handler;
				}
				_optTrnRecord = value;
				if (_optTrnRecord != null) {
					_optTrnRecord.CheckedChanged += handler;
				}
			}
		}

		/// <summary>
		/// Text box arrays stored without any handler.
		/// </summary>
		public virtual Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray txtAPCOBP {
			get {
				return _txtAPCOBP;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_txtAPCOBP = value;
			}
		}

		public virtual Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray txtAPCOBPStep {
			get {
				return _txtAPCOBPStep;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				_txtAPCOBPStep = value;
			}
		}

		/// <summary>
		/// The New, Open, Save and Save As items each hook Click to their own handler.
		/// </summary>
		public virtual ToolStripMenuItem mnuFileNew {
			get {
				return _mnuFileNew;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = mnuFileNew_Click;
				if (_mnuFileNew != null) {
					_mnuFileNew.Click -= handler;
				}
				_mnuFileNew = value;
				if (_mnuFileNew != null) {
					_mnuFileNew.Click += handler;
				}
			}
		}

		public virtual ToolStripMenuItem mnuFileOpen {
			get {
				return _mnuFileOpen;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = mnuFileOpen_Click;
				if (_mnuFileOpen != null) {
					_mnuFileOpen.Click -= handler;
				}
				_mnuFileOpen = value;
				if (_mnuFileOpen != null) {
					_mnuFileOpen.Click += handler;
				}
			}
		}

		public virtual ToolStripMenuItem mnuFileSave {
			get {
				return _mnuFileSave;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = mnuFileSave_Click;
				if (_mnuFileSave != null) {
					_mnuFileSave.Click -= handler;
				}
				_mnuFileSave = value;
				if (_mnuFileSave != null) {
					_mnuFileSave.Click += handler;
				}
			}
		}

		/// <summary>
		/// The property is mnuFileSaveAs but the handler is mnuFileSaveas_Click. The method name
		/// must keep that exact casing for this line to compile.
		/// </summary>
		public virtual ToolStripMenuItem mnuFileSaveAs {
			get {
				return _mnuFileSaveAs;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = mnuFileSaveas_Click;
				if (_mnuFileSaveAs != null) {
					_mnuFileSaveAs.Click -= handler;
				}
				_mnuFileSaveAs = value;
				if (_mnuFileSaveAs != null) {
					_mnuFileSaveAs.Click += handler;
				}
			}
		}

		/// <summary>
		/// Click on this import item goes to mnuImportFreeSCAN_Click.
		/// </summary>
		public virtual ToolStripMenuItem mnuImportFreeSCAN {
			get {
				return _mnuImportFreeSCAN;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set {
				EventHandler handler = mnuImportFreeSCAN_Click;
				if (_mnuImportFreeSCAN != null) {
					_mnuImportFreeSCAN.Click -= handler;
				}
				_mnuImportFreeSCAN = value;
				if (_mnuImportFreeSCAN != null) {
					_mnuImportFreeSCAN.Click += handler;
				}
			}
		}
	}
}

/*
 * Wraps the system editor form's dialogs, context menus, grids, check boxes, combo boxes, buttons
 * and labels in properties whose backing fields hold the live control instances. For every control
 * whose events the form handles, the setter detaches the form's handler from the outgoing control,
 * stores the new one, and then attaches the same handler to it, so the event wiring follows
 * whichever instance is currently assigned. Setters with no wiring only store the value. Every
 * setter is synchronized, so two assignments on the same form cannot interleave their detach and
 * attach steps.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.VisualBasic.Compatibility.VB6;
using System.Runtime.CompilerServices;

namespace FreeSCAN
{
    internal partial class frmSystemEditor : System.Windows.Forms.Form
    {
        /// <summary>
        /// The open dialog is stored with no event subscription, so nothing here reacts to the
        /// user's choice. Code that shows it must read its result directly after the call returns.
        /// </summary>
        internal virtual System.Windows.Forms.OpenFileDialog OpenFileDialog1
        {
            get
            {
                return _OpenFileDialog1;
            }

            // MethodImplOptions.Synchronized on an instance accessor makes the runtime lock the
            // form object for the whole setter. Every synchronized setter in this class shares
            // that one lock, so assignments to different controls on the same form also run one at
            // a time.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _OpenFileDialog1 = value;
            }
        }

        /// <summary>
        /// FileOk is raised when the user confirms a file name, before the dialog closes. The
        /// handler therefore runs while the dialog is still open.
        /// </summary>
        internal virtual SaveFileDialog ProfileFileSaveDlg
        {
            get
            {
                return _ProfileFileSaveDlg;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The delegate is rebuilt on every assignment. Delegate equality compares the
                // target object and the method, so this new instance still removes the one added
                // by an earlier assignment, and FileOk is never subscribed twice to the same
                // dialog.
                CancelEventHandler value_FileOk = new CancelEventHandler(ProfileFileSaveDlg_FileOk);
                if (_ProfileFileSaveDlg != null)
                {
                    // Detaching from the outgoing dialog stops it from calling
                    // ProfileFileSaveDlg_FileOk after it has been replaced. Without this step, an
                    // old dialog that is still referenced elsewhere would keep driving this form's
                    // save handler.
                    _ProfileFileSaveDlg.FileOk -= value_FileOk;
                }

                // Assigning null leaves the field empty after the old subscription has already
                // been removed, and no new one is added. Clearing the property therefore fully
                // unwires the dialog.
                _ProfileFileSaveDlg = value;
                if (_ProfileFileSaveDlg != null)
                {
                    // Example: assigning the same dialog twice runs remove-then-add each time, so
                    // it ends with exactly one subscription, and FileOk calls the handler once per
                    // confirmation rather than twice.
                    _ProfileFileSaveDlg.FileOk += value_FileOk;
                }
            }
        }

        /// <summary>
        /// The font dialog has no handler; the setter is a plain store.
        /// </summary>
        internal virtual System.Windows.Forms.FontDialog FontDialog1
        {
            get
            {
                return _FontDialog1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _FontDialog1 = value;
            }
        }

        /// <summary>
        /// This popup is the only context menu here whose Closed event is watched. Its item clicks
        /// are wired one by one on the item properties below, not on the menu itself.
        /// </summary>
        internal virtual ContextMenuStrip mnuPopUpCon
        {
            get
            {
                return _mnuPopUpCon;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Closed uses ToolStripDropDownClosedEventHandler, so mnuPopUpCon_Closed receives
                // ToolStripDropDownClosedEventArgs, whose CloseReason reports how the menu was
                // dismissed: by an item click, by focus leaving, by a keypress, or by code.
                ToolStripDropDownClosedEventHandler value_Closed = new ToolStripDropDownClosedEventHandler(mnuPopUpCon_Closed);
                if (_mnuPopUpCon != null)
                {
                    _mnuPopUpCon.Closed -= value_Closed;
                }

                // The same detach, store, attach order as the dialogs applies: the old menu loses
                // its Closed subscription before the field changes, so only the current menu can
                // call the handler.
                _mnuPopUpCon = value;
                if (_mnuPopUpCon != null)
                {
                    _mnuPopUpCon.Closed += value_Closed;
                }
            }
        }

        /// <summary>
        /// The object-name item and the three New items have no click handler attached here. Any
        /// behaviour they have comes from elsewhere, such as sub-items or code that reads them when
        /// the menu opens.
        /// </summary>
        internal virtual ToolStripMenuItem mnuPopUpCon_ObjName
        {
            get
            {
                return _mnuPopUpCon_ObjName;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _mnuPopUpCon_ObjName = value;
            }
        }

        internal virtual ToolStripMenuItem mnuPopUpCon_NewSys
        {
            get
            {
                return _mnuPopUpCon_NewSys;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _mnuPopUpCon_NewSys = value;
            }
        }

        internal virtual ToolStripMenuItem mnuPopUpCon_NewSite
        {
            get
            {
                return _mnuPopUpCon_NewSite;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _mnuPopUpCon_NewSite = value;
            }
        }

        internal virtual ToolStripMenuItem mnuPopUpCon_NewGroup
        {
            get
            {
                return _mnuPopUpCon_NewGroup;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _mnuPopUpCon_NewGroup = value;
            }
        }

        /// <summary>
        /// Cut, Copy, Paste and Delete are the popup items wired to click handlers. Each setter
        /// keeps its handler on exactly one menu item at a time.
        /// </summary>
        internal virtual ToolStripMenuItem mnuPopUpCon_Cut
        {
            get
            {
                return _mnuPopUpCon_Cut;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(mnuPopUpCon_Cut_Click);
                if (_mnuPopUpCon_Cut != null)
                {
                    _mnuPopUpCon_Cut.Click -= value_Click;
                }

                // Between the removal above and the addition below, the field holds the new item
                // but no handler is attached. The synchronized lock stops another setter on this
                // form from running during that gap.
                _mnuPopUpCon_Cut = value;
                if (_mnuPopUpCon_Cut != null)
                {
                    _mnuPopUpCon_Cut.Click += value_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem mnuPopUpCon_Copy
        {
            get
            {
                return _mnuPopUpCon_Copy;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_Click = new EventHandler(mnuPopUpCon_Copy_Click);
                if (_mnuPopUpCon_Copy != null)
                {
                    _mnuPopUpCon_Copy.Click -= value_Click;
                }

                _mnuPopUpCon_Copy = value;
                if (_mnuPopUpCon_Copy != null)
                {
                    _mnuPopUpCon_Copy.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// The separators only divide the menu visually and raise nothing the form handles, so
        /// their setters just store the value.
        /// </summary>
        internal virtual ToolStripSeparator mnuPopUpCon_Sep1
        {
            get
            {
                return _mnuPopUpCon_Sep1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _mnuPopUpCon_Sep1 = value;
            }
        }

        internal virtual ToolStripSeparator mnuPopUpCon_Sep2
        {
            get
            {
                return _mnuPopUpCon_Sep2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _mnuPopUpCon_Sep2 = value;
            }
        }

        internal virtual ToolStripMenuItem mnuPopUpCon_Paste
        {
            get
            {
                return _mnuPopUpCon_Paste;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Paste is wired the same way as Cut and Copy. Replacing the item moves
                // mnuPopUpCon_Paste_Click to the new instance, so a paste can only start from the
                // menu item currently in use.
                EventHandler value_Click = new EventHandler(mnuPopUpCon_Paste_Click);
                if (_mnuPopUpCon_Paste != null)
                {
                    _mnuPopUpCon_Paste.Click -= value_Click;
                }

                _mnuPopUpCon_Paste = value;
                if (_mnuPopUpCon_Paste != null)
                {
                    _mnuPopUpCon_Paste.Click += value_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem mnuPopUpCon_Delete
        {
            get
            {
                return _mnuPopUpCon_Delete;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Delete follows the same pattern. If this property is set to null,
                // mnuPopUpCon_Delete_Click stays detached until a non-null item is assigned again.
                EventHandler value_Click = new EventHandler(mnuPopUpCon_Delete_Click);
                if (_mnuPopUpCon_Delete != null)
                {
                    _mnuPopUpCon_Delete.Click -= value_Click;
                }

                _mnuPopUpCon_Delete = value;
                if (_mnuPopUpCon_Delete != null)
                {
                    _mnuPopUpCon_Delete.Click += value_Click;
                }
            }
        }

        internal virtual Button Button1
        {
            get
            {
                return _Button1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Button1_Click is attached only while a button is assigned. Swapping buttons
                // moves the handler rather than adding a second one, so one press runs it once.
                EventHandler value_Click = new EventHandler(Button1_Click);
                if (_Button1 != null)
                {
                    _Button1.Click -= value_Click;
                }

                _Button1 = value;
                if (_Button1 != null)
                {
                    _Button1.Click += value_Click;
                }
            }
        }

        internal virtual DataGridView grdTGID
        {
            get
            {
                return _grdTGID;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // All four delegates are created up front, so exactly the same set is removed from
                // the old grid and added to the new one. An event that was added below but not
                // removed above would pile up on a grid assigned more than once.
                DataGridViewCellEventHandler value_CellValueChanged = new DataGridViewCellEventHandler(grdTGID_CellValueChanged);
                EventHandler value_CurrentCellChanged = new EventHandler(grdTGID_CurrentCellChanged);
                EventHandler value_Click = new EventHandler(grdTGID_Click);
                DataGridViewCellEventHandler value_CellClick = new DataGridViewCellEventHandler(grdTGID_CellClick);
                if (_grdTGID != null)
                {
                    // The old grid is fully detached before the field changes. A grid that is
                    // swapped out therefore no longer sends CellValueChanged, CurrentCellChanged,
                    // Click or CellClick into this form.
                    _grdTGID.CellValueChanged -= value_CellValueChanged;
                    _grdTGID.CurrentCellChanged -= value_CurrentCellChanged;
                    _grdTGID.Click -= value_Click;
                    _grdTGID.CellClick -= value_CellClick;
                }

                _grdTGID = value;
                if (_grdTGID != null)
                {
                    // CellValueChanged is raised after a cell value is committed, and
                    // CurrentCellChanged whenever the current cell moves, including moves made by
                    // code. Refilling or reselecting the grid programmatically can therefore run
                    // grdTGID_CurrentCellChanged.
                    _grdTGID.CellValueChanged += value_CellValueChanged;
                    _grdTGID.CurrentCellChanged += value_CurrentCellChanged;
                    // Click and CellClick are separate subscriptions, handled by separate methods.
                    // grdTGID_CellClick receives the row and column indexes, while grdTGID_Click
                    // receives plain EventArgs.
                    _grdTGID.Click += value_Click;
                    _grdTGID.CellClick += value_CellClick;
                }
            }
        }

        internal virtual DataGridView grdConvChan
        {
            get
            {
                return _grdConvChan;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The channel grid watches only committed value changes and cell clicks. Its two
                // delegates are paired the same way in the remove and add blocks, so swapping the
                // grid keeps one subscription of each.
                DataGridViewCellEventHandler value_CellValueChanged = new DataGridViewCellEventHandler(grdConvChan_CellValueChanged);
                DataGridViewCellEventHandler value_CellClick = new DataGridViewCellEventHandler(grdConvChan_CellClick);
                if (_grdConvChan != null)
                {
                    _grdConvChan.CellValueChanged -= value_CellValueChanged;
                    _grdConvChan.CellClick -= value_CellClick;
                }

                // Setting the grid to null leaves both handlers removed from the old grid and none
                // attached, so edits to a grid no longer assigned here reach neither handler.
                _grdConvChan = value;
                if (_grdConvChan != null)
                {
                    _grdConvChan.CellValueChanged += value_CellValueChanged;
                    _grdConvChan.CellClick += value_CellClick;
                }
            }
        }

        public virtual CheckBox chkSimpleView
        {
            get
            {
                return _chkSimpleView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // CheckedChanged is raised when Checked changes for any reason, including
                // assignment from code. Setting this box while loading a record therefore runs
                // chkSimpleView_CheckedChanged as well.
                EventHandler value_CheckedChanged = new EventHandler(chkSimpleView_CheckedChanged);
                if (_chkSimpleView != null)
                {
                    _chkSimpleView.CheckedChanged -= value_CheckedChanged;
                }

                _chkSimpleView = value;
                if (_chkSimpleView != null)
                {
                    _chkSimpleView.CheckedChanged += value_CheckedChanged;
                }
            }
        }

        public virtual CheckBox chkTGIDSimpleView
        {
            get
            {
                return _chkTGIDSimpleView;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // This box is wired to Click instead of CheckedChanged. The handler runs on a user
                // click (or PerformClick) but not when code sets Checked, so loading a value into
                // it does not trigger chkTGIDSimpleView_Click.
                EventHandler value_Click = new EventHandler(chkTGIDSimpleView_Click);
                if (_chkTGIDSimpleView != null)
                {
                    _chkTGIDSimpleView.Click -= value_Click;
                }

                _chkTGIDSimpleView = value;
                if (_chkTGIDSimpleView != null)
                {
                    _chkTGIDSimpleView.Click += value_Click;
                }
            }
        }

        internal virtual DataGridView grdTrunkFreq
        {
            get
            {
                return _grdTrunkFreq;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Four grid events are moved together: Click for clicks on the control,
                // CellContentClick for clicks on a cell's content, UserDeletedRow after the user
                // deletes a row, and CellEndEdit when a cell leaves edit mode.
                EventHandler value_Click = new EventHandler(grdTrunkFreq_Click);
                DataGridViewCellEventHandler value_CellContentClick = new DataGridViewCellEventHandler(grdTrunkFreq_CellContentClick);
                DataGridViewRowEventHandler value_UserDeletedRow = new DataGridViewRowEventHandler(grdTrunkFreq_UserDeletedRow);
                DataGridViewCellEventHandler value_CellEndEdit = new DataGridViewCellEventHandler(grdTrunkFreq_CellEndEdit);
                if (_grdTrunkFreq != null)
                {
                    _grdTrunkFreq.Click -= value_Click;
                    _grdTrunkFreq.CellContentClick -= value_CellContentClick;
                    // UserDeletedRow is raised only for rows the user deletes through the grid,
                    // not for rows that code removes. Deletions made in code reach
                    // grdTrunkFreq_UserDeletedRow only if that code calls it itself.
                    _grdTrunkFreq.UserDeletedRow -= value_UserDeletedRow;
                    _grdTrunkFreq.CellEndEdit -= value_CellEndEdit;
                }

                _grdTrunkFreq = value;
                if (_grdTrunkFreq != null)
                {
                    _grdTrunkFreq.Click += value_Click;
                    _grdTrunkFreq.CellContentClick += value_CellContentClick;
                    _grdTrunkFreq.UserDeletedRow += value_UserDeletedRow;
                    // CellEndEdit is raised when editing of a cell ends, whether or not the value
                    // changed. grdTrunkFreq_CellEndEdit can therefore run for an edit that leaves
                    // the cell as it was.
                    _grdTrunkFreq.CellEndEdit += value_CellEndEdit;
                }
            }
        }

        internal virtual SaveFileDialog ExportFileDlg
        {
            get
            {
                return _ExportFileDlg;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // FileOk passes CancelEventArgs. If the handler sets Cancel to true, the export
                // dialog stays open, so the handler can refuse a chosen file name before the
                // dialog closes.
                CancelEventHandler value_FileOk = new CancelEventHandler(ExportFileDlg_FileOk);
                if (_ExportFileDlg != null)
                {
                    _ExportFileDlg.FileOk -= value_FileOk;
                }

                _ExportFileDlg = value;
                if (_ExportFileDlg != null)
                {
                    // The new export dialog is wired only after the field points to it, which
                    // keeps the stored dialog and the one raising ExportFileDlg_FileOk the same.
                    _ExportFileDlg.FileOk += value_FileOk;
                }
            }
        }

        internal virtual CheckBox chkTrnAGCD
        {
            get
            {
                return _chkTrnAGCD;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // CheckStateChanged is raised on every change of CheckState, from a user click or
                // from code, and includes changes to and from Indeterminate when the box is
                // three-state.
                EventHandler value_CheckStateChanged = new EventHandler(chkTrnAGCD_CheckStateChanged);
                if (_chkTrnAGCD != null)
                {
                    _chkTrnAGCD.CheckStateChanged -= value_CheckStateChanged;
                }

                _chkTrnAGCD = value;
                if (_chkTrnAGCD != null)
                {
                    _chkTrnAGCD.CheckStateChanged += value_CheckStateChanged;
                }
            }
        }

        internal virtual CheckBox chkTrnAGCA
        {
            get
            {
                return _chkTrnAGCA;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The second trunk check box uses the same event, so both share the rule that
                // setting their state in code also runs their handlers.
                EventHandler value_CheckStateChanged = new EventHandler(chkTrnAGCA_CheckStateChanged);
                if (_chkTrnAGCA != null)
                {
                    _chkTrnAGCA.CheckStateChanged -= value_CheckStateChanged;
                }

                _chkTrnAGCA = value;
                if (_chkTrnAGCA != null)
                {
                    _chkTrnAGCA.CheckStateChanged += value_CheckStateChanged;
                }
            }
        }

        internal virtual TextBox txtTrnNumTag
        {
            get
            {
                return _txtTrnNumTag;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // LostFocus is raised when the text box gives up input focus, not on each
                // keystroke. txtTrnNumTag_LostFocus therefore sees the text only once the user
                // moves away from the field.
                EventHandler value_LostFocus = new EventHandler(txtTrnNumTag_LostFocus);
                if (_txtTrnNumTag != null)
                {
                    _txtTrnNumTag.LostFocus -= value_LostFocus;
                }

                _txtTrnNumTag = value;
                if (_txtTrnNumTag != null)
                {
                    _txtTrnNumTag.LostFocus += value_LostFocus;
                }
            }
        }

        internal virtual TextBox txtCnvNumTag
        {
            get
            {
                return _txtCnvNumTag;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The conventional-side tag box is wired identically. Typing alone does not reach
                // txtCnvNumTag_LostFocus; focus has to leave the box first.
                EventHandler value_LostFocus = new EventHandler(txtCnvNumTag_LostFocus);
                if (_txtCnvNumTag != null)
                {
                    _txtCnvNumTag.LostFocus -= value_LostFocus;
                }

                _txtCnvNumTag = value;
                if (_txtCnvNumTag != null)
                {
                    _txtCnvNumTag.LostFocus += value_LostFocus;
                }
            }
        }

        internal virtual CheckBox chkCnvAGCD
        {
            get
            {
                return _chkCnvAGCD;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // These two conventional check boxes mirror the trunk pair: each
                // CheckStateChanged, whether from the user or from code, runs its own handler.
                EventHandler value_CheckStateChanged = new EventHandler(chkCnvAGCD_CheckStateChanged);
                if (_chkCnvAGCD != null)
                {
                    _chkCnvAGCD.CheckStateChanged -= value_CheckStateChanged;
                }

                _chkCnvAGCD = value;
                if (_chkCnvAGCD != null)
                {
                    _chkCnvAGCD.CheckStateChanged += value_CheckStateChanged;
                }
            }
        }

        internal virtual CheckBox chkCnvAGCA
        {
            get
            {
                return _chkCnvAGCA;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_CheckStateChanged = new EventHandler(chkCnvAGCA_CheckStateChanged);
                if (_chkCnvAGCA != null)
                {
                    _chkCnvAGCA.CheckStateChanged -= value_CheckStateChanged;
                }

                _chkCnvAGCA = value;
                if (_chkCnvAGCA != null)
                {
                    _chkCnvAGCA.CheckStateChanged += value_CheckStateChanged;
                }
            }
        }

        public virtual ComboBox cmbTrnAltCol
        {
            get
            {
                return _cmbTrnAltCol;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // SelectedIndexChanged is also raised when code sets SelectedIndex, including a
                // change to -1 when the selection is cleared. Filling these combo boxes while
                // loading data can therefore run their handlers.
                EventHandler value_SelectedIndexChanged = new EventHandler(cmbTrnAltCol_SelectedIndexChanged);
                if (_cmbTrnAltCol != null)
                {
                    _cmbTrnAltCol.SelectedIndexChanged -= value_SelectedIndexChanged;
                }

                _cmbTrnAltCol = value;
                if (_cmbTrnAltCol != null)
                {
                    _cmbTrnAltCol.SelectedIndexChanged += value_SelectedIndexChanged;
                }
            }
        }

        public virtual ComboBox cmbTrnAltPat
        {
            get
            {
                return _cmbTrnAltPat;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // Each combo box has its own handler method. Replacing one box moves only that
                // box's subscription, and the others are untouched.
                EventHandler value_SelectedIndexChanged = new EventHandler(cmbTrnAltPat_SelectedIndexChanged);
                if (_cmbTrnAltPat != null)
                {
                    _cmbTrnAltPat.SelectedIndexChanged -= value_SelectedIndexChanged;
                }

                _cmbTrnAltPat = value;
                if (_cmbTrnAltPat != null)
                {
                    _cmbTrnAltPat.SelectedIndexChanged += value_SelectedIndexChanged;
                }
            }
        }

        public virtual ComboBox cmbTrnP25Wait
        {
            get
            {
                return _cmbTrnP25Wait;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The trunk and conventional wait combo boxes are separate controls with separate
                // handlers, so a selection in one does not reach the other's handler through this
                // wiring.
                EventHandler value_SelectedIndexChanged = new EventHandler(cmbTrnP25Wait_SelectedIndexChanged);
                if (_cmbTrnP25Wait != null)
                {
                    _cmbTrnP25Wait.SelectedIndexChanged -= value_SelectedIndexChanged;
                }

                _cmbTrnP25Wait = value;
                if (_cmbTrnP25Wait != null)
                {
                    _cmbTrnP25Wait.SelectedIndexChanged += value_SelectedIndexChanged;
                }
            }
        }

        public virtual ComboBox cmbCnvP25Wait
        {
            get
            {
                return _cmbCnvP25Wait;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler value_SelectedIndexChanged = new EventHandler(cmbCnvP25Wait_SelectedIndexChanged);
                if (_cmbCnvP25Wait != null)
                {
                    _cmbCnvP25Wait.SelectedIndexChanged -= value_SelectedIndexChanged;
                }

                _cmbCnvP25Wait = value;
                if (_cmbCnvP25Wait != null)
                {
                    _cmbCnvP25Wait.SelectedIndexChanged += value_SelectedIndexChanged;
                }
            }
        }

        internal virtual DataGridView grdAPCO
        {
            get
            {
                return _grdAPCO;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // This grid handles only CellEndEdit, so a value typed into it reaches
                // grdAPCO_CellEndEdit only once editing ends, not while the cell is still being
                // edited.
                DataGridViewCellEventHandler value_CellEndEdit = new DataGridViewCellEventHandler(grdAPCO_CellEndEdit);
                if (_grdAPCO != null)
                {
                    _grdAPCO.CellEndEdit -= value_CellEndEdit;
                }

                _grdAPCO = value;
                if (_grdAPCO != null)
                {
                    _grdAPCO.CellEndEdit += value_CellEndEdit;
                }
            }
        }

        /// <summary>
        /// The column objects are stored without any events. Their values are read and written
        /// through the grid's cells, not through these properties.
        /// </summary>
        internal virtual DataGridViewTextBoxColumn grdAPCO_Num
        {
            get
            {
                return _grdAPCO_Num;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _grdAPCO_Num = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn grdAPCOFreq
        {
            get
            {
                return _grdAPCOFreq;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _grdAPCOFreq = value;
            }
        }

        internal virtual DataGridViewTextBoxColumn grdAPCO_Step
        {
            get
            {
                return _grdAPCO_Step;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _grdAPCO_Step = value;
            }
        }

        /// <summary>
        /// Group boxes and labels raise nothing the form handles; their setters just store the
        /// instance.
        /// </summary>
        public virtual GroupBox GroupBox3
        {
            get
            {
                return _GroupBox3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox3 = value;
            }
        }

        public virtual Button cmdTGIDGpsEdit
        {
            get
            {
                return _cmdTGIDGpsEdit;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // cmdTGIDGpsEdit_Click is moved to each newly assigned button, so one press on the
                // current button runs it once.
                EventHandler value_Click = new EventHandler(cmdTGIDGpsEdit_Click);
                if (_cmdTGIDGpsEdit != null)
                {
                    _cmdTGIDGpsEdit.Click -= value_Click;
                }

                _cmdTGIDGpsEdit = value;
                if (_cmdTGIDGpsEdit != null)
                {
                    _cmdTGIDGpsEdit.Click += value_Click;
                }
            }
        }

        public virtual CheckBox chkTGIDGpsEnabled
        {
            get
            {
                return _chkTGIDGpsEnabled;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // CheckedChanged on the GPS box also fires when code sets Checked. Showing a
                // record with this flag set runs chkTGIDGpsEnabled_CheckedChanged during the load.
                EventHandler value_CheckedChanged = new EventHandler(chkTGIDGpsEnabled_CheckedChanged);
                if (_chkTGIDGpsEnabled != null)
                {
                    _chkTGIDGpsEnabled.CheckedChanged -= value_CheckedChanged;
                }

                _chkTGIDGpsEnabled = value;
                if (_chkTGIDGpsEnabled != null)
                {
                    _chkTGIDGpsEnabled.CheckedChanged += value_CheckedChanged;
                }
            }
        }

        public virtual Label Label7
        {
            get
            {
                return _Label7;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label7 = value;
            }
        }

        public virtual Label Label8
        {
            get
            {
                return _Label8;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label8 = value;
            }
        }

        public virtual Label Label9
        {
            get
            {
                return _Label9;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label9 = value;
            }
        }

        /// <summary>
        /// The longitude, latitude and range labels are stored only. They are display targets with
        /// no wiring of their own.
        /// </summary>
        public virtual Label lblTGIDLong
        {
            get
            {
                return _lblTGIDLong;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblTGIDLong = value;
            }
        }

        public virtual Label lblTGIDLat
        {
            get
            {
                return _lblTGIDLat;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblTGIDLat = value;
            }
        }

        public virtual Label lblTGIDRange
        {
            get
            {
                return _lblTGIDRange;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblTGIDRange = value;
            }
        }

        public virtual GroupBox GroupBox4
        {
            get
            {
                return _GroupBox4;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox4 = value;
            }
        }

        public virtual Button cmdCnvGrpGPSEdit
        {
            get
            {
                return _cmdCnvGrpGPSEdit;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // The conventional group GPS button follows the same pattern as the other GPS edit
                // button, but it has its own handler, cmdCnvGrpGPSEdit_Click.
                EventHandler value_Click = new EventHandler(cmdCnvGrpGPSEdit_Click);
                if (_cmdCnvGrpGPSEdit != null)
                {
                    _cmdCnvGrpGPSEdit.Click -= value_Click;
                }

                _cmdCnvGrpGPSEdit = value;
                if (_cmdCnvGrpGPSEdit != null)
                {
                    _cmdCnvGrpGPSEdit.Click += value_Click;
                }
            }
        }

        public virtual CheckBox chkCnvGrpGPS
        {
            get
            {
                return _chkCnvGrpGPS;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // As with the other GPS box, a change to Checked made from code also runs
                // chkCnvGrpGPS_CheckedChanged, not only a user click.
                EventHandler value_CheckedChanged = new EventHandler(chkCnvGrpGPS_CheckedChanged);
                if (_chkCnvGrpGPS != null)
                {
                    _chkCnvGrpGPS.CheckedChanged -= value_CheckedChanged;
                }

                _chkCnvGrpGPS = value;
                if (_chkCnvGrpGPS != null)
                {
                    _chkCnvGrpGPS.CheckedChanged += value_CheckedChanged;
                }
            }
        }

        public virtual Label Label10
        {
            get
            {
                return _Label10;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label10 = value;
            }
        }

        public virtual Label Label11
        {
            get
            {
                return _Label11;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label11 = value;
            }
        }

        public virtual Label Label12
        {
            get
            {
                return _Label12;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label12 = value;
            }
        }

        /// <summary>
        /// These labels sit beside the conventional group GPS controls and, like the other labels,
        /// carry no handlers.
        /// </summary>
        public virtual Label lblCnvGrpLong
        {
            get
            {
                return _lblCnvGrpLong;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblCnvGrpLong = value;
            }
        }

        public virtual Label lblCnvGrpLat
        {
            get
            {
                return _lblCnvGrpLat;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblCnvGrpLat = value;
            }
        }

        public virtual Label lblCnvGrpRange
        {
            get
            {
                return _lblCnvGrpRange;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _lblCnvGrpRange = value;
            }
        }

        public virtual ComboBox cmbTrnSysQK
        {
            get
            {
                return _cmbTrnSysQK;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // As with the other combo boxes, setting the selection in code also raises
                // SelectedIndexChanged, so cmbTrnSysQK_SelectedIndexChanged runs whenever the
                // index changes, however it changes.
                EventHandler value_SelectedIndexChanged = new EventHandler(cmbTrnSysQK_SelectedIndexChanged);
                if (_cmbTrnSysQK != null)
                {
                    _cmbTrnSysQK.SelectedIndexChanged -= value_SelectedIndexChanged;
                }

                _cmbTrnSysQK = value;
                if (_cmbTrnSysQK != null)
                {
                    _cmbTrnSysQK.SelectedIndexChanged += value_SelectedIndexChanged;
                }
            }
        }

        /// <summary>
        /// This second context menu has no Closed handler of its own. Only two of its items are
        /// wired, on their own properties.
        /// </summary>
        internal virtual ContextMenuStrip mnuCutCopy
        {
            get
            {
                return _mnuCutCopy;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _mnuCutCopy = value;
            }
        }

        internal virtual ToolStripSeparator ToolStripSeparator1
        {
            get
            {
                return _ToolStripSeparator1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ToolStripSeparator1 = value;
            }
        }

        internal virtual ToolStripMenuItem mnuMoveCut
        {
            get
            {
                return _mnuMoveCut;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // mnuMoveCut_Click is moved to each newly assigned item in the same remove, store,
                // add order, so only one subscription is ever live.
                EventHandler value_Click = new EventHandler(mnuMoveCut_Click);
                if (_mnuMoveCut != null)
                {
                    _mnuMoveCut.Click -= value_Click;
                }

                _mnuMoveCut = value;
                if (_mnuMoveCut != null)
                {
                    _mnuMoveCut.Click += value_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem mnuMoveCopy
        {
            get
            {
                return _mnuMoveCopy;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // mnuMoveCopy_Click pairs with the cut item above. Each has its own delegate, so
                // replacing one item leaves the other item's subscription in place.
                EventHandler value_Click = new EventHandler(mnuMoveCopy_Click);
                if (_mnuMoveCopy != null)
                {
                    _mnuMoveCopy.Click -= value_Click;
                }

                _mnuMoveCopy = value;
                if (_mnuMoveCopy != null)
                {
                    _mnuMoveCopy.Click += value_Click;
                }
            }
        }

        /// <summary>
        /// No click handler is attached to the cancel item here; its setter only stores the value.
        /// </summary>
        internal virtual ToolStripMenuItem mnuMoveCancel
        {
            get
            {
                return _mnuMoveCancel;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _mnuMoveCancel = value;
            }
        }

        internal virtual CheckBox chkTrnSysProtect
        {
            get
            {
                return _chkTrnSysProtect;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                // CheckStateChanged on the protect box is raised for changes made by code as well
                // as by the user, so loading a system's protect flag into it also runs
                // chkTrnSysProtect_CheckStateChanged.
                EventHandler value_CheckStateChanged = new EventHandler(chkTrnSysProtect_CheckStateChanged);
                if (_chkTrnSysProtect != null)
                {
                    _chkTrnSysProtect.CheckStateChanged -= value_CheckStateChanged;
                }

                _chkTrnSysProtect = value;
                if (_chkTrnSysProtect != null)
                {
                    _chkTrnSysProtect.CheckStateChanged += value_CheckStateChanged;
                }
            }
        }
    }
}

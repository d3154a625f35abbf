/*
 * Wraps the editor's check boxes, tree-sort and action menu items, toolbar buttons and separators,
 * the reband grid and a set of grid columns in overridable properties over backing fields. Each
 * setter runs under the form's instance lock from MethodImplOptions.Synchronized, and the
 * DebuggerNonUserCode accessors are stepped over by the debugger. Setters that wire events detach
 * the form's handler from the control being replaced, store the new control and attach the handler
 * to it, reading the field directly both times instead of through a local. Columns, separators,
 * the ToolStrip itself and several toolbar buttons are stored without any handler. The scanner
 * buttons' handlers forward to mnuToolsUL_Click, mnuToolsDL_Click and mnuToolsControl_Click.
 */
using System;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace FreeSCAN
{
	internal partial class frmSystemEditor : Form
	{
		/// <summary>
		/// Like chkTrnPriScan, the other check box in this file, it listens on CheckStateChanged,
		/// which also fires when Checked or CheckState is set from code, so loading saved state
		/// into the box runs chkCnvSysProtect_CheckStateChanged.
		/// </summary>
		internal virtual CheckBox chkCnvSysProtect
		{
			// DebuggerNonUserCode makes the debugger step over these accessors, so stepping
			// through code that reads or sets the property skips the accessor bodies.
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._chkCnvSysProtect;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				// A new delegate is built per call, yet the -= below still matches the old
				// subscription, because delegate equality compares target and method, not the
				// delegate object.
				EventHandler value2 = new EventHandler(this.chkCnvSysProtect_CheckStateChanged);
				// Guards the event access, which would throw if the field held no control.
				if (this._chkCnvSysProtect != null)
				{
					this._chkCnvSysProtect.CheckStateChanged -= value2;
				}
				// Stored only after the detach; overwriting first would drop the sole reference to
				// the old box while it kept its subscription.
				this._chkCnvSysProtect = value;
				if (this._chkCnvSysProtect != null)
				{
					this._chkCnvSysProtect.CheckStateChanged += value2;
				}
			}
		}

		/// <summary>
		/// Setting the same box again detaches and then re-attaches, leaving one subscription to
		/// chkTrnPriScan_CheckStateChanged instead of a doubled handler that would run twice per
		/// change.
		/// </summary>
		internal virtual CheckBox chkTrnPriScan
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._chkTrnPriScan;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.chkTrnPriScan_CheckStateChanged);
				if (this._chkTrnPriScan != null)
				{
					this._chkTrnPriScan.CheckStateChanged -= value2;
				}
				this._chkTrnPriScan = value;
				if (this._chkTrnPriScan != null)
				{
					this._chkTrnPriScan.CheckStateChanged += value2;
				}
			}
		}

		/// <summary>
		/// mnuTreeSortName, mnuTreeSortQK, mnuTreeSortType and mnuTreeSortNone each hook a separate
		/// Click handler; nothing in these setters checks one item or clears the others, so any
		/// one-of-four display rests on those handlers.
		/// </summary>
		internal virtual ToolStripMenuItem mnuTreeSortName
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._mnuTreeSortName;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.mnuTreeSortName_Click);
				if (this._mnuTreeSortName != null)
				{
					this._mnuTreeSortName.Click -= value2;
				}
				this._mnuTreeSortName = value;
				if (this._mnuTreeSortName != null)
				{
					this._mnuTreeSortName.Click += value2;
				}
			}
		}

		/// <summary>
		/// mnuTreeSortQK_Click, like the other sort handlers, runs once per click, because
		/// re-assigning the item detaches before attaching.
		/// </summary>
		internal virtual ToolStripMenuItem mnuTreeSortQK
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._mnuTreeSortQK;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.mnuTreeSortQK_Click);
				if (this._mnuTreeSortQK != null)
				{
					this._mnuTreeSortQK.Click -= value2;
				}
				this._mnuTreeSortQK = value;
				if (this._mnuTreeSortQK != null)
				{
					this._mnuTreeSortQK.Click += value2;
				}
			}
		}

		internal virtual ToolStripMenuItem mnuTreeSortType
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._mnuTreeSortType;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.mnuTreeSortType_Click);
				if (this._mnuTreeSortType != null)
				{
					this._mnuTreeSortType.Click -= value2;
				}
				this._mnuTreeSortType = value;
				if (this._mnuTreeSortType != null)
				{
					this._mnuTreeSortType.Click += value2;
				}
			}
		}

		internal virtual ToolStripMenuItem mnuTreeSortNone
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._mnuTreeSortNone;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.mnuTreeSortNone_Click);
				if (this._mnuTreeSortNone != null)
				{
					this._mnuTreeSortNone.Click -= value2;
				}
				this._mnuTreeSortNone = value;
				if (this._mnuTreeSortNone != null)
				{
					this._mnuTreeSortNone.Click += value2;
				}
			}
		}

		/// <summary>
		/// mnuHighlightTrunkSys_Click follows whichever menu item this property holds; assigning
		/// null detaches it and attaches nothing.
		/// </summary>
		internal virtual ToolStripMenuItem mnuHighlightTrunkSys
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._mnuHighlightTrunkSys;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.mnuHighlightTrunkSys_Click);
				if (this._mnuHighlightTrunkSys != null)
				{
					this._mnuHighlightTrunkSys.Click -= value2;
				}
				this._mnuHighlightTrunkSys = value;
				if (this._mnuHighlightTrunkSys != null)
				{
					this._mnuHighlightTrunkSys.Click += value2;
				}
			}
		}

		/// <summary>
		/// BandplanToolStripMenuItem_Click is moved the same way, by this setter alone.
		/// </summary>
		internal virtual ToolStripMenuItem BandplanToolStripMenuItem
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._BandplanToolStripMenuItem;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.BandplanToolStripMenuItem_Click);
				if (this._BandplanToolStripMenuItem != null)
				{
					this._BandplanToolStripMenuItem.Click -= value2;
				}
				this._BandplanToolStripMenuItem = value;
				if (this._BandplanToolStripMenuItem != null)
				{
					this._BandplanToolStripMenuItem.Click += value2;
				}
			}
		}

		/// <summary>
		/// Uses DataGridViewCellEventHandler, whose arguments carry the row and column index of the
		/// changed cell. CellValueChanged fires once a value is committed, including values written
		/// from code, so filling the grid while it is wired calls grdReband_CellValueChanged for
		/// each cell that changes.
		/// </summary>
		internal virtual DataGridView grdReband
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._grdReband;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				// The delegate type must be DataGridViewCellEventHandler to match
				// CellValueChanged; a plain EventHandler would not compile against this event.
				DataGridViewCellEventHandler value2 = new DataGridViewCellEventHandler(this.grdReband_CellValueChanged);
				if (this._grdReband != null)
				{
					this._grdReband.CellValueChanged -= value2;
				}
				this._grdReband = value;
				if (this._grdReband != null)
				{
					this._grdReband.CellValueChanged += value2;
				}
			}
		}

		/// <summary>
		/// lblSiteNote1 is display-only; its setter attaches nothing.
		/// </summary>
		internal virtual Label lblSiteNote1
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._lblSiteNote1;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._lblSiteNote1 = value;
			}
		}

		/// <summary>
		/// Declared public while its neighbours are internal, but frmSystemEditor is itself
		/// internal, so either way the property is reachable only inside this assembly.
		/// </summary>
		public virtual ComboBox cmbSiteState
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._cmbSiteState;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.cmbSiteState_SelectedIndexChanged);
				if (this._cmbSiteState != null)
				{
					this._cmbSiteState.SelectedIndexChanged -= value2;
				}
				this._cmbSiteState = value;
				if (this._cmbSiteState != null)
				{
					this._cmbSiteState.SelectedIndexChanged += value2;
				}
			}
		}

		/// <summary>
		/// cmbConvState has its own SelectedIndexChanged handler; neither setter links it to
		/// cmbSiteState, so a change in one box does not reach the other's handler.
		/// </summary>
		public virtual ComboBox cmbConvState
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._cmbConvState;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.cmbConvState_SelectedIndexChanged);
				if (this._cmbConvState != null)
				{
					this._cmbConvState.SelectedIndexChanged -= value2;
				}
				this._cmbConvState = value;
				if (this._cmbConvState != null)
				{
					this._cmbConvState.SelectedIndexChanged += value2;
				}
			}
		}

		/// <summary>
		/// ActionToolStripMenuItem is stored without a handler, so a click on the item itself
		/// reaches no method through this property.
		/// </summary>
		internal virtual ToolStripMenuItem ActionToolStripMenuItem
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._ActionToolStripMenuItem;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._ActionToolStripMenuItem = value;
			}
		}

		/// <summary>
		/// The New System, New Site and New Group menu items use NewSystemToolStripMenuItem_Click,
		/// NewSiteToolStripMenuItem_Click and NewGroupToolStripMenuItem_Click. These are separate
		/// from the Click handlers of the toolbar buttons NewSysToolStripButton1,
		/// NewSiteToolStripButton2 and NewGroupToolStripButton3.
		/// </summary>
		internal virtual ToolStripMenuItem NewSystemToolStripMenuItem
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._NewSystemToolStripMenuItem;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.NewSystemToolStripMenuItem_Click);
				if (this._NewSystemToolStripMenuItem != null)
				{
					this._NewSystemToolStripMenuItem.Click -= value2;
				}
				this._NewSystemToolStripMenuItem = value;
				if (this._NewSystemToolStripMenuItem != null)
				{
					this._NewSystemToolStripMenuItem.Click += value2;
				}
			}
		}

		internal virtual ToolStripMenuItem NewSiteToolStripMenuItem
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._NewSiteToolStripMenuItem;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.NewSiteToolStripMenuItem_Click);
				if (this._NewSiteToolStripMenuItem != null)
				{
					this._NewSiteToolStripMenuItem.Click -= value2;
				}
				this._NewSiteToolStripMenuItem = value;
				if (this._NewSiteToolStripMenuItem != null)
				{
					this._NewSiteToolStripMenuItem.Click += value2;
				}
			}
		}

		internal virtual ToolStripMenuItem NewGroupToolStripMenuItem
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._NewGroupToolStripMenuItem;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.NewGroupToolStripMenuItem_Click);
				if (this._NewGroupToolStripMenuItem != null)
				{
					this._NewGroupToolStripMenuItem.Click -= value2;
				}
				this._NewGroupToolStripMenuItem = value;
				if (this._NewGroupToolStripMenuItem != null)
				{
					this._NewGroupToolStripMenuItem.Click += value2;
				}
			}
		}

		/// <summary>
		/// InsertChannelToolStripMenuItem and DeleteChannelToolStripMenuItem each move their own
		/// handler; replacing one leaves the other's subscription as it was.
		/// </summary>
		internal virtual ToolStripMenuItem InsertChannelToolStripMenuItem
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._InsertChannelToolStripMenuItem;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.InsertChannelToolStripMenuItem_Click);
				if (this._InsertChannelToolStripMenuItem != null)
				{
					this._InsertChannelToolStripMenuItem.Click -= value2;
				}
				this._InsertChannelToolStripMenuItem = value;
				if (this._InsertChannelToolStripMenuItem != null)
				{
					this._InsertChannelToolStripMenuItem.Click += value2;
				}
			}
		}

		internal virtual ToolStripMenuItem DeleteChannelToolStripMenuItem
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._DeleteChannelToolStripMenuItem;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.DeleteChannelToolStripMenuItem_Click);
				if (this._DeleteChannelToolStripMenuItem != null)
				{
					this._DeleteChannelToolStripMenuItem.Click -= value2;
				}
				this._DeleteChannelToolStripMenuItem = value;
				if (this._DeleteChannelToolStripMenuItem != null)
				{
					this._DeleteChannelToolStripMenuItem.Click += value2;
				}
			}
		}

		/// <summary>
		/// PreferencesToolStripMenuItem_Click is attached to whichever item this property last
		/// received.
		/// </summary>
		internal virtual ToolStripMenuItem PreferencesToolStripMenuItem
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._PreferencesToolStripMenuItem;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.PreferencesToolStripMenuItem_Click);
				if (this._PreferencesToolStripMenuItem != null)
				{
					this._PreferencesToolStripMenuItem.Click -= value2;
				}
				this._PreferencesToolStripMenuItem = value;
				if (this._PreferencesToolStripMenuItem != null)
				{
					this._PreferencesToolStripMenuItem.Click += value2;
				}
			}
		}

		/// <summary>
		/// Two events, so both handlers leave the old box before the field changes and join the new
		/// box after it, keeping the pair on one control. KeyPress arrives for character keys
		/// before the text changes and lets a handler mark the key handled, while LostFocus comes
		/// when the box gives up focus.
		/// </summary>
		internal virtual TextBox txtP25NacSearch
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._txtP25NacSearch;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.txtP25NacSearch_LostFocus);
				KeyPressEventHandler value3 = new KeyPressEventHandler(this.txtP25NacSearch_KeyPress);
				if (this._txtP25NacSearch != null)
				{
					this._txtP25NacSearch.LostFocus -= value2;
					this._txtP25NacSearch.KeyPress -= value3;
				}
				this._txtP25NacSearch = value;
				if (this._txtP25NacSearch != null)
				{
					this._txtP25NacSearch.LostFocus += value2;
					this._txtP25NacSearch.KeyPress += value3;
				}
			}
		}

		/// <summary>
		/// NewToolStripButton, OpenToolStripButton, SaveToolStripButton and the Cut, Copy, Paste
		/// and Help buttons get no handler from their setters, while the New, Open, Save, Cut, Copy
		/// and Paste buttons ending in 1 do. PrintToolStripButton is the one button in the first
		/// set that is wired.
		/// </summary>
		internal virtual ToolStripButton NewToolStripButton
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._NewToolStripButton;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._NewToolStripButton = value;
			}
		}

		internal virtual ToolStripButton OpenToolStripButton
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._OpenToolStripButton;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._OpenToolStripButton = value;
			}
		}

		internal virtual ToolStripButton SaveToolStripButton
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._SaveToolStripButton;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._SaveToolStripButton = value;
			}
		}

		/// <summary>
		/// Wired to PrintToolStripButton_Click, a different method from
		/// PrintToolStripButton1_Click, so the two print buttons can behave differently.
		/// </summary>
		internal virtual ToolStripButton PrintToolStripButton
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._PrintToolStripButton;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.PrintToolStripButton_Click);
				if (this._PrintToolStripButton != null)
				{
					this._PrintToolStripButton.Click -= value2;
				}
				this._PrintToolStripButton = value;
				if (this._PrintToolStripButton != null)
				{
					this._PrintToolStripButton.Click += value2;
				}
			}
		}

		/// <summary>
		/// Separators are only stored; none of the ToolStripSeparator setters in this file attaches
		/// a handler.
		/// </summary>
		internal virtual ToolStripSeparator toolStripSeparator
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._toolStripSeparator;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._toolStripSeparator = value;
			}
		}

		internal virtual ToolStripButton CutToolStripButton
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._CutToolStripButton;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._CutToolStripButton = value;
			}
		}

		internal virtual ToolStripButton CopyToolStripButton
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._CopyToolStripButton;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._CopyToolStripButton = value;
			}
		}

		internal virtual ToolStripButton PasteToolStripButton
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._PasteToolStripButton;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._PasteToolStripButton = value;
			}
		}

		internal virtual ToolStripSeparator toolStripSeparator2
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._toolStripSeparator2;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._toolStripSeparator2 = value;
			}
		}

		internal virtual ToolStripButton HelpToolStripButton
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._HelpToolStripButton;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._HelpToolStripButton = value;
			}
		}

		/// <summary>
		/// ToolStrip1 is stored only; its buttons are wired through their own properties, not
		/// through the strip.
		/// </summary>
		internal virtual ToolStrip ToolStrip1
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._ToolStrip1;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._ToolStrip1 = value;
			}
		}

		/// <summary>
		/// NewToolStripButton1_Click, OpenToolStripButton1_Click, SaveToolStripButton1_Click and
		/// PrintToolStripButton1_Click each move with their own button, so swapping one button
		/// rewires only that button.
		/// </summary>
		internal virtual ToolStripButton NewToolStripButton1
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._NewToolStripButton1;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.NewToolStripButton1_Click);
				if (this._NewToolStripButton1 != null)
				{
					this._NewToolStripButton1.Click -= value2;
				}
				this._NewToolStripButton1 = value;
				if (this._NewToolStripButton1 != null)
				{
					this._NewToolStripButton1.Click += value2;
				}
			}
		}

		internal virtual ToolStripButton OpenToolStripButton1
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._OpenToolStripButton1;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.OpenToolStripButton1_Click);
				if (this._OpenToolStripButton1 != null)
				{
					this._OpenToolStripButton1.Click -= value2;
				}
				this._OpenToolStripButton1 = value;
				if (this._OpenToolStripButton1 != null)
				{
					this._OpenToolStripButton1.Click += value2;
				}
			}
		}

		internal virtual ToolStripButton SaveToolStripButton1
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._SaveToolStripButton1;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.SaveToolStripButton1_Click);
				if (this._SaveToolStripButton1 != null)
				{
					this._SaveToolStripButton1.Click -= value2;
				}
				this._SaveToolStripButton1 = value;
				if (this._SaveToolStripButton1 != null)
				{
					this._SaveToolStripButton1.Click += value2;
				}
			}
		}

		internal virtual ToolStripButton PrintToolStripButton1
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._PrintToolStripButton1;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.PrintToolStripButton1_Click);
				if (this._PrintToolStripButton1 != null)
				{
					this._PrintToolStripButton1.Click -= value2;
				}
				this._PrintToolStripButton1 = value;
				if (this._PrintToolStripButton1 != null)
				{
					this._PrintToolStripButton1.Click += value2;
				}
			}
		}

		internal virtual ToolStripSeparator toolStripSeparator3
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._toolStripSeparator3;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._toolStripSeparator3 = value;
			}
		}

		/// <summary>
		/// Hooks NewSysToolStripButton1_Click, not NewSystemToolStripMenuItem_Click, so the toolbar
		/// and menu routes to a new system run through different methods.
		/// </summary>
		internal virtual ToolStripButton NewSysToolStripButton1
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._NewSysToolStripButton1;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.NewSysToolStripButton1_Click);
				if (this._NewSysToolStripButton1 != null)
				{
					this._NewSysToolStripButton1.Click -= value2;
				}
				this._NewSysToolStripButton1 = value;
				if (this._NewSysToolStripButton1 != null)
				{
					this._NewSysToolStripButton1.Click += value2;
				}
			}
		}

		internal virtual ToolStripButton NewSiteToolStripButton2
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._NewSiteToolStripButton2;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.NewSiteToolStripButton2_Click);
				if (this._NewSiteToolStripButton2 != null)
				{
					this._NewSiteToolStripButton2.Click -= value2;
				}
				this._NewSiteToolStripButton2 = value;
				if (this._NewSiteToolStripButton2 != null)
				{
					this._NewSiteToolStripButton2.Click += value2;
				}
			}
		}

		internal virtual ToolStripButton NewGroupToolStripButton3
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._NewGroupToolStripButton3;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.NewGroupToolStripButton3_Click);
				if (this._NewGroupToolStripButton3 != null)
				{
					this._NewGroupToolStripButton3.Click -= value2;
				}
				this._NewGroupToolStripButton3 = value;
				if (this._NewGroupToolStripButton3 != null)
				{
					this._NewGroupToolStripButton3.Click += value2;
				}
			}
		}

		internal virtual ToolStripSeparator ToolStripSeparator5
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._ToolStripSeparator5;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._ToolStripSeparator5 = value;
			}
		}

		/// <summary>
		/// CutToolStripButton1, CopyToolStripButton1 and PasteToolStripButton1 each move their own
		/// Click handler; no setter here links one to the others.
		/// </summary>
		internal virtual ToolStripButton CutToolStripButton1
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._CutToolStripButton1;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.CutToolStripButton1_Click);
				if (this._CutToolStripButton1 != null)
				{
					this._CutToolStripButton1.Click -= value2;
				}
				this._CutToolStripButton1 = value;
				if (this._CutToolStripButton1 != null)
				{
					this._CutToolStripButton1.Click += value2;
				}
			}
		}

		internal virtual ToolStripButton CopyToolStripButton1
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._CopyToolStripButton1;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.CopyToolStripButton1_Click);
				if (this._CopyToolStripButton1 != null)
				{
					this._CopyToolStripButton1.Click -= value2;
				}
				this._CopyToolStripButton1 = value;
				if (this._CopyToolStripButton1 != null)
				{
					this._CopyToolStripButton1.Click += value2;
				}
			}
		}

		internal virtual ToolStripButton PasteToolStripButton1
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._PasteToolStripButton1;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.PasteToolStripButton1_Click);
				if (this._PasteToolStripButton1 != null)
				{
					this._PasteToolStripButton1.Click -= value2;
				}
				this._PasteToolStripButton1 = value;
				if (this._PasteToolStripButton1 != null)
				{
					this._PasteToolStripButton1.Click += value2;
				}
			}
		}

		internal virtual ToolStripSeparator toolStripSeparator4
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._toolStripSeparator4;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._toolStripSeparator4 = value;
			}
		}

		/// <summary>
		/// Its handler calls mnuToolsUL_Click with mnuToolsUL as sender and a new EventArgs, so the
		/// toolbar upload takes the menu path, and code there that inspects sender sees the menu
		/// item rather than this button.
		/// </summary>
		internal virtual ToolStripButton UploadScannerToolStripButton4
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._UploadScannerToolStripButton4;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.UploadScannerToolStripButton4_Click);
				if (this._UploadScannerToolStripButton4 != null)
				{
					this._UploadScannerToolStripButton4.Click -= value2;
				}
				this._UploadScannerToolStripButton4 = value;
				if (this._UploadScannerToolStripButton4 != null)
				{
					this._UploadScannerToolStripButton4.Click += value2;
				}
			}
		}

		/// <summary>
		/// Its handler forwards the same way to mnuToolsDL_Click, passing mnuToolsDL as sender.
		/// </summary>
		internal virtual ToolStripButton DownloadScannerToolStripButton5
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._DownloadScannerToolStripButton5;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.DownloadScannerToolStripButton5_Click);
				if (this._DownloadScannerToolStripButton5 != null)
				{
					this._DownloadScannerToolStripButton5.Click -= value2;
				}
				this._DownloadScannerToolStripButton5 = value;
				if (this._DownloadScannerToolStripButton5 != null)
				{
					this._DownloadScannerToolStripButton5.Click += value2;
				}
			}
		}

		/// <summary>
		/// Forwards to mnuToolsControl_Click. While Module1.blnRmtCtlMode is set, that handler only
		/// activates frmRemote.Current, if any, and returns; otherwise it sets the flag and shows a
		/// new frmRemote. So repeated clicks bring the same window forward instead of opening
		/// another while the flag stays set.
		/// </summary>
		internal virtual ToolStripButton ControlScannerToolStripButton6
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._ControlScannerToolStripButton6;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				EventHandler value2 = new EventHandler(this.ControlScannerToolStripButton6_Click);
				if (this._ControlScannerToolStripButton6 != null)
				{
					this._ControlScannerToolStripButton6.Click -= value2;
				}
				this._ControlScannerToolStripButton6 = value;
				if (this._ControlScannerToolStripButton6 != null)
				{
					this._ControlScannerToolStripButton6.Click += value2;
				}
			}
		}

		/// <summary>
		/// No column setter attaches a handler; edits in a column's cells surface as events of the
		/// grid that holds it.
		/// </summary>
		internal virtual DataGridViewTextBoxColumn grdReband_LowFreq
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._grdReband_LowFreq;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._grdReband_LowFreq = value;
			}
		}

		internal virtual DataGridViewTextBoxColumn grdReband_UpperFreq
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._grdReband_UpperFreq;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._grdReband_UpperFreq = value;
			}
		}

		/// <summary>
		/// A combo box column: a cell value that is not among the column's items makes the grid
		/// raise DataError instead of showing it.
		/// </summary>
		internal virtual DataGridViewComboBoxColumn grdReband_Step
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._grdReband_Step;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._grdReband_Step = value;
			}
		}

		/// <summary>
		/// grdReband_Offset, like grdReband_UpperFreq, is a text box column, which applies no check
		/// of its own to the text typed into its cells.
		/// </summary>
		internal virtual DataGridViewTextBoxColumn grdReband_Offset
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._grdReband_Offset;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._grdReband_Offset = value;
			}
		}

		internal virtual DataGridViewTextBoxColumn grdTrunkFreq_Freq
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._grdTrunkFreq_Freq;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._grdTrunkFreq_Freq = value;
			}
		}

		internal virtual DataGridViewTextBoxColumn grdTrunkFreq_LCN
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._grdTrunkFreq_LCN;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._grdTrunkFreq_LCN = value;
			}
		}

		/// <summary>
		/// A check box column: clicking a cell changes its edit value, and the grid counts the
		/// cell's value as changed only once that edit is committed.
		/// </summary>
		internal virtual DataGridViewCheckBoxColumn grdTrunkFreq_LO
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._grdTrunkFreq_LO;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._grdTrunkFreq_LO = value;
			}
		}

		/// <summary>
		/// Same combo box column rule as grdReband_Step: each stored cell value must match one of
		/// the column's items.
		/// </summary>
		internal virtual DataGridViewComboBoxColumn grdTrunkFreq_VolOffset
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._grdTrunkFreq_VolOffset;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._grdTrunkFreq_VolOffset = value;
			}
		}

		internal virtual DataGridViewTextBoxColumn grdTrunkFreq_NumTag
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._grdTrunkFreq_NumTag;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._grdTrunkFreq_NumTag = value;
			}
		}

		/// <summary>
		/// txtTGID is a grid column, as is colTGID; both are text box columns stored without
		/// handlers.
		/// </summary>
		internal virtual DataGridViewTextBoxColumn txtTGID
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._txtTGID;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._txtTGID = value;
			}
		}

		internal virtual DataGridViewTextBoxColumn colTGID
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._colTGID;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._colTGID = value;
			}
		}

		internal virtual DataGridViewCheckBoxColumn colLO
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._colLO;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._colLO = value;
			}
		}

		/// <summary>
		/// colLO and colTGIDPri are check box columns, so the commit rule of grdTrunkFreq_LO holds
		/// for them too.
		/// </summary>
		internal virtual DataGridViewCheckBoxColumn colTGIDPri
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._colTGIDPri;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._colTGIDPri = value;
			}
		}

		/// <summary>
		/// cmbTGIDAlertTone is a column, not a ComboBox control, so it has no SelectedIndexChanged;
		/// a choice in one of its cells surfaces through the grid's events.
		/// </summary>
		internal virtual DataGridViewComboBoxColumn cmbTGIDAlertTone
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._cmbTGIDAlertTone;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._cmbTGIDAlertTone = value;
			}
		}

		internal virtual DataGridViewComboBoxColumn cmbTGIDAlertLevel
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._cmbTGIDAlertLevel;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._cmbTGIDAlertLevel = value;
			}
		}

		internal virtual DataGridViewComboBoxColumn grdTGID_AltColor
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._grdTGID_AltColor;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._grdTGID_AltColor = value;
			}
		}

		/// <summary>
		/// grdTGID_AltPat closes the file as the last combo box column, stored without a handler
		/// like grdTGID_AltColor before it.
		/// </summary>
		internal virtual DataGridViewComboBoxColumn grdTGID_AltPat
		{
			[CompilerGenerated, DebuggerNonUserCode]
			get
			{
				return this._grdTGID_AltPat;
			}
			[MethodImpl(MethodImplOptions.Synchronized), CompilerGenerated, DebuggerNonUserCode]
			set
			{
				this._grdTGID_AltPat = value;
			}
		}
	}
}

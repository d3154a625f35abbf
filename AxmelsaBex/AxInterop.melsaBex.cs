/*
 * Wraps a COM control that holds nodes and columns so that it can be placed on a Windows Forms
 * form, and exposes its properties, methods and events as .NET members. Every property and method
 * first checks that the COM interface has been obtained and otherwise throws
 * AxHost.InvalidActiveXStateException, then forwards the call, converting OLE colors and fonts to
 * System.Drawing types on the way. AxHost drives the lifecycle: AttachInterfaces fetches the COM
 * object into ocx, CreateSink connects a multicaster object to the control's event interface
 * through a connection point, and DetachSink disconnects it again. Incoming events reach .NET
 * subscribers through the internal RaiseOn methods, which invoke the matching event only when it
 * has subscribers.
 */
namespace AxmelsaBex
{
    using System.Drawing;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    
    
    /// <summary>
    /// DefaultEvent makes the designer wire AfterLabelEdit when the control is double-clicked, and
    /// the Clsid attribute names the COM class to create; its GUID must stay identical to the
    /// string passed to the base constructor below.
    /// </summary>
    [DesignTimeVisibleAttribute(true)]
    [DefaultEventAttribute("AfterLabelEdit")]
    [AxHost.ClsidAttribute("{d51f1eeb-ccbe-452f-9944-285d081bd883}")]
    public class AxvbalColumnTreeView : AxHost
    {
        
        /// <summary>
        /// Typed COM interface of the hosted control. It stays null until AttachInterfaces
        /// succeeds, and each member below tests it, so until then every property or method call
        /// throws InvalidActiveXStateException instead of a NullReferenceException.
        /// </summary>
        private melsaBex._vbalColumnTreeView ocx;
        
        /// <summary>
        /// Sink object handed to the connection point in CreateSink; it is built with a reference
        /// to this wrapper and kept in a field so it lives as long as the connection does.
        /// </summary>
        private AxvbalColumnTreeViewEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Connection that links the sink to the control's event source. DetachSink uses it to
        /// disconnect; it remains null if CreateSink failed.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// AxHost creates the COM control from this CLSID string when the handle is created, so
        /// instantiating the wrapper does not yet populate ocx.
        /// </summary>
        public AxvbalColumnTreeView() : 
                base("d51f1eeb-ccbe-452f-9944-285d081bd883")
        {
        }

        #region Properties

        /// <summary>
        /// Each property in this region follows one pattern: throw InvalidActiveXStateException,
        /// tagged with the property name and whether it was a get or a set, when ocx is null,
        /// otherwise read or write the same-named COM property. Hidden serialization keeps the
        /// designer from writing these values into form code, so they have to be set at run time
        /// once the control exists.
        /// </summary>
        [DispIdAttribute(1745027174)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool GridLines {
            get {
                // The null check is what turns use before AttachInterfaces, or after a failed cast
                // there, into a clear interop-state exception naming this property.
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("GridLines", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.GridLines;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("GridLines", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GridLines = value;
            }
        }
        
        /// <summary>
        /// Carries the control's own drag-insert style enum through unchanged; any value the
        /// control rejects comes back as an exception from the COM call, not from this setter.
        /// </summary>
        [DispIdAttribute(1745027173)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual melsaBex.ETreeViewDragInsertStyle DragStyle {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DragStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DragStyle;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DragStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DragStyle = value;
            }
        }
        
        /// <summary>
        /// The Ctl prefix keeps this member distinct from the inherited Control.BackColor; the
        /// getter and setter here touch only the COM control's BackColor. The ComAlias marks the
        /// COM side as an unsigned OLE color value rather than a .NET Color.
        /// </summary>
        [DispIdAttribute(1745027172)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color CtlBackColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlBackColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // GetColorFromOleColor turns the OLE color number read from the control into a
                // System.Drawing.Color, so callers never handle the raw unsigned value.
                return AxHost.GetColorFromOleColor(this.ocx.BackColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlBackColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // GetOleColorFromColor packs the color in OLE order with red in the low byte; for
                // example Color.FromArgb(255, 0, 0) becomes 0x000000FF before it is stored in the
                // control.
                this.ocx.BackColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Selection colors come in pairs of back and fore colors, each converted the same way as
        /// CtlBackColor; this pair applies to the selected state the name gives, while the NoFocus
        /// and MouseOver pairs below cover their own selected states.
        /// </summary>
        [DispIdAttribute(1745027171)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color SelectedBackColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedBackColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.SelectedBackColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedBackColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SelectedBackColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        [DispIdAttribute(1745027170)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color SelectedForeColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedForeColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.SelectedForeColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedForeColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SelectedForeColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Same conversion pattern as the other color properties; only the COM property it maps to
        /// differs, so a wrong value here means the wrong COM member, not a conversion problem.
        /// </summary>
        [DispIdAttribute(1745027169)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color SelectedNoFocusBackColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedNoFocusBackColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.SelectedNoFocusBackColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedNoFocusBackColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SelectedNoFocusBackColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        [DispIdAttribute(1745027168)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color SelectedNoFocusForeColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedNoFocusForeColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.SelectedNoFocusForeColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedNoFocusForeColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SelectedNoFocusForeColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Colors for a selected item under the mouse, again converted in both directions through
        /// the OLE color helpers before reaching the control.
        /// </summary>
        [DispIdAttribute(1745027167)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color SelectedMouseOverBackColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedMouseOverBackColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.SelectedMouseOverBackColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedMouseOverBackColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SelectedMouseOverBackColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        [DispIdAttribute(1745027166)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color SelectedMouseOverForeColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedMouseOverForeColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.SelectedMouseOverForeColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedMouseOverForeColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SelectedMouseOverForeColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Hover colors for items that are not selected; kept separate from the Selected pairs
        /// above, so setting one pair leaves the other unchanged.
        /// </summary>
        [DispIdAttribute(1745027165)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color MouseOverBackColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MouseOverBackColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.MouseOverBackColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MouseOverBackColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MouseOverBackColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        [DispIdAttribute(1745027164)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color MouseOverForeColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MouseOverForeColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.MouseOverForeColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MouseOverForeColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MouseOverForeColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Uses the control's own border style enum and does not interact with any border setting
        /// of the AxHost container.
        /// </summary>
        [DispIdAttribute(1745027163)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual melsaBex.ETreeViewBorderStyle BorderStyle {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BorderStyle;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BorderStyle = value;
            }
        }
        
        /// <summary>
        /// Boolean options like this one pass straight through with no conversion; a COM boolean
        /// maps to a .NET bool by the interop layer.
        /// </summary>
        [DispIdAttribute(1745027162)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool CheckBoxes {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CheckBoxes", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CheckBoxes;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CheckBoxes", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CheckBoxes = value;
            }
        }
        
        /// <summary>
        /// Plain pass-through flag; it has no effect on the DragStyle or DragInsert members unless
        /// the control itself links them.
        /// </summary>
        [DispIdAttribute(1745027161)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool DragAutoExpand {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DragAutoExpand", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DragAutoExpand;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DragAutoExpand", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DragAutoExpand = value;
            }
        }
        
        /// <summary>
        /// Maps to the COM control's Enabled property, not to the inherited Control.Enabled of the
        /// host window, which is why it carries the Ctl prefix.
        /// </summary>
        [DispIdAttribute(1745027160)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool CtlEnabled {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlEnabled", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Enabled;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlEnabled", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Enabled = value;
            }
        }
        
        /// <summary>
        /// Converts between Color and the control's OLE ForeColor in both directions, like
        /// CtlBackColor, and leaves Control.ForeColor of the host untouched.
        /// </summary>
        [DispIdAttribute(1745027158)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color CtlForeColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlForeColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.ForeColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlForeColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ForeColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Pass-through flag; reading it before the control is created throws rather than returning
        /// a default.
        /// </summary>
        [DispIdAttribute(1745027157)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool FullRowSelect {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FullRowSelect", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FullRowSelect;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FullRowSelect", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FullRowSelect = value;
            }
        }
        
        /// <summary>
        /// Pass-through flag with the same pattern as the other boolean options.
        /// </summary>
        [DispIdAttribute(1745027156)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool HideSelection {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("HideSelection", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HideSelection;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("HideSelection", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HideSelection = value;
            }
        }
        
        /// <summary>
        /// Read-only window handle reported by the COM control as a 32-bit integer;
        /// Browsable(false) keeps it out of the property grid. It is an int, so converting it to
        /// IntPtr is left to the caller.
        /// </summary>
        [DispIdAttribute(1745027155)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.Int32")]
        [Browsable(false)]
        public virtual int hwnd {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("hwnd", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.hwnd;
            }
        }
        
        /// <summary>
        /// Second read-only handle reported by the control, also an int; unlike hwnd it has no
        /// Browsable(false), so it still shows in the property grid.
        /// </summary>
        [DispIdAttribute(1745027154)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int hWndTreeView {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("hWndTreeView", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.hWndTreeView;
            }
        }
        
        /// <summary>
        /// Integer forwarded without range checks; any limits are enforced only by the control, if
        /// at all, and a rejected value comes back as an exception from the COM call.
        /// </summary>
        [DispIdAttribute(1745027152)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int Indentation {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Indentation", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Indentation;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Indentation", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Indentation = value;
            }
        }
        
        /// <summary>
        /// Integer forwarded unchecked like Indentation; the wrapper adds no minimum or maximum.
        /// </summary>
        [DispIdAttribute(1745027151)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ItemHeight {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ItemHeight", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ItemHeight;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ItemHeight", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ItemHeight = value;
            }
        }
        
        /// <summary>
        /// Pass-through flag; when label editing happens, BeforeLabelEdit and AfterLabelEdit are
        /// the events that report it.
        /// </summary>
        [DispIdAttribute(1745027150)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool LabelEdit {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LabelEdit", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LabelEdit;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LabelEdit", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LabelEdit = value;
            }
        }
        
        /// <summary>
        /// Color property converted through the OLE helpers like the others.
        /// </summary>
        [DispIdAttribute(1745027149)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color LineColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LineColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.LineColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LineColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LineColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Carries the control's line-style enum unchanged.
        /// </summary>
        [DispIdAttribute(1745027148)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual melsaBex.ETreeViewLineStyleConstants LineStyle {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LineStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LineStyle;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("LineStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LineStyle = value;
            }
        }
        
        /// <summary>
        /// Read-only node object returned directly from the control during drag handling;
        /// Browsable(false) keeps the property grid from trying to show a COM object. It may be
        /// whatever the control reports when no drag is in progress.
        /// </summary>
        [Browsable(false)]
        [DispIdAttribute(1745027147)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual melsaBex.cCTreeViewNode DragInsertNode {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DragInsertNode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DragInsertNode;
            }
        }
        
        /// <summary>
        /// Read-only flag read from the control, paired with DragInsertNode to say on which side of
        /// that node an insert would land.
        /// </summary>
        [DispIdAttribute(1745027146)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool DragInsertAbove {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DragInsertAbove", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DragInsertAbove;
            }
        }
        
        /// <summary>
        /// Returns the control's own node collection object; adding or removing nodes goes through
        /// that COM object, not through this wrapper.
        /// </summary>
        [Browsable(false)]
        [DispIdAttribute(1745027144)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual melsaBex.cCTreeViewNodes Nodes {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Nodes", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Nodes;
            }
        }
        
        /// <summary>
        /// Returns the control's column collection as a live COM object; the wrapper keeps no copy,
        /// so each read goes to the control.
        /// </summary>
        [Browsable(false)]
        [DispIdAttribute(1745027143)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual melsaBex.cCTreeViewColumns Columns {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Columns", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Columns;
            }
        }
        
        /// <summary>
        /// Uses the VB runtime OLE drag constant type, so callers need that interop library
        /// referenced to set it.
        /// </summary>
        [DispIdAttribute(1745027142)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual VBRUN.OLEDragConstants OLEDragMode {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("OLEDragMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.OLEDragMode;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("OLEDragMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.OLEDragMode = value;
            }
        }
        
        /// <summary>
        /// Drop mode from the VB runtime constants; the OLEDragDrop and OLEDragOver events are the
        /// ones that report drops.
        /// </summary>
        [DispIdAttribute(1745027141)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual VBRUN.OLEDropConstants OLEDropMode {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("OLEDropMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.OLEDropMode;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("OLEDropMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.OLEDropMode = value;
            }
        }

        /// <summary>
        /// Scale mode of the control, from the VB runtime constants; ScaleWidth and ScaleHeight
        /// below are read from the control and are reported in its own units.
        /// </summary>
        [DispIdAttribute(1745027140)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual VBRUN.ScaleModeConstants ScaleMode {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ScaleMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScaleMode;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ScaleMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ScaleMode = value;
            }
        }
        
        /// <summary>
        /// Read-only float taken from the control; there is no setter, so the scale cannot be
        /// changed through this wrapper.
        /// </summary>
        [DispIdAttribute(1745027139)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual float ScaleWidth {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ScaleWidth", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScaleWidth;
            }
        }
        
        /// <summary>
        /// Read-only like ScaleWidth and read straight from the control on each access.
        /// </summary>
        [DispIdAttribute(1745027138)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual float ScaleHeight {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ScaleHeight", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScaleHeight;
            }
        }
        
        /// <summary>
        /// String passed through unchanged, including null or empty values; what the control does
        /// with them is up to the control.
        /// </summary>
        [DispIdAttribute(1745027137)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string PathSeparator {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PathSeparator", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PathSeparator;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PathSeparator", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PathSeparator = value;
            }
        }
        
        /// <summary>
        /// Boolean property of the COM control; the name is not an event here and has no relation
        /// to any scrolling events of the host.
        /// </summary>
        [DispIdAttribute(1745027136)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Scroll {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Scroll", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Scroll;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Scroll", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Scroll = value;
            }
        }
        
        /// <summary>
        /// Read-only node object from the control; Browsable(false) keeps it out of the property
        /// grid, and selection changes are reported through SelectedNodeChanged.
        /// </summary>
        [Browsable(false)]
        [DispIdAttribute(1745027135)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual melsaBex.cCTreeViewNode SelectedItem {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SelectedItem", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SelectedItem;
            }
        }
        
        /// <summary>
        /// Pass-through flag following the same get and set pattern.
        /// </summary>
        [DispIdAttribute(1745027134)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool SingleSel {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SingleSel", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SingleSel;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SingleSel", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SingleSel = value;
            }
        }
        
        /// <summary>
        /// Pass-through flag; any sorting it triggers happens inside the control, and CustomSort is
        /// the event the control can raise during sorting.
        /// </summary>
        [DispIdAttribute(1745027133)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Sorted {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Sorted", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Sorted;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Sorted", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Sorted = value;
            }
        }
        
        /// <summary>
        /// Carries the control's style enum unchanged.
        /// </summary>
        [DispIdAttribute(1745027131)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual melsaBex.ETreeViewStyleConstants Style {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Style", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Style;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Style", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Style = value;
            }
        }
        
        /// <summary>
        /// Maps to the control's string Tag, not to the inherited Control.Tag object property,
        /// hence the Ctl prefix; the two hold separate values.
        /// </summary>
        [DispIdAttribute(1745027130)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string CtlTag {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlTag", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Tag;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlTag", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Tag = value;
            }
        }
        
        /// <summary>
        /// Tooltip colors, converted to and from OLE colors like every other Color property here.
        /// </summary>
        [DispIdAttribute(1745027129)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color TooltipBackColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("TooltipBackColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.TooltipBackColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("TooltipBackColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TooltipBackColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        [DispIdAttribute(1745027128)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color TooltipForeColor {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("TooltipForeColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.TooltipForeColor);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("TooltipForeColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TooltipForeColor = AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Read-only count taken from the control on each read; it is not cached, so it reflects
        /// nodes added through the Nodes collection immediately.
        /// </summary>
        [DispIdAttribute(1745027121)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int NodeCount {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("NodeCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.NodeCount;
            }
        }
        #endregion // Properties

        #region Methods
        /// <summary>
        /// Declared without override, so it hides Control.Refresh: a call through a Control or
        /// AxHost reference runs the base method, while a call through this type forwards to the
        /// COM control's Refresh.
        /// </summary>
        public virtual void Refresh() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("Refresh", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Refresh();
        }
        
        /// <summary>
        /// Method-style accessor for the control's font; the returned IFont is converted to a
        /// System.Drawing.Font through the AxHost helper on each call.
        /// </summary>
        public virtual Font get_Font() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_Font", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return AxHost.GetFontFromIFont(this.ocx.get_Font());
        }
        
        /// <summary>
        /// The font travels by reference: it is converted to IFont, handed to the control by ref,
        /// and then converted back into param0.
        /// </summary>
        public virtual void let_Font(ref Font param0) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("let_Font", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The control works with IFont, not Font, so the caller's Font has to be converted
            // before the call.
            stdole.IFont iparam0 = ((stdole.IFont)(AxHost.GetIFontFromFont(param0)));
            this.ocx.let_Font(ref iparam0);
            // Writing back means the caller's variable afterwards reflects the IFont the control
            // left in the reference, possibly a different Font instance from the one passed in.
            param0 = AxHost.GetFontFromIFont(iparam0);
        }
        
        /// <summary>
        /// Count of visible items as reported by the control; the wrapper adds nothing besides the
        /// state check.
        /// </summary>
        public virtual int GetVisibleCount() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetVisibleCount", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetVisibleCount();
        }
        
        /// <summary>
        /// Returns the node at the given point, as the control reports it; the coordinates are
        /// floats in whatever units the control expects, and no conversion from pixels is done
        /// here.
        /// </summary>
        public virtual melsaBex.cCTreeViewNode hitTest(float x, float y) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("hitTest", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.hitTest(x, y);
        }
        
        /// <summary>
        /// Companion to hitTest for the same point, returning the control's hit-test enum rather
        /// than a node.
        /// </summary>
        public virtual melsaBex.ETreeViewHitTestConstants HitTestInfo(float x, float y) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("HitTestInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.HitTestInfo(x, y);
        }
        
        /// <summary>
        /// Passes the drag data object through by reference, so if the control replaces it, the
        /// caller's variable sees the replacement.
        /// </summary>
        public virtual melsaBex.cCTreeViewNode get_NodeFromDragData(ref VBRUN.DataObject data) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("get_NodeFromDragData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.get_NodeFromDragData(ref data);
        }
        #endregion // Methods

        #region Events
        /// <summary>
        /// Each event below is raised only from its RaiseOn method further down; subscribing does
        /// nothing until CreateSink has connected the sink to the control.
        /// </summary>
        public event __vbalColumnTreeView_AfterLabelEditEventHandler AfterLabelEdit;
        
        public event __vbalColumnTreeView_BeforeCollapseEventHandler BeforeCollapse;
        
        public event __vbalColumnTreeView_BeforeExpandEventHandler BeforeExpand;
        
        public event __vbalColumnTreeView_BeforeLabelEditEventHandler BeforeLabelEdit;
        
        /// <summary>
        /// Named with an Event suffix so it does not clash with the inherited Control.Click; the
        /// two are separate, and a click on the COM control raises this one only if it comes
        /// through the sink.
        /// </summary>
        public event System.EventHandler ClickEvent;
        
        public event __vbalColumnTreeView_CollapseEventHandler Collapse;
        
        public event System.EventHandler DblClick;
        
        public event __vbalColumnTreeView_ExpandEventHandler Expand;
        
        /// <summary>
        /// The Key events also carry an Event suffix to stay apart from Control.KeyDown, KeyPress
        /// and KeyUp, and they use their own argument types rather than the Windows Forms key event
        /// arguments.
        /// </summary>
        public event __vbalColumnTreeView_KeyDownEventHandler KeyDownEvent;
        
        public event __vbalColumnTreeView_KeyPressEventHandler KeyPressEvent;
        
        public event __vbalColumnTreeView_KeyUpEventHandler KeyUpEvent;
        
        /// <summary>
        /// Mouse events likewise use distinct names and argument types, kept apart from the
        /// inherited Control mouse events.
        /// </summary>
        public event __vbalColumnTreeView_MouseDownEventHandler MouseDownEvent;
        
        public event __vbalColumnTreeView_MouseMoveEventHandler MouseMoveEvent;

        public event __vbalColumnTreeView_MouseUpEventHandler MouseUpEvent;
        
        /// <summary>
        /// Lowercase name kept exactly as the control's event is named, matching RaiseOnnodeCheck
        /// below.
        /// </summary>
        public event __vbalColumnTreeView_nodeCheckEventHandler nodeCheck;

        public event __vbalColumnTreeView_NodeClickEventHandler NodeClick;
        
        public event __vbalColumnTreeView_NodeDblClickEventHandler NodeDblClick;

        public event __vbalColumnTreeView_NodeRightClickEventHandler NodeRightClick;
        
        /// <summary>
        /// The OLE drag events use their own argument types carrying the control's drag data,
        /// separate from Windows Forms drag and drop events.
        /// </summary>
        public event __vbalColumnTreeView_OLECompleteDragEventHandler OLECompleteDrag;
        
        public event __vbalColumnTreeView_OLEDragDropEventHandler OLEDragDrop;
        
        public event __vbalColumnTreeView_OLEDragOverEventHandler OLEDragOver;
        
        public event __vbalColumnTreeView_OLEGiveFeedbackEventHandler OLEGiveFeedback;
        
        public event __vbalColumnTreeView_OLEStartDragEventHandler OLEStartDrag;
        
        /// <summary>
        /// Raised through RaiseOnDragDropRequest with its own argument type; how the control uses
        /// any values a handler sets on it is up to the control.
        /// </summary>
        public event __vbalColumnTreeView_DragDropRequestEventHandler DragDropRequest;
        
        /// <summary>
        /// Raised while the control sorts; its arguments come from the control, and handlers run
        /// synchronously inside the raising call.
        /// </summary>
        public event __vbalColumnTreeView_CustomSortEventHandler CustomSort;
        
        /// <summary>
        /// Uses plain EventArgs, so handlers have to read SelectedItem to learn which node is now
        /// selected.
        /// </summary>
        public event System.EventHandler SelectedNodeChanged;
        #endregion // Events

        #region ComBridgeMembers
        /// <summary>
        /// Connects control events to this wrapper. Any exception is swallowed, so a failed
        /// connection leaves the events silent instead of stopping form creation.
        /// </summary>
        protected override void CreateSink() {
            try {
                // The multicaster gets a reference to this wrapper, through which the internal
                // RaiseOn methods below can be reached.
                this.eventMulticaster = new AxvbalColumnTreeViewEventMulticaster(this);
                // The connection uses ocx as the event source, so AttachInterfaces has to have set
                // ocx first; the typeof argument names the COM event interface the sink
                // implements.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(melsaBex.__vbalColumnTreeView));
            }
            catch (System.Exception) {
            }
        }
        
        /// <summary>
        /// Breaks the event connection; exceptions are swallowed so teardown continues even if the
        /// connection was never made.
        /// </summary>
        protected override void DetachSink() {
            try {
                // When CreateSink failed, cookie is still null and this call throws, which the
                // catch absorbs.
                this.cookie.Disconnect();
            }
            catch (System.Exception) {
            }
        }
        
        /// <summary>
        /// Runs once AxHost has a live COM object; a failure leaves ocx null, after which every
        /// property and method throws InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                // GetOcx returns the COM object as object, and the cast selects the typed
                // interface every forwarding member uses.
                this.ocx = ((melsaBex._vbalColumnTreeView)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }
        #endregion // ComBridge Members

        #region Event Dispatching
        
        /// <summary>
        /// Each RaiseOn method invokes its event only when it has subscribers and does nothing
        /// otherwise; handlers run synchronously on the calling thread in subscription order, and
        /// an exception from one handler stops the rest and propagates to the caller.
        /// </summary>
        internal void RaiseOnAfterLabelEdit(object sender, __vbalColumnTreeView_AfterLabelEditEvent e) {
            if ((this.AfterLabelEdit != null)) {
                this.AfterLabelEdit(sender, e);
            }
        }
        
        internal void RaiseOnBeforeCollapse(object sender, __vbalColumnTreeView_BeforeCollapseEvent e) {
            if ((this.BeforeCollapse != null)) {
                this.BeforeCollapse(sender, e);
            }
        }
        
        internal void RaiseOnBeforeExpand(object sender, __vbalColumnTreeView_BeforeExpandEvent e) {
            if ((this.BeforeExpand != null)) {
                this.BeforeExpand(sender, e);
            }
        }
        
        internal void RaiseOnBeforeLabelEdit(object sender, __vbalColumnTreeView_BeforeLabelEditEvent e) {
            if ((this.BeforeLabelEdit != null)) {
                this.BeforeLabelEdit(sender, e);
            }
        }
        
        /// <summary>
        /// Passes sender and EventArgs through unchanged, so handlers see whatever sender the
        /// caller supplied, not necessarily this wrapper.
        /// </summary>
        internal void RaiseOnClickEvent(object sender, System.EventArgs e) {
            if ((this.ClickEvent != null)) {
                this.ClickEvent(sender, e);
            }
        }
        
        internal void RaiseOnCollapse(object sender, __vbalColumnTreeView_CollapseEvent e) {
            if ((this.Collapse != null)) {
                this.Collapse(sender, e);
            }
        }
        
        internal void RaiseOnDblClick(object sender, System.EventArgs e) {
            if ((this.DblClick != null)) {
                this.DblClick(sender, e);
            }
        }
        
        internal void RaiseOnExpand(object sender, __vbalColumnTreeView_ExpandEvent e) {
            if ((this.Expand != null)) {
                this.Expand(sender, e);
            }
        }
        
        /// <summary>
        /// The Key and Mouse raise methods hand on the argument objects they receive unchanged, so
        /// any value a handler writes into them is visible to the caller after the call.
        /// </summary>
        internal void RaiseOnKeyDownEvent(object sender, __vbalColumnTreeView_KeyDownEvent e) {
            if ((this.KeyDownEvent != null)) {
                this.KeyDownEvent(sender, e);
            }
        }
        
        internal void RaiseOnKeyPressEvent(object sender, __vbalColumnTreeView_KeyPressEvent e) {
            if ((this.KeyPressEvent != null)) {
                this.KeyPressEvent(sender, e);
            }
        }
        
        internal void RaiseOnKeyUpEvent(object sender, __vbalColumnTreeView_KeyUpEvent e) {
            if ((this.KeyUpEvent != null)) {
                this.KeyUpEvent(sender, e);
            }
        }
        
        internal void RaiseOnMouseDownEvent(object sender, __vbalColumnTreeView_MouseDownEvent e) {
            if ((this.MouseDownEvent != null)) {
                this.MouseDownEvent(sender, e);
            }
        }
        
        internal void RaiseOnMouseMoveEvent(object sender, __vbalColumnTreeView_MouseMoveEvent e) {
            if ((this.MouseMoveEvent != null)) {
                this.MouseMoveEvent(sender, e);
            }
        }
        
        internal void RaiseOnMouseUpEvent(object sender, __vbalColumnTreeView_MouseUpEvent e) {
            if ((this.MouseUpEvent != null)) {
                this.MouseUpEvent(sender, e);
            }
        }
        
        /// <summary>
        /// The method name follows the lowercase event name, so renaming the event means renaming
        /// this method and any caller of it.
        /// </summary>
        internal void RaiseOnnodeCheck(object sender, __vbalColumnTreeView_nodeCheckEvent e) {
            if ((this.nodeCheck != null)) {
                this.nodeCheck(sender, e);
            }
        }
        
        internal void RaiseOnNodeClick(object sender, __vbalColumnTreeView_NodeClickEvent e) {
            if ((this.NodeClick != null)) {
                this.NodeClick(sender, e);
            }
        }
        
        internal void RaiseOnNodeDblClick(object sender, __vbalColumnTreeView_NodeDblClickEvent e) {
            if ((this.NodeDblClick != null)) {
                this.NodeDblClick(sender, e);
            }
        }
        
        internal void RaiseOnNodeRightClick(object sender, __vbalColumnTreeView_NodeRightClickEvent e) {
            if ((this.NodeRightClick != null)) {
                this.NodeRightClick(sender, e);
            }
        }
        
        /// <summary>
        /// The OLE drag raise methods pass their argument objects straight through, so handlers and
        /// the caller share the same instance.
        /// </summary>
        internal void RaiseOnOLECompleteDrag(object sender, __vbalColumnTreeView_OLECompleteDragEvent e) {
            if ((this.OLECompleteDrag != null)) {
                this.OLECompleteDrag(sender, e);
            }
        }
        
        internal void RaiseOnOLEDragDrop(object sender, __vbalColumnTreeView_OLEDragDropEvent e) {
            if ((this.OLEDragDrop != null)) {
                this.OLEDragDrop(sender, e);
            }
        }
        
        internal void RaiseOnOLEDragOver(object sender, __vbalColumnTreeView_OLEDragOverEvent e) {
            if ((this.OLEDragOver != null)) {
                this.OLEDragOver(sender, e);
            }
        }
        
        internal void RaiseOnOLEGiveFeedback(object sender, __vbalColumnTreeView_OLEGiveFeedbackEvent e) {
            if ((this.OLEGiveFeedback != null)) {
                this.OLEGiveFeedback(sender, e);
            }
        }
        
        internal void RaiseOnOLEStartDrag(object sender, __vbalColumnTreeView_OLEStartDragEvent e) {
            if ((this.OLEStartDrag != null)) {
                this.OLEStartDrag(sender, e);
            }
        }
        
        /// <summary>
        /// Forwards the same argument object to every handler in turn, so a later handler sees
        /// changes made by an earlier one.
        /// </summary>
        internal void RaiseOnDragDropRequest(object sender, __vbalColumnTreeView_DragDropRequestEvent e) {
            if ((this.DragDropRequest != null)) {
                this.DragDropRequest(sender, e);
            }
        }
        
        /// <summary>
        /// Runs handlers synchronously; the caller continues only after every handler for this sort
        /// event has returned.
        /// </summary>
        internal void RaiseOnCustomSort(object sender, __vbalColumnTreeView_CustomSortEvent e) {
            if ((this.CustomSort != null)) {
                this.CustomSort(sender, e);
            }
        }
        
        /// <summary>
        /// Plain EventArgs passes through unchanged; handlers query SelectedItem for the new
        /// selection.
        /// </summary>
        internal void RaiseOnSelectedNodeChanged(object sender, System.EventArgs e) {
            if ((this.SelectedNodeChanged != null)) {
                this.SelectedNodeChanged(sender, e);
            }
        }
        #endregion // Event Dispatching
    }
}

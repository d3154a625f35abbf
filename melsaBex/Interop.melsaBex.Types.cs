/*
 * Declares the COM interop types for a column tree view control. Coclass interfaces pair each
 * default interface with the class that implements it, and the column collection gets a dual
 * interface. The control's properties are declared twice, once on the default interface and again
 * as extern members of the class, with the same DispId in each pair. An event interface and an
 * event provider hook managed handlers to the control, and the delegates here give the signature
 * of each forwarded event. The provider's Finalize unadvises every recorded sink helper by its
 * cookie and then releases the connection point.
 */
namespace melsaBex {
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	/// <summary>
	/// The coclass interfaces: each carries its coclass's name, the GUID of the default interface it
	/// extends, and CoClass naming the class that implements it.
	/// </summary>
	[ComImport, Guid("94A6E414-E35D-4DA2-AF46-6EE19F54F3D3"), CoClass(typeof(cCTreeViewNodeClass))]
	public interface cCTreeViewNode : _cCTreeViewNode { }

	/// <summary>
	/// The Nodes property below returns this interface, so callers reach the node collection
	/// through it rather than through the class.
	/// </summary>
	[ComImport, Guid("26AA5C84-BD70-4671-BA12-74456481600F"), CoClass(typeof(cCTreeViewNodesClass))]
	public interface cCTreeViewNodes : _cCTreeViewNodes { }

	/// <summary>
	/// This has the same GUID as _cCTreeViewColumns further down, so both types name one COM
	/// interface. The Columns property returns this type.
	/// </summary>
	[ComImport, Guid("7C54831B-1062-41A7-9261-F8684F260B01"), CoClass(typeof(cCTreeViewColumnsClass))]
	public interface cCTreeViewColumns : _cCTreeViewColumns { }

	/// <summary>
	/// It extends both the default interface and the event interface, so one reference serves for
	/// reading properties and for subscribing to events.
	/// </summary>
	[ComImport, Guid("55180CD6-E54A-4953-9DA9-D250872C33F1"), CoClass(typeof(vbalColumnTreeViewClass))]
	public interface vbalColumnTreeView : _vbalColumnTreeView, __vbalColumnTreeView_Event { }

	/// <summary>
	/// Dual interface for the column collection; the DispIds match cCTreeViewColumnsClass.
	/// </summary>
	[ComImport, Guid("7C54831B-1062-41A7-9261-F8684F260B01"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	public interface _cCTreeViewColumns {
		/// <summary>
		/// Called with no arguments, Add passes an empty Key and Text, Image -1 and Width 64. C#
		/// copies optional values into each call site, so a changed default only reaches callers
		/// after they are recompiled.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		[DispId(0x60030004)]
		cCTreeViewColumn Add([In, MarshalAs(UnmanagedType.BStr)] string Key = "", [In, MarshalAs(UnmanagedType.BStr)] string Text = "", [In] int Image = -1, [In] int Width = 64);
		/// <summary>
		/// index is marshalled as a VARIANT and passed by reference, so the caller must supply a
		/// variable holding a boxed value, not a literal.
		/// </summary>
		[DispId(0x60030005)]
		void Remove([In, Out, MarshalAs(UnmanagedType.Struct)] ref object index);
		/// <summary>
		/// Exists takes index the same way Remove does: a VARIANT passed by reference.
		/// </summary>
		[DispId(0x60030006)]
		bool Exists([In, Out, MarshalAs(UnmanagedType.Struct)] ref object index);
	}

	/// <summary>
	/// A single column, as Add returns it; its callers use none of its members.
	/// </summary>
	[ComImport, Guid("1ADF07E8-7299-4955-90B4-E71EAE9649AC"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	public interface cCTreeViewColumn { }

	/// <summary>
	/// The control's properties that AxvbalColumnTreeView reads and writes. Colours are OLE colour
	/// values.
	/// </summary>
	public partial interface _vbalColumnTreeView {
		/// <summary>
		/// The DispIds run downward from 0x68030066 to 0x68030031, with gaps. Each one must equal
		/// the DispId on the matching member of vbalColumnTreeViewClass, or the two declarations
		/// would dispatch to different members.
		/// </summary>
		[DispId(0x68030066)] bool GridLines { get; set; }
		[DispId(0x68030065)] ETreeViewDragInsertStyle DragStyle { get; set; }
		/// <summary>
		/// Colour properties are uint OLE colour values. They are passed through unchanged, with no
		/// conversion here.
		/// </summary>
		[DispId(0x68030064)] uint BackColor { get; set; }
		[DispId(0x68030063)] uint SelectedBackColor { get; set; }
		[DispId(0x68030062)] uint SelectedForeColor { get; set; }
		[DispId(0x68030061)] uint SelectedNoFocusBackColor { get; set; }
		[DispId(0x68030060)] uint SelectedNoFocusForeColor { get; set; }
		[DispId(0x6803005F)] uint SelectedMouseOverBackColor { get; set; }
		[DispId(0x6803005E)] uint SelectedMouseOverForeColor { get; set; }
		[DispId(0x6803005D)] uint MouseOverBackColor { get; set; }
		[DispId(0x6803005C)] uint MouseOverForeColor { get; set; }
		[DispId(0x6803005B)] ETreeViewBorderStyle BorderStyle { get; set; }
		[DispId(0x6803005A)] bool CheckBoxes { get; set; }
		[DispId(0x68030059)] bool DragAutoExpand { get; set; }
		[DispId(0x68030058)] bool Enabled { get; set; }
		[DispId(0x68030056)] uint ForeColor { get; set; }
		[DispId(0x68030055)] bool FullRowSelect { get; set; }
		[DispId(0x68030054)] bool HideSelection { get; set; }
		/// <summary>
		/// Both window handles are read-only and come back as int.
		/// </summary>
		[DispId(0x68030053)] int hwnd { get; }
		[DispId(0x68030052)] int hWndTreeView { get; }
		[DispId(0x68030050)] int Indentation { get; set; }
		[DispId(0x6803004F)] int ItemHeight { get; set; }
		[DispId(0x6803004E)] bool LabelEdit { get; set; }
		[DispId(0x6803004D)] uint LineColor { get; set; }
		[DispId(0x6803004C)] ETreeViewLineStyleConstants LineStyle { get; set; }
		/// <summary>
		/// DragInsertNode and DragInsertAbove have getters only, so managed code can read the drag
		/// insertion point but cannot set it.
		/// </summary>
		[DispId(0x6803004B)] cCTreeViewNode DragInsertNode { get; }
		[DispId(0x6803004A)] bool DragInsertAbove { get; }
		/// <summary>
		/// Nodes and Columns are read-only and return the coclass interfaces declared above, not
		/// the underscore interfaces.
		/// </summary>
		[DispId(0x68030048)] cCTreeViewNodes Nodes { get; }
		[DispId(0x68030047)] cCTreeViewColumns Columns { get; }
		/// <summary>
		/// The drag, drop and scale-mode settings use enum types from the VBRUN namespace, not
		/// types of this library.
		/// </summary>
		[DispId(0x68030046)] VBRUN.OLEDragConstants OLEDragMode { get; set; }
		[DispId(0x68030045)] VBRUN.OLEDropConstants OLEDropMode { get; set; }
		[DispId(0x68030044)] VBRUN.ScaleModeConstants ScaleMode { get; set; }
		[DispId(0x68030043)] float ScaleWidth { get; }
		[DispId(0x68030042)] float ScaleHeight { get; }
		[DispId(0x68030041)] string PathSeparator { get; set; }
		[DispId(0x68030040)] bool Scroll { get; set; }
		[DispId(0x6803003F)] cCTreeViewNode SelectedItem { get; }
		[DispId(0x6803003E)] bool SingleSel { get; set; }
		[DispId(0x6803003D)] bool Sorted { get; set; }
		[DispId(0x6803003B)] ETreeViewStyleConstants Style { get; set; }
		[DispId(0x6803003A)] string Tag { get; set; }
		[DispId(0x68030039)] uint TooltipBackColor { get; set; }
		[DispId(0x68030038)] uint TooltipForeColor { get; set; }
		[DispId(0x68030031)] int NodeCount { get; }
		/// <summary>
		/// This is a method rather than a property because data is passed by reference, which a C#
		/// property cannot declare. A null result is returned to the caller unchanged.
		/// </summary>
		[DispId(0x68030049)] [return: MarshalAs(UnmanagedType.Interface)] cCTreeViewNode get_NodeFromDragData([In, Out, MarshalAs(UnmanagedType.Interface)] ref VBRUN.DataObject data);
	}

	public partial class vbalColumnTreeViewClass {
		/// <summary>
		/// These extern members have no bodies in C#; calls on the class go to the COM object under
		/// the DispIds listed, which repeat the interface's.
		/// </summary>
		[DispId(0x68030066)] public virtual extern bool GridLines { get; set; }
		[DispId(0x68030065)] public virtual extern ETreeViewDragInsertStyle DragStyle { get; set; }
		[DispId(0x68030064)] public virtual extern uint BackColor { get; set; }
		[DispId(0x68030063)] public virtual extern uint SelectedBackColor { get; set; }
		[DispId(0x68030062)] public virtual extern uint SelectedForeColor { get; set; }
		[DispId(0x68030061)] public virtual extern uint SelectedNoFocusBackColor { get; set; }
		[DispId(0x68030060)] public virtual extern uint SelectedNoFocusForeColor { get; set; }
		[DispId(0x6803005F)] public virtual extern uint SelectedMouseOverBackColor { get; set; }
		[DispId(0x6803005E)] public virtual extern uint SelectedMouseOverForeColor { get; set; }
		[DispId(0x6803005D)] public virtual extern uint MouseOverBackColor { get; set; }
		[DispId(0x6803005C)] public virtual extern uint MouseOverForeColor { get; set; }
		[DispId(0x6803005B)] public virtual extern ETreeViewBorderStyle BorderStyle { get; set; }
		[DispId(0x6803005A)] public virtual extern bool CheckBoxes { get; set; }
		[DispId(0x68030059)] public virtual extern bool DragAutoExpand { get; set; }
		[DispId(0x68030058)] public virtual extern bool Enabled { get; set; }
		[DispId(0x68030056)] public virtual extern uint ForeColor { get; set; }
		[DispId(0x68030055)] public virtual extern bool FullRowSelect { get; set; }
		[DispId(0x68030054)] public virtual extern bool HideSelection { get; set; }
		[DispId(0x68030053)] public virtual extern int hwnd { get; }
		[DispId(0x68030052)] public virtual extern int hWndTreeView { get; }
		[DispId(0x68030050)] public virtual extern int Indentation { get; set; }
		[DispId(0x6803004F)] public virtual extern int ItemHeight { get; set; }
		[DispId(0x6803004E)] public virtual extern bool LabelEdit { get; set; }
		[DispId(0x6803004D)] public virtual extern uint LineColor { get; set; }
		[DispId(0x6803004C)] public virtual extern ETreeViewLineStyleConstants LineStyle { get; set; }
		[DispId(0x6803004B)] public virtual extern cCTreeViewNode DragInsertNode { get; }
		[DispId(0x6803004A)] public virtual extern bool DragInsertAbove { get; }
		[DispId(0x68030048)] public virtual extern cCTreeViewNodes Nodes { get; }
		[DispId(0x68030047)] public virtual extern cCTreeViewColumns Columns { get; }
		[DispId(0x68030046)] public virtual extern VBRUN.OLEDragConstants OLEDragMode { get; set; }
		[DispId(0x68030045)] public virtual extern VBRUN.OLEDropConstants OLEDropMode { get; set; }
		[DispId(0x68030044)] public virtual extern VBRUN.ScaleModeConstants ScaleMode { get; set; }
		[DispId(0x68030043)] public virtual extern float ScaleWidth { get; }
		[DispId(0x68030042)] public virtual extern float ScaleHeight { get; }
		[DispId(0x68030041)] public virtual extern string PathSeparator { get; set; }
		[DispId(0x68030040)] public virtual extern bool Scroll { get; set; }
		[DispId(0x6803003F)] public virtual extern cCTreeViewNode SelectedItem { get; }
		[DispId(0x6803003E)] public virtual extern bool SingleSel { get; set; }
		[DispId(0x6803003D)] public virtual extern bool Sorted { get; set; }
		[DispId(0x6803003B)] public virtual extern ETreeViewStyleConstants Style { get; set; }
		[DispId(0x6803003A)] public virtual extern string Tag { get; set; }
		[DispId(0x68030039)] public virtual extern uint TooltipBackColor { get; set; }
		[DispId(0x68030038)] public virtual extern uint TooltipForeColor { get; set; }
		[DispId(0x68030031)] public virtual extern int NodeCount { get; }
		/// <summary>
		/// MethodImpl InternalCall lets the runtime supply the body. data is marshalled by
		/// reference as an interface, matching the interface declaration.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(0x68030049)] [return: MarshalAs(UnmanagedType.Interface)] public virtual extern cCTreeViewNode get_NodeFromDragData([In, Out, MarshalAs(UnmanagedType.Interface)] ref VBRUN.DataObject data);
	}

	/// <summary>
	/// The event interface of the coclass. ComEventInterface names the source interface and the
	/// provider that turns handler adds and removes into Advise and Unadvise calls.
	/// </summary>
	[ComEventInterface(typeof(__vbalColumnTreeView), typeof(__vbalColumnTreeView_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
	public interface __vbalColumnTreeView_Event { }

	/// <summary>
	/// The provider's teardown, which Dispose calls: every sink still connected is unadvised and the
	/// connection point let go. Errors are swallowed, so teardown always finishes.
	/// </summary>
	internal sealed partial class __vbalColumnTreeView_EventProvider {
		/// <summary>
		/// Locks the provider itself, so the teardown cannot interleave with other code that takes
		/// the same lock on this object.
		/// </summary>
		public void Finalize() {
			System.Threading.Monitor.Enter(this);
			try {
				// A null connection point means nothing is connected or teardown has already run.
				// Control then passes straight to the finally block.
				if (m_ConnectionPoint != null) {
					// Each sink is unadvised by its cookie, through the connection point, before
					// that connection point is released. If any Unadvise throws, the remaining
					// sinks and the release are skipped, because the catch swallows the exception
					// and only the finally block runs.
					foreach (__vbalColumnTreeView_SinkHelper tempSinkHelper in m_aEventSinkHelpers)
						m_ConnectionPoint.Unadvise(tempSinkHelper.m_dwCookie);
					// The release comes after the loop because every Unadvise call goes through
					// this reference.
					Marshal.ReleaseComObject(m_ConnectionPoint);
				}
			}
			catch (System.Exception) {
			}
			finally {
				// Clearing both fields makes a second call harmless: the next call finds
				// m_ConnectionPoint null and does nothing but take and release the lock.
				m_ConnectionPoint = null;
				m_aEventSinkHelpers = null;
				// Exit sits in the finally block to pair with the Enter above, so the lock is
				// released even when teardown fails.
				System.Threading.Monitor.Exit(this);
			}
		}
	}

	/// <summary>
	/// The rest of the event delegates, each matching its member of __vbalColumnTreeView.
	/// </summary>
	[ComVisible(false)]
	public delegate void __vbalColumnTreeView_AfterLabelEditEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref cCTreeViewNode node, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string NewString, [In, Out] ref bool cancel);

	/// <summary>
	/// cancel is passed by reference, so a value the handler assigns is what the control reads once
	/// the handler returns.
	/// </summary>
	[ComVisible(false)]
	public delegate void __vbalColumnTreeView_BeforeCollapseEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref cCTreeViewNode node, [In, Out] ref bool cancel);

	[ComVisible(false)]
	public delegate void __vbalColumnTreeView_BeforeExpandEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref cCTreeViewNode node, [In, Out] ref bool cancel);

	[ComVisible(false)]
	public delegate void __vbalColumnTreeView_BeforeLabelEditEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref cCTreeViewNode node, [In, Out] ref bool cancel);

	/// <summary>
	/// Collapse and Expand carry only the node, with no cancel flag, so a handler cannot stop the
	/// change.
	/// </summary>
	[ComVisible(false)]
	public delegate void __vbalColumnTreeView_CollapseEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref cCTreeViewNode node);

	[ComVisible(false)]
	public delegate void __vbalColumnTreeView_ExpandEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref cCTreeViewNode node);

	/// <summary>
	/// nodeCheck keeps its lower-case name here and in the sink field m_nodeCheckDelegate. Renaming
	/// it on one side only would break the pairing.
	/// </summary>
	[ComVisible(false)]
	public delegate void __vbalColumnTreeView_nodeCheckEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref cCTreeViewNode node);

	[ComVisible(false)]
	public delegate void __vbalColumnTreeView_NodeClickEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref cCTreeViewNode node);

	[ComVisible(false)]
	public delegate void __vbalColumnTreeView_NodeDblClickEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref cCTreeViewNode node);

	[ComVisible(false)]
	public delegate void __vbalColumnTreeView_NodeRightClickEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref cCTreeViewNode node);

	/// <summary>
	/// Both parameters are by reference, so a handler may swap the data object or narrow
	/// AllowedEffects before the drag begins.
	/// </summary>
	[ComVisible(false)]
	public delegate void __vbalColumnTreeView_OLEStartDragEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref VBRUN.DataObject Data, [In, Out] ref int AllowedEffects);

	/// <summary>
	/// bAbove and hitTest are by value, as in the interface.
	/// </summary>
	[ComVisible(false)]
	public delegate void __vbalColumnTreeView_DragDropRequestEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref VBRUN.DataObject Data, [In, Out, MarshalAs(UnmanagedType.Interface)] ref cCTreeViewNode nodeOver, [In] bool bAbove, [In] int hitTest);

	/// <summary>
	/// All four parameters are by reference. iCompareResult is how the handler hands its ordering
	/// of node1 and node2 under nodeParent back to the control.
	/// </summary>
	[ComVisible(false)]
	public delegate void __vbalColumnTreeView_CustomSortEventHandler([In, Out, MarshalAs(UnmanagedType.Interface)] ref cCTreeViewNode node1, [In, Out, MarshalAs(UnmanagedType.Interface)] ref cCTreeViewNode node2, [In, Out, MarshalAs(UnmanagedType.Interface)] ref cCTreeViewNode nodeParent, [In, Out] ref ETreeViewSortResult iCompareResult);
}

/*
 * Relays each callback of the tree-view's __vbalColumnTreeView event interface to .NET handlers on
 * an AxvbalColumnTreeView. For every callback, AxvbalColumnTreeViewEventMulticaster copies the
 * arguments into a matching event-argument object and hands it to the parent's Raise method. After
 * the Raise call returns, it writes the object's fields back into the ref parameters, so handler
 * edits such as setting cancel or changing a key code reach the caller. Each event-argument class
 * has a delegate type beside it that gives the handler signature the parent's events use.
 */
namespace AxmelsaBex
{
	using System;
	using System.Windows.Forms;
	using System.Runtime.InteropServices;
	using VBRUN;
	using melsaBex;

	[System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public class AxvbalColumnTreeViewEventMulticaster : melsaBex.__vbalColumnTreeView
	{
		/// <summary>
		/// Every callback raises its event through this reference and passes it as the sender. The
		/// constructor stores it without a null check, so a null parent fails with a
		/// NullReferenceException on the first callback rather than at construction.
		/// </summary>
		private AxvbalColumnTreeView parent;
		public AxvbalColumnTreeViewEventMulticaster(AxvbalColumnTreeView parent)
		{
			this.parent = parent;
		}

		/// <summary>
		/// The parent's handlers run synchronously inside RaiseOnAfterLabelEdit and can edit e. The
		/// three writes afterwards carry those edits back to the caller. For example, a handler
		/// that sets e.cancel = true makes the caller's cancel become true, and one that trims
		/// e.newString hands back the trimmed text. If the Raise call throws, the writes are
		/// skipped and the ref arguments keep their incoming values.
		/// </summary>
		public virtual void AfterLabelEdit(ref melsaBex.cCTreeViewNode node, ref string newString, ref bool cancel)
		{
			__vbalColumnTreeView_AfterLabelEditEvent e = new __vbalColumnTreeView_AfterLabelEditEvent(node, newString, cancel);
			parent.RaiseOnAfterLabelEdit(parent, e);
			// The node is copied back too, so a handler that replaces e.node with another node
			// changes the reference the caller receives.
			node = e.node;
			newString = e.newString;
			cancel = e.cancel;
		}

		/// <summary>
		/// Works like AfterLabelEdit without the text: the cancel value a handler leaves in e is
		/// the value the caller sees once RaiseOnBeforeCollapse returns.
		/// </summary>
		public virtual void BeforeCollapse(ref melsaBex.cCTreeViewNode node, ref bool cancel)
		{
			__vbalColumnTreeView_BeforeCollapseEvent e = new __vbalColumnTreeView_BeforeCollapseEvent(node, cancel);
			parent.RaiseOnBeforeCollapse(parent, e);
			node = e.node;
			cancel = e.cancel;
		}

		/// <summary>
		/// Same round trip as BeforeCollapse. A handler setting e.cancel = true returns true
		/// through the cancel parameter.
		/// </summary>
		public virtual void BeforeExpand(ref melsaBex.cCTreeViewNode node, ref bool cancel)
		{
			__vbalColumnTreeView_BeforeExpandEvent e = new __vbalColumnTreeView_BeforeExpandEvent(node, cancel);
			parent.RaiseOnBeforeExpand(parent, e);
			node = e.node;
			cancel = e.cancel;
		}

		/// <summary>
		/// Same round trip. Only node and cancel travel into and out of the event object.
		/// </summary>
		public virtual void BeforeLabelEdit(ref melsaBex.cCTreeViewNode node, ref bool cancel)
		{
			__vbalColumnTreeView_BeforeLabelEditEvent e = new __vbalColumnTreeView_BeforeLabelEditEvent(node, cancel);
			parent.RaiseOnBeforeLabelEdit(parent, e);
			node = e.node;
			cancel = e.cancel;
		}

		/// <summary>
		/// The callback carries no arguments, so a plain EventArgs is raised and nothing is copied
		/// back.
		/// </summary>
		public virtual void Click()
		{ 
			parent.RaiseOnClickEvent(parent, new EventArgs());
		}

		/// <summary>
		/// Collapse has no cancel flag. Only the node reference goes out and comes back, so
		/// handlers can swap the node but have no way to veto the collapse here.
		/// </summary>
		public virtual void Collapse(ref melsaBex.cCTreeViewNode node)
		{
			__vbalColumnTreeView_CollapseEvent e = new __vbalColumnTreeView_CollapseEvent(node);
			parent.RaiseOnCollapse(parent, e);
			node = e.node;
		}

		public virtual void DblClick()
		{ 
			parent.RaiseOnDblClick(parent, new EventArgs());
		}

		/// <summary>
		/// Mirrors Collapse for expansion: only the node is copied out and back.
		/// </summary>
		public virtual void Expand(ref melsaBex.cCTreeViewNode node)
		{
			__vbalColumnTreeView_ExpandEvent e = new __vbalColumnTreeView_ExpandEvent(node);
			parent.RaiseOnExpand(parent, e);
			node = e.node;
		}

		/// <summary>
		/// keyCode and shift are shorts in and out. A handler that sets e.keyCode to 0 makes the
		/// caller receive 0 in place of the original key code.
		/// </summary>
		public virtual void KeyDown(ref short keyCode, ref short shift)
		{
			__vbalColumnTreeView_KeyDownEvent e = new __vbalColumnTreeView_KeyDownEvent(keyCode, shift);
			parent.RaiseOnKeyDownEvent(parent, e);
			keyCode = e.keyCode;
			shift = e.shift;
		}

		/// <summary>
		/// The one value, keyAscii, is copied back after the handlers run, so they can replace the
		/// character by assigning e.keyAscii.
		/// </summary>
		public virtual void KeyPress(ref short keyAscii)
		{
			__vbalColumnTreeView_KeyPressEvent e = new __vbalColumnTreeView_KeyPressEvent(keyAscii);
			parent.RaiseOnKeyPressEvent(parent, e);
			keyAscii = e.keyAscii;
		}

		/// <summary>
		/// Same copy-out and copy-back of keyCode and shift as KeyDown, raised through
		/// RaiseOnKeyUpEvent.
		/// </summary>
		public virtual void KeyUp(ref short keyCode, ref short shift)
		{
			__vbalColumnTreeView_KeyUpEvent e = new __vbalColumnTreeView_KeyUpEvent(keyCode, shift);
			parent.RaiseOnKeyUpEvent(parent, e);
			keyCode = e.keyCode;
			shift = e.shift;
		}

		/// <summary>
		/// All four values round-trip. button and shift are shorts, while x and y are floats passed
		/// through unchanged unless a handler assigns them.
		/// </summary>
		public virtual void MouseDown(ref short button, ref short shift, ref float x, ref float y)
		{
			__vbalColumnTreeView_MouseDownEvent e = new __vbalColumnTreeView_MouseDownEvent(button, shift, x, y);
			parent.RaiseOnMouseDownEvent(parent, e);
			button = e.button;
			shift = e.shift;
			x = e.x;
			y = e.y;
		}

		/// <summary>
		/// Same four-value round trip as MouseDown. It runs once per move notification, so any
		/// handler cost is paid on every call.
		/// </summary>
		public virtual void MouseMove(ref short button, ref short shift, ref float x, ref float y)
		{
			__vbalColumnTreeView_MouseMoveEvent e = new __vbalColumnTreeView_MouseMoveEvent(button, shift, x, y);
			parent.RaiseOnMouseMoveEvent(parent, e);
			button = e.button;
			shift = e.shift;
			x = e.x;
			y = e.y;
		}

		/// <summary>
		/// Same four-value round trip as MouseDown and MouseMove, raised through
		/// RaiseOnMouseUpEvent.
		/// </summary>
		public virtual void MouseUp(ref short button, ref short shift, ref float x, ref float y)
		{
			__vbalColumnTreeView_MouseUpEvent e = new __vbalColumnTreeView_MouseUpEvent(button, shift, x, y);
			parent.RaiseOnMouseUpEvent(parent, e);
			button = e.button;
			shift = e.shift;
			x = e.x;
			y = e.y;
		}

		/// <summary>
		/// The name is lower-case as the interface declares it. Only the node reference is passed
		/// out and copied back.
		/// </summary>
		public virtual void nodeCheck(ref melsaBex.cCTreeViewNode node)
		{
			__vbalColumnTreeView_nodeCheckEvent e = new __vbalColumnTreeView_nodeCheckEvent(node);
			parent.RaiseOnnodeCheck(parent, e);
			node = e.node;
		}

		/// <summary>
		/// The event object carries only the node, which is copied back after RaiseOnNodeClick.
		/// </summary>
		public virtual void NodeClick(ref melsaBex.cCTreeViewNode node)
		{
			__vbalColumnTreeView_NodeClickEvent e = new __vbalColumnTreeView_NodeClickEvent(node);
			parent.RaiseOnNodeClick(parent, e);
			node = e.node;
		}

		/// <summary>
		/// Same node-only round trip as NodeClick, raised through RaiseOnNodeDblClick.
		/// </summary>
		public virtual void NodeDblClick(ref melsaBex.cCTreeViewNode node)
		{
			__vbalColumnTreeView_NodeDblClickEvent e = new __vbalColumnTreeView_NodeDblClickEvent(node);
			parent.RaiseOnNodeDblClick(parent, e);
			node = e.node;
		}

		/// <summary>
		/// Same node-only round trip as NodeClick, raised through RaiseOnNodeRightClick.
		/// </summary>
		public virtual void NodeRightClick(ref melsaBex.cCTreeViewNode node)
		{
			__vbalColumnTreeView_NodeRightClickEvent e = new __vbalColumnTreeView_NodeRightClickEvent(node);
			parent.RaiseOnNodeRightClick(parent, e);
			node = e.node;
		}

		/// <summary>
		/// The one int effect is copied back, so the caller sees whatever value a handler leaves in
		/// e.effect.
		/// </summary>
		public virtual void OLECompleteDrag(ref int effect)
		{
			__vbalColumnTreeView_OLECompleteDragEvent e = new __vbalColumnTreeView_OLECompleteDragEvent(effect);
			parent.RaiseOnOLECompleteDrag(parent, e);
			effect = e.effect;
		}

		/// <summary>
		/// This carries the most arguments of the mouse-style callbacks: the data object, effect,
		/// button, shift and the two coordinates. All six are written back in the order they were
		/// passed, so a handler can replace the data object itself as well as the effect.
		/// </summary>
		public virtual void OLEDragDrop(ref VBRUN.DataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y)
		{
			__vbalColumnTreeView_OLEDragDropEvent e = new __vbalColumnTreeView_OLEDragDropEvent(data, effect, button, shift, x, y);
			parent.RaiseOnOLEDragDrop(parent, e);
			data = e.data;
			effect = e.effect;
			button = e.button;
			shift = e.shift;
			x = e.x;
			y = e.y;
		}

		/// <summary>
		/// Like OLEDragDrop plus a short state value. All seven fields are copied back once
		/// RaiseOnOLEDragOver returns.
		/// </summary>
		public virtual void OLEDragOver(ref VBRUN.DataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y, ref short state)
		{
			__vbalColumnTreeView_OLEDragOverEvent e = new __vbalColumnTreeView_OLEDragOverEvent(data, effect, button, shift, x, y, state);
			parent.RaiseOnOLEDragOver(parent, e);
			data = e.data;
			effect = e.effect;
			button = e.button;
			shift = e.shift;
			x = e.x;
			y = e.y;
			state = e.state;
		}

		/// <summary>
		/// effect and defaultCursors both round-trip, so a handler that clears e.defaultCursors
		/// returns false to the caller.
		/// </summary>
		public virtual void OLEGiveFeedback(ref int effect, ref bool defaultCursors)
		{
			__vbalColumnTreeView_OLEGiveFeedbackEvent e = new __vbalColumnTreeView_OLEGiveFeedbackEvent(effect, defaultCursors);
			parent.RaiseOnOLEGiveFeedback(parent, e);
			effect = e.effect;
			defaultCursors = e.defaultCursors;
		}

		/// <summary>
		/// A handler can put in a different data object or change allowedEffects, and both values
		/// are written back to the caller.
		/// </summary>
		public virtual void OLEStartDrag(ref VBRUN.DataObject data, ref int allowedEffects)
		{
			__vbalColumnTreeView_OLEStartDragEvent e = new __vbalColumnTreeView_OLEStartDragEvent(data, allowedEffects);
			parent.RaiseOnOLEStartDrag(parent, e);
			data = e.data;
			allowedEffects = e.allowedEffects;
		}

		/// <summary>
		/// Only data and nodeOver are ref parameters. bAbove and hitTest arrive by value, so a
		/// handler that changes e.bAbove or e.hitTest has no effect on the caller.
		/// </summary>
		public virtual void DragDropRequest(ref VBRUN.DataObject data, ref melsaBex.cCTreeViewNode nodeOver, bool bAbove, int hitTest)
		{
			__vbalColumnTreeView_DragDropRequestEvent e = new __vbalColumnTreeView_DragDropRequestEvent(data, nodeOver, bAbove, hitTest);
			parent.RaiseOnDragDropRequest(parent, e);
			data = e.data;
			nodeOver = e.nodeOver;
		}

		/// <summary>
		/// A handler compares node1 and node2 under nodeParent and stores the outcome in
		/// e.iCompareResult. That value returns through the ref parameter along with the three node
		/// references. If no handler assigns it, the caller gets back the value it passed in.
		/// </summary>
		public virtual void CustomSort(ref melsaBex.cCTreeViewNode node1, ref melsaBex.cCTreeViewNode node2, ref melsaBex.cCTreeViewNode nodeParent, ref melsaBex.ETreeViewSortResult iCompareResult)
		{
			__vbalColumnTreeView_CustomSortEvent e = new __vbalColumnTreeView_CustomSortEvent(node1, node2, nodeParent, iCompareResult);
			parent.RaiseOnCustomSort(parent, e);
			node1 = e.node1;
			node2 = e.node2;
			nodeParent = e.nodeParent;
			iCompareResult = e.iCompareResult;
		}

		/// <summary>
		/// No arguments travel with this callback, so a fresh EventArgs is raised and nothing is
		/// copied back.
		/// </summary>
		public virtual void SelectedNodeChanged()
		{ 
			parent.RaiseOnSelectedNodeChanged(parent, new EventArgs());
		}
	}

	/// <summary>
	/// Its fields are public and writable rather than read-only properties, because the multicaster
	/// reads them back after the handlers run. That read-back is how a handler's edits reach the
	/// caller.
	/// </summary>
	public class __vbalColumnTreeView_AfterLabelEditEvent
	{
		public melsaBex.cCTreeViewNode node;
		public string newString;
		public bool cancel;
	
		public __vbalColumnTreeView_AfterLabelEditEvent(melsaBex.cCTreeViewNode node, string newString, bool cancel)
		{
			this.node = node;
			this.newString = newString;
			this.cancel = cancel;
		}
	}

	/// <summary>
	/// Handlers receive the AxvbalColumnTreeView instance as sender, because the multicaster passes
	/// its parent for that argument.
	/// </summary>
	public delegate void __vbalColumnTreeView_AfterLabelEditEventHandler(object sender, __vbalColumnTreeView_AfterLabelEditEvent e);

	/// <summary>
	/// Its cancel field starts as the value the caller passed and is returned to the caller after
	/// the handlers run.
	/// </summary>
	public class __vbalColumnTreeView_BeforeCollapseEvent
	{
		public melsaBex.cCTreeViewNode node;
		public bool cancel;
	
		public __vbalColumnTreeView_BeforeCollapseEvent(melsaBex.cCTreeViewNode node, bool cancel)
		{
			this.node = node;
			this.cancel = cancel;
		}
	}

	public delegate void __vbalColumnTreeView_BeforeCollapseEventHandler(object sender, __vbalColumnTreeView_BeforeCollapseEvent e);

	/// <summary>
	/// Carries the node and a cancel flag; the multicaster writes both back to the caller.
	/// </summary>
	public class __vbalColumnTreeView_BeforeExpandEvent
	{
		public melsaBex.cCTreeViewNode node;
		public bool cancel;
	
		public __vbalColumnTreeView_BeforeExpandEvent(melsaBex.cCTreeViewNode node, bool cancel)
		{
			this.node = node;
			this.cancel = cancel;
		}
	}

	public delegate void __vbalColumnTreeView_BeforeExpandEventHandler(object sender, __vbalColumnTreeView_BeforeExpandEvent e);

	/// <summary>
	/// Same shape as the other Before events; node and cancel are copied back into the ref
	/// arguments.
	/// </summary>
	public class __vbalColumnTreeView_BeforeLabelEditEvent
	{
		public melsaBex.cCTreeViewNode node;
		public bool cancel;
	
		public __vbalColumnTreeView_BeforeLabelEditEvent(melsaBex.cCTreeViewNode node, bool cancel)
		{
			this.node = node;
			this.cancel = cancel;
		}
	}

	public delegate void __vbalColumnTreeView_BeforeLabelEditEventHandler(object sender, __vbalColumnTreeView_BeforeLabelEditEvent e);

	/// <summary>
	/// Holds only a node, since the Collapse callback has no cancel argument.
	/// </summary>
	public class __vbalColumnTreeView_CollapseEvent
	{
		public melsaBex.cCTreeViewNode node;
	
		public __vbalColumnTreeView_CollapseEvent(melsaBex.cCTreeViewNode node)
		{
			this.node = node;
		}
	}

	public delegate void __vbalColumnTreeView_CollapseEventHandler(object sender, __vbalColumnTreeView_CollapseEvent e);

	public class __vbalColumnTreeView_ExpandEvent
	{
		public melsaBex.cCTreeViewNode node;
	
		public __vbalColumnTreeView_ExpandEvent(melsaBex.cCTreeViewNode node)
		{
			this.node = node;
		}
	}

	public delegate void __vbalColumnTreeView_ExpandEventHandler(object sender, __vbalColumnTreeView_ExpandEvent e);

	/// <summary>
	/// Both shorts are copied back into KeyDown's ref parameters after the handlers run.
	/// </summary>
	public class __vbalColumnTreeView_KeyDownEvent
	{
		public short keyCode;
		public short shift;
	
		public __vbalColumnTreeView_KeyDownEvent(short keyCode, short shift)
		{
			this.keyCode = keyCode;
			this.shift = shift;
		}
	}

	public delegate void __vbalColumnTreeView_KeyDownEventHandler(object sender, __vbalColumnTreeView_KeyDownEvent e);

	/// <summary>
	/// A single short, copied back into KeyPress's keyAscii once the handlers finish.
	/// </summary>
	public class __vbalColumnTreeView_KeyPressEvent
	{
		public short keyAscii;
	
		public __vbalColumnTreeView_KeyPressEvent(short keyAscii)
		{
			this.keyAscii = keyAscii;
		}
	}

	public delegate void __vbalColumnTreeView_KeyPressEventHandler(object sender, __vbalColumnTreeView_KeyPressEvent e);

	public class __vbalColumnTreeView_KeyUpEvent
	{
		public short keyCode;
		public short shift;
	
		public __vbalColumnTreeView_KeyUpEvent(short keyCode, short shift)
		{
			this.keyCode = keyCode;
			this.shift = shift;
		}
	}

	public delegate void __vbalColumnTreeView_KeyUpEventHandler(object sender, __vbalColumnTreeView_KeyUpEvent e);

	/// <summary>
	/// Holds button, shift and the float coordinates, all four of which the multicaster copies
	/// back.
	/// </summary>
	public class __vbalColumnTreeView_MouseDownEvent
	{
		public short button;
		public short shift;
		public float x;
		public float y;
	
		public __vbalColumnTreeView_MouseDownEvent(short button, short shift, float x, float y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public delegate void __vbalColumnTreeView_MouseDownEventHandler(object sender, __vbalColumnTreeView_MouseDownEvent e);

	public class __vbalColumnTreeView_MouseMoveEvent
	{
		public short button;
		public short shift;
		public float x;
		public float y;
	
		public __vbalColumnTreeView_MouseMoveEvent(short button, short shift, float x, float y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public delegate void __vbalColumnTreeView_MouseMoveEventHandler(object sender, __vbalColumnTreeView_MouseMoveEvent e);

	public class __vbalColumnTreeView_MouseUpEvent
	{
		public short button;
		public short shift;
		public float x;
		public float y;
	
		public __vbalColumnTreeView_MouseUpEvent(short button, short shift, float x, float y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public delegate void __vbalColumnTreeView_MouseUpEventHandler(object sender, __vbalColumnTreeView_MouseUpEvent e);

	/// <summary>
	/// The class name keeps the callback's lower-case spelling, so handler code must use the same
	/// casing.
	/// </summary>
	public class __vbalColumnTreeView_nodeCheckEvent
	{
		public melsaBex.cCTreeViewNode node;
	
		public __vbalColumnTreeView_nodeCheckEvent(melsaBex.cCTreeViewNode node)
		{
			this.node = node;
		}
	}

	public delegate void __vbalColumnTreeView_nodeCheckEventHandler(object sender, __vbalColumnTreeView_nodeCheckEvent e);

	public class __vbalColumnTreeView_NodeClickEvent
	{
		public melsaBex.cCTreeViewNode node;
	
		public __vbalColumnTreeView_NodeClickEvent(melsaBex.cCTreeViewNode node)
		{
			this.node = node;
		}
	}

	public delegate void __vbalColumnTreeView_NodeClickEventHandler(object sender, __vbalColumnTreeView_NodeClickEvent e);

	public class __vbalColumnTreeView_NodeDblClickEvent
	{
		public melsaBex.cCTreeViewNode node;
	
		public __vbalColumnTreeView_NodeDblClickEvent(melsaBex.cCTreeViewNode node)
		{
			this.node = node;
		}
	}

	public delegate void __vbalColumnTreeView_NodeDblClickEventHandler(object sender, __vbalColumnTreeView_NodeDblClickEvent e);

	public class __vbalColumnTreeView_NodeRightClickEvent
	{
		public melsaBex.cCTreeViewNode node;
	
		public __vbalColumnTreeView_NodeRightClickEvent(melsaBex.cCTreeViewNode node)
		{
			this.node = node;
		}
	}

	public delegate void __vbalColumnTreeView_NodeRightClickEventHandler(object sender, __vbalColumnTreeView_NodeRightClickEvent e);

	/// <summary>
	/// A single int, copied back into OLECompleteDrag's effect parameter.
	/// </summary>
	public class __vbalColumnTreeView_OLECompleteDragEvent
	{
		public int effect;
	
		public __vbalColumnTreeView_OLECompleteDragEvent(int effect)
		{
			this.effect = effect;
		}
	}

	public delegate void __vbalColumnTreeView_OLECompleteDragEventHandler(object sender, __vbalColumnTreeView_OLECompleteDragEvent e);

	/// <summary>
	/// Six writable fields, each read back by OLEDragDrop once the handlers return.
	/// </summary>
	public class __vbalColumnTreeView_OLEDragDropEvent
	{
		public VBRUN.DataObject data;
		public int effect;
		public short button;
		public short shift;
		public float x;
		public float y;
	
		public __vbalColumnTreeView_OLEDragDropEvent(VBRUN.DataObject data, int effect, short button, short shift, float x, float y)
		{
			this.data = data;
			this.effect = effect;
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public delegate void __vbalColumnTreeView_OLEDragDropEventHandler(object sender, __vbalColumnTreeView_OLEDragDropEvent e);

	/// <summary>
	/// The extra state field goes through the same round trip as the other six values.
	/// </summary>
	public class __vbalColumnTreeView_OLEDragOverEvent
	{
		public VBRUN.DataObject data;
		public int effect;
		public short button;
		public short shift;
		public float x;
		public float y;
		public short state;
	
		public __vbalColumnTreeView_OLEDragOverEvent(VBRUN.DataObject data, int effect, short button, short shift, float x, float y, short state)
		{
			this.data = data;
			this.effect = effect;
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
			this.state = state;
		}
	}

	public delegate void __vbalColumnTreeView_OLEDragOverEventHandler(object sender, __vbalColumnTreeView_OLEDragOverEvent e);

	/// <summary>
	/// Both fields are copied back into the OLEGiveFeedback ref parameters.
	/// </summary>
	public class __vbalColumnTreeView_OLEGiveFeedbackEvent
	{
		public int effect;
		public bool defaultCursors;
	
		public __vbalColumnTreeView_OLEGiveFeedbackEvent(int effect, bool defaultCursors)
		{
			this.effect = effect;
			this.defaultCursors = defaultCursors;
		}
	}

	public delegate void __vbalColumnTreeView_OLEGiveFeedbackEventHandler(object sender, __vbalColumnTreeView_OLEGiveFeedbackEvent e);

	/// <summary>
	/// data and allowedEffects are both copied back to the OLEStartDrag caller.
	/// </summary>
	public class __vbalColumnTreeView_OLEStartDragEvent
	{
		public VBRUN.DataObject data;
		public int allowedEffects;
	
		public __vbalColumnTreeView_OLEStartDragEvent(VBRUN.DataObject data, int allowedEffects)
		{
			this.data = data;
			this.allowedEffects = allowedEffects;
		}
	}

	public delegate void __vbalColumnTreeView_OLEStartDragEventHandler(object sender, __vbalColumnTreeView_OLEStartDragEvent e);

	/// <summary>
	/// bAbove and hitTest can be written here, but DragDropRequest reads back only data and
	/// nodeOver, so writes to these two fields go nowhere.
	/// </summary>
	public class __vbalColumnTreeView_DragDropRequestEvent
	{
		public VBRUN.DataObject data;
		public melsaBex.cCTreeViewNode nodeOver;
		public bool bAbove;
		public int hitTest;
	
		public __vbalColumnTreeView_DragDropRequestEvent(VBRUN.DataObject data, melsaBex.cCTreeViewNode nodeOver, bool bAbove, int hitTest)
		{
			this.data = data;
			this.nodeOver = nodeOver;
			this.bAbove = bAbove;
			this.hitTest = hitTest;
		}
	}

	public delegate void __vbalColumnTreeView_DragDropRequestEventHandler(object sender, __vbalColumnTreeView_DragDropRequestEvent e);

	/// <summary>
	/// iCompareResult is the field a handler must set to decide the order of the two nodes; the
	/// three node fields are copied back as well.
	/// </summary>
	public class __vbalColumnTreeView_CustomSortEvent
	{
		public melsaBex.cCTreeViewNode node1;
		public melsaBex.cCTreeViewNode node2;
		public melsaBex.cCTreeViewNode nodeParent;
		public melsaBex.ETreeViewSortResult iCompareResult;
	
		public __vbalColumnTreeView_CustomSortEvent(melsaBex.cCTreeViewNode node1, melsaBex.cCTreeViewNode node2, melsaBex.cCTreeViewNode nodeParent, melsaBex.ETreeViewSortResult iCompareResult)
		{
			this.node1 = node1;
			this.node2 = node2;
			this.nodeParent = nodeParent;
			this.iCompareResult = iCompareResult;
		}
	}

	public delegate void __vbalColumnTreeView_CustomSortEventHandler(object sender, __vbalColumnTreeView_CustomSortEvent e);
}

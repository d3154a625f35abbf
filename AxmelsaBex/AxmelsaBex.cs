namespace AxmelsaBex
{
	using System;
	using System.Windows.Forms;
	using System.Runtime.InteropServices;
	using VBRUN;
	using melsaBex;

	/// <summary>
	/// Implements the control's COM event interface; ClassInterfaceType.None exposes only that
	/// interface, so the control calls these methods as event sinks. Each sink wraps its arguments
	/// in an event object, raises it on the parent, then copies the fields back into the ref
	/// parameters so handler changes reach the control.
	/// </summary>
	[System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public class AxvbalColumnTreeViewEventMulticaster : melsaBex.__vbalColumnTreeView
	{
		/// <summary>
		/// Set once by the constructor and never null-checked; every sink dereferences it, so a
		/// null parent fails on the first event.
		/// </summary>
		private AxvbalColumnTreeView parent;
		public AxvbalColumnTreeViewEventMulticaster(AxvbalColumnTreeView parent)
		{
			this.parent = parent;
		}

		/// <summary>
		/// Rules for every sink below: the event object is built before raising and read after, so
		/// a handler that sets a field, such as cancel or newString, changes what the control sees
		/// on return. With no handlers attached, the fields come back as they went in and the ref
		/// values are left as they were.
		/// </summary>
		public virtual void AfterLabelEdit(ref melsaBex.cCTreeViewNode node, ref string newString, ref bool cancel)
		{
			__dalvinexColumnTreeView_AfterLabelEditEvent e = new __dalvinexColumnTreeView_AfterLabelEditEvent(node, newString, cancel);
			// Raising is synchronous; the write-back below runs only after all handlers return. If
			// a handler throws, the write-back is skipped and the exception propagates to the
			// calling control.
			parent.RaiseOnAfterLabelEdit(parent, e);
			// The node is copied back too, so a handler that replaces e.node hands a different
			// node, or null, back to the control.
			node = e.node;
			newString = e.newString;
			// Setting cancel to true in a handler is the only way this sink can veto the edit;
			// newString lets the handler rewrite the accepted label.
			cancel = e.cancel;
		}

		public virtual void BeforeCollapse(ref melsaBex.cCTreeViewNode node, ref bool cancel)
		{
			__dalvinexColumnTreeView_BeforeCollapseEvent e = new __dalvinexColumnTreeView_BeforeCollapseEvent(node, cancel);
			parent.RaiseOnBeforeCollapse(parent, e);
			node = e.node;
			cancel = e.cancel;
		}

		public virtual void BeforeExpand(ref melsaBex.cCTreeViewNode node, ref bool cancel)
		{
			__dalvinexColumnTreeView_BeforeExpandEvent e = new __dalvinexColumnTreeView_BeforeExpandEvent(node, cancel);
			parent.RaiseOnBeforeExpand(parent, e);
			node = e.node;
			cancel = e.cancel;
		}

		public virtual void BeforeLabelEdit(ref melsaBex.cCTreeViewNode node, ref bool cancel)
		{
			__dalvinexColumnTreeView_BeforeLabelEditEvent e = new __dalvinexColumnTreeView_BeforeLabelEditEvent(node, cancel);
			parent.RaiseOnBeforeLabelEdit(parent, e);
			node = e.node;
			cancel = e.cancel;
		}

		/// <summary>
		/// Events without arguments pass a fresh EventArgs and have nothing to copy back.
		/// </summary>
		public virtual void Click()
		{ 
			EventArgs e = new EventArgs();
			parent.RaiseOnClickEvent(parent,e);
		}

		public virtual void Collapse(ref melsaBex.cCTreeViewNode node)
		{
			__dalvinexColumnTreeView_CollapseEvent e = new __dalvinexColumnTreeView_CollapseEvent(node);
			parent.RaiseOnCollapse(parent, e);
			node = e.node;
		}

		public virtual void DblClick()
		{ 
			EventArgs e = new EventArgs();
			parent.RaiseOnDblClick(parent,e);
		}

		public virtual void Expand(ref melsaBex.cCTreeViewNode node)
		{
			__dalvinexColumnTreeView_ExpandEvent e = new __dalvinexColumnTreeView_ExpandEvent(node);
			parent.RaiseOnExpand(parent, e);
			node = e.node;
		}

		/// <summary>
		/// keyCode and shift are written back, so a handler can swallow or remap a key by changing
		/// them before the control continues.
		/// </summary>
		public virtual void KeyDown(ref short keyCode, ref short shift)
		{
			__dalvinexColumnTreeView_KeyDownEvent e = new __dalvinexColumnTreeView_KeyDownEvent(keyCode, shift);
			parent.RaiseOnKeyDownEvent(parent, e);
			keyCode = e.keyCode;
			shift = e.shift;
		}

		/// <summary>
		/// keyAscii is written back, so a handler can replace the typed character.
		/// </summary>
		public virtual void KeyPress(ref short keyAscii)
		{
			__dalvinexColumnTreeView_KeyPressEvent e = new __dalvinexColumnTreeView_KeyPressEvent(keyAscii);
			parent.RaiseOnKeyPressEvent(parent, e);
			keyAscii = e.keyAscii;
		}

		public virtual void KeyUp(ref short keyCode, ref short shift)
		{
			__dalvinexColumnTreeView_KeyUpEvent e = new __dalvinexColumnTreeView_KeyUpEvent(keyCode, shift);
			parent.RaiseOnKeyUpEvent(parent, e);
			keyCode = e.keyCode;
			shift = e.shift;
		}

		/// <summary>
		/// The mouse sinks return button, shift, x and y, so handler changes to coordinates are
		/// visible to the control after the call.
		/// </summary>
		public virtual void MouseDown(ref short button, ref short shift, ref float x, ref float y)
		{
			__dalvinexColumnTreeView_MouseDownEvent e = new __dalvinexColumnTreeView_MouseDownEvent(button, shift, x, y);
			parent.RaiseOnMouseDownEvent(parent, e);
			button = e.button;
			shift = e.shift;
			x = e.x;
			y = e.y;
		}

		public virtual void MouseMove(ref short button, ref short shift, ref float x, ref float y)
		{
			__dalvinexColumnTreeView_MouseMoveEvent e = new __dalvinexColumnTreeView_MouseMoveEvent(button, shift, x, y);
			parent.RaiseOnMouseMoveEvent(parent, e);
			button = e.button;
			shift = e.shift;
			x = e.x;
			y = e.y;
		}

		public virtual void MouseUp(ref short button, ref short shift, ref float x, ref float y)
		{
			__dalvinexColumnTreeView_MouseUpEvent e = new __dalvinexColumnTreeView_MouseUpEvent(button, shift, x, y);
			parent.RaiseOnMouseUpEvent(parent, e);
			button = e.button;
			shift = e.shift;
			x = e.x;
			y = e.y;
		}

		public virtual void nodeCheck(ref melsaBex.cCTreeViewNode node)
		{
			__dalvinexColumnTreeView_nodeCheckEvent e = new __dalvinexColumnTreeView_nodeCheckEvent(node);
			parent.RaiseOnnodeCheck(parent, e);
			node = e.node;
		}

		public virtual void NodeClick(ref melsaBex.cCTreeViewNode node)
		{
			__dalvinexColumnTreeView_NodeClickEvent e = new __dalvinexColumnTreeView_NodeClickEvent(node);
			parent.RaiseOnNodeClick(parent, e);
			node = e.node;
		}

		public virtual void NodeDblClick(ref melsaBex.cCTreeViewNode node)
		{
			__dalvinexColumnTreeView_NodeDblClickEvent e = new __dalvinexColumnTreeView_NodeDblClickEvent(node);
			parent.RaiseOnNodeDblClick(parent, e);
			node = e.node;
		}

		public virtual void NodeRightClick(ref melsaBex.cCTreeViewNode node)
		{
			__dalvinexColumnTreeView_NodeRightClickEvent e = new __dalvinexColumnTreeView_NodeRightClickEvent(node);
			parent.RaiseOnNodeRightClick(parent, e);
			node = e.node;
		}

		/// <summary>
		/// effect is returned to the control after the handler runs, so the handler can report a
		/// different drop result.
		/// </summary>
		public virtual void OLECompleteDrag(ref int effect)
		{
			__dalvinexColumnTreeView_OLECompleteDragEvent e = new __dalvinexColumnTreeView_OLECompleteDragEvent(effect);
			parent.RaiseOnOLECompleteDrag(parent, e);
			effect = e.effect;
		}

		/// <summary>
		/// All six values, including the data object, are copied back after handlers run.
		/// </summary>
		public virtual void OLEDragDrop(ref VBRUN.DataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y)
		{
			__dalvinexColumnTreeView_OLEDragDropEvent e = new __dalvinexColumnTreeView_OLEDragDropEvent(data, effect, button, shift, x, y);
			parent.RaiseOnOLEDragDrop(parent, e);
			data = e.data;
			effect = e.effect;
			button = e.button;
			shift = e.shift;
			x = e.x;
			y = e.y;
		}

		/// <summary>
		/// Same as the drop sink plus state; effect set by a handler is what the control sees for
		/// the current drag position.
		/// </summary>
		public virtual void OLEDragOver(ref VBRUN.DataObject data, ref int effect, ref short button, ref short shift, ref float x, ref float y, ref short state)
		{
			__dalvinexColumnTreeView_OLEDragOverEvent e = new __dalvinexColumnTreeView_OLEDragOverEvent(data, effect, button, shift, x, y, state);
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
		/// defaultCursors is returned, letting a handler choose whether the control shows the
		/// default drag cursors.
		/// </summary>
		public virtual void OLEGiveFeedback(ref int effect, ref bool defaultCursors)
		{
			__dalvinexColumnTreeView_OLEGiveFeedbackEvent e = new __dalvinexColumnTreeView_OLEGiveFeedbackEvent(effect, defaultCursors);
			parent.RaiseOnOLEGiveFeedback(parent, e);
			effect = e.effect;
			defaultCursors = e.defaultCursors;
		}

		/// <summary>
		/// allowedEffects and data are both returned, so a handler can limit the allowed drop
		/// effects or supply its own data object.
		/// </summary>
		public virtual void OLEStartDrag(ref VBRUN.DataObject data, ref int allowedEffects)
		{
			__dalvinexColumnTreeView_OLEStartDragEvent e = new __dalvinexColumnTreeView_OLEStartDragEvent(data, allowedEffects);
			parent.RaiseOnOLEStartDrag(parent, e);
			data = e.data;
			allowedEffects = e.allowedEffects;
		}

		/// <summary>
		/// bAbove and hitTest are passed by value, so handler changes to them are not returned;
		/// only data and nodeOver are written back.
		/// </summary>
		public virtual void DragDropRequest(ref VBRUN.DataObject data, ref melsaBex.cCTreeViewNode nodeOver, bool bAbove, int hitTest)
		{
			__dalvinexColumnTreeView_DragDropRequestEvent e = new __dalvinexColumnTreeView_DragDropRequestEvent(data, nodeOver, bAbove, hitTest);
			parent.RaiseOnDragDropRequest(parent, e);
			data = e.data;
			nodeOver = e.nodeOver;
		}

		/// <summary>
		/// The handler must set iCompareResult; if it does not, the control gets back the value it
		/// passed in. node1, node2 and nodeParent are also written back, so reassigning them in a
		/// handler changes what the control receives.
		/// </summary>
		public virtual void CustomSort(ref melsaBex.cCTreeViewNode node1, ref melsaBex.cCTreeViewNode node2, ref melsaBex.cCTreeViewNode nodeParent, ref melsaBex.ETreeViewSortResult iCompareResult)
		{
			__dalvinexColumnTreeView_CustomSortEvent e = new __dalvinexColumnTreeView_CustomSortEvent(node1, node2, nodeParent, iCompareResult);
			parent.RaiseOnCustomSort(parent, e);
			node1 = e.node1;
			node2 = e.node2;
			nodeParent = e.nodeParent;
			iCompareResult = e.iCompareResult;
		}

		public virtual void SelectedNodeChanged()
		{ 
			EventArgs e = new EventArgs();
			parent.RaiseOnSelectedNodeChanged(parent,e);
		}
	}

	/// <summary>
	/// Argument holders use public mutable fields instead of properties because the sink reads them
	/// back after the handlers return; each field mirrors one ref parameter of the matching sink.
	/// </summary>
	public class __dalvinexColumnTreeView_AfterLabelEditEvent
	{
		public melsaBex.cCTreeViewNode node;
		public string newString;
		public bool cancel;
	
		public __dalvinexColumnTreeView_AfterLabelEditEvent(melsaBex.cCTreeViewNode node, string newString, bool cancel)
		{
			this.node = node;
			this.newString = newString;
			this.cancel = cancel;
		}
	}

	public delegate void __dalvinexColumnTreeView_AfterLabelEditEventHandler(object sender, __dalvinexColumnTreeView_AfterLabelEditEvent e);

	public class __dalvinexColumnTreeView_BeforeCollapseEvent
	{
		public melsaBex.cCTreeViewNode node;
		public bool cancel;
	
		public __dalvinexColumnTreeView_BeforeCollapseEvent(melsaBex.cCTreeViewNode node, bool cancel)
		{
			this.node = node;
			this.cancel = cancel;
		}
	}

	public delegate void __dalvinexColumnTreeView_BeforeCollapseEventHandler(object sender, __dalvinexColumnTreeView_BeforeCollapseEvent e);

	public class __dalvinexColumnTreeView_BeforeExpandEvent
	{
		public melsaBex.cCTreeViewNode node;
		public bool cancel;
	
		public __dalvinexColumnTreeView_BeforeExpandEvent(melsaBex.cCTreeViewNode node, bool cancel)
		{
			this.node = node;
			this.cancel = cancel;
		}
	}

	public delegate void __dalvinexColumnTreeView_BeforeExpandEventHandler(object sender, __dalvinexColumnTreeView_BeforeExpandEvent e);

	public class __dalvinexColumnTreeView_BeforeLabelEditEvent
	{
		public melsaBex.cCTreeViewNode node;
		public bool cancel;
	
		public __dalvinexColumnTreeView_BeforeLabelEditEvent(melsaBex.cCTreeViewNode node, bool cancel)
		{
			this.node = node;
			this.cancel = cancel;
		}
	}

	public delegate void __dalvinexColumnTreeView_BeforeLabelEditEventHandler(object sender, __dalvinexColumnTreeView_BeforeLabelEditEvent e);

	public class __dalvinexColumnTreeView_CollapseEvent
	{
		public melsaBex.cCTreeViewNode node;
	
		public __dalvinexColumnTreeView_CollapseEvent(melsaBex.cCTreeViewNode node)
		{
			this.node = node;
		}
	}

	public delegate void __dalvinexColumnTreeView_CollapseEventHandler(object sender, __dalvinexColumnTreeView_CollapseEvent e);

	public class __dalvinexColumnTreeView_ExpandEvent
	{
		public melsaBex.cCTreeViewNode node;
	
		public __dalvinexColumnTreeView_ExpandEvent(melsaBex.cCTreeViewNode node)
		{
			this.node = node;
		}
	}

	public delegate void __dalvinexColumnTreeView_ExpandEventHandler(object sender, __dalvinexColumnTreeView_ExpandEvent e);

	public class __dalvinexColumnTreeView_KeyDownEvent
	{
		public short keyCode;
		public short shift;
	
		public __dalvinexColumnTreeView_KeyDownEvent(short keyCode, short shift)
		{
			this.keyCode = keyCode;
			this.shift = shift;
		}
	}

	public delegate void __dalvinexColumnTreeView_KeyDownEventHandler(object sender, __dalvinexColumnTreeView_KeyDownEvent e);

	public class __dalvinexColumnTreeView_KeyPressEvent
	{
		public short keyAscii;
	
		public __dalvinexColumnTreeView_KeyPressEvent(short keyAscii)
		{
			this.keyAscii = keyAscii;
		}
	}

	public delegate void __dalvinexColumnTreeView_KeyPressEventHandler(object sender, __dalvinexColumnTreeView_KeyPressEvent e);

	public class __dalvinexColumnTreeView_KeyUpEvent
	{
		public short keyCode;
		public short shift;
	
		public __dalvinexColumnTreeView_KeyUpEvent(short keyCode, short shift)
		{
			this.keyCode = keyCode;
			this.shift = shift;
		}
	}

	public delegate void __dalvinexColumnTreeView_KeyUpEventHandler(object sender, __dalvinexColumnTreeView_KeyUpEvent e);

	public class __dalvinexColumnTreeView_MouseDownEvent
	{
		public short button;
		public short shift;
		public float x;
		public float y;
	
		public __dalvinexColumnTreeView_MouseDownEvent(short button, short shift, float x, float y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public delegate void __dalvinexColumnTreeView_MouseDownEventHandler(object sender, __dalvinexColumnTreeView_MouseDownEvent e);

	public class __dalvinexColumnTreeView_MouseMoveEvent
	{
		public short button;
		public short shift;
		public float x;
		public float y;
	
		public __dalvinexColumnTreeView_MouseMoveEvent(short button, short shift, float x, float y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public delegate void __dalvinexColumnTreeView_MouseMoveEventHandler(object sender, __dalvinexColumnTreeView_MouseMoveEvent e);

	public class __dalvinexColumnTreeView_MouseUpEvent
	{
		public short button;
		public short shift;
		public float x;
		public float y;
	
		public __dalvinexColumnTreeView_MouseUpEvent(short button, short shift, float x, float y)
		{
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public delegate void __dalvinexColumnTreeView_MouseUpEventHandler(object sender, __dalvinexColumnTreeView_MouseUpEvent e);

	public class __dalvinexColumnTreeView_nodeCheckEvent
	{
		public melsaBex.cCTreeViewNode node;
	
		public __dalvinexColumnTreeView_nodeCheckEvent(melsaBex.cCTreeViewNode node)
		{
			this.node = node;
		}
	}

	public delegate void __dalvinexColumnTreeView_nodeCheckEventHandler(object sender, __dalvinexColumnTreeView_nodeCheckEvent e);

	public class __dalvinexColumnTreeView_NodeClickEvent
	{
		public melsaBex.cCTreeViewNode node;
	
		public __dalvinexColumnTreeView_NodeClickEvent(melsaBex.cCTreeViewNode node)
		{
			this.node = node;
		}
	}

	public delegate void __dalvinexColumnTreeView_NodeClickEventHandler(object sender, __dalvinexColumnTreeView_NodeClickEvent e);

	public class __dalvinexColumnTreeView_NodeDblClickEvent
	{
		public melsaBex.cCTreeViewNode node;
	
		public __dalvinexColumnTreeView_NodeDblClickEvent(melsaBex.cCTreeViewNode node)
		{
			this.node = node;
		}
	}

	public delegate void __dalvinexColumnTreeView_NodeDblClickEventHandler(object sender, __dalvinexColumnTreeView_NodeDblClickEvent e);

	public class __dalvinexColumnTreeView_NodeRightClickEvent
	{
		public melsaBex.cCTreeViewNode node;
	
		public __dalvinexColumnTreeView_NodeRightClickEvent(melsaBex.cCTreeViewNode node)
		{
			this.node = node;
		}
	}

	public delegate void __dalvinexColumnTreeView_NodeRightClickEventHandler(object sender, __dalvinexColumnTreeView_NodeRightClickEvent e);

	public class __dalvinexColumnTreeView_OLECompleteDragEvent
	{
		public int effect;
	
		public __dalvinexColumnTreeView_OLECompleteDragEvent(int effect)
		{
			this.effect = effect;
		}
	}

	public delegate void __dalvinexColumnTreeView_OLECompleteDragEventHandler(object sender, __dalvinexColumnTreeView_OLECompleteDragEvent e);

	public class __dalvinexColumnTreeView_OLEDragDropEvent
	{
		public VBRUN.DataObject data;
		public int effect;
		public short button;
		public short shift;
		public float x;
		public float y;
	
		public __dalvinexColumnTreeView_OLEDragDropEvent(VBRUN.DataObject data, int effect, short button, short shift, float x, float y)
		{
			this.data = data;
			this.effect = effect;
			this.button = button;
			this.shift = shift;
			this.x = x;
			this.y = y;
		}
	}

	public delegate void __dalvinexColumnTreeView_OLEDragDropEventHandler(object sender, __dalvinexColumnTreeView_OLEDragDropEvent e);

	public class __dalvinexColumnTreeView_OLEDragOverEvent
	{
		public VBRUN.DataObject data;
		public int effect;
		public short button;
		public short shift;
		public float x;
		public float y;
		public short state;
	
		public __dalvinexColumnTreeView_OLEDragOverEvent(VBRUN.DataObject data, int effect, short button, short shift, float x, float y, short state)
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

	public delegate void __dalvinexColumnTreeView_OLEDragOverEventHandler(object sender, __dalvinexColumnTreeView_OLEDragOverEvent e);

	public class __dalvinexColumnTreeView_OLEGiveFeedbackEvent
	{
		public int effect;
		public bool defaultCursors;
	
		public __dalvinexColumnTreeView_OLEGiveFeedbackEvent(int effect, bool defaultCursors)
		{
			this.effect = effect;
			this.defaultCursors = defaultCursors;
		}
	}

	public delegate void __dalvinexColumnTreeView_OLEGiveFeedbackEventHandler(object sender, __dalvinexColumnTreeView_OLEGiveFeedbackEvent e);

	public class __dalvinexColumnTreeView_OLEStartDragEvent
	{
		public VBRUN.DataObject data;
		public int allowedEffects;
	
		public __dalvinexColumnTreeView_OLEStartDragEvent(VBRUN.DataObject data, int allowedEffects)
		{
			this.data = data;
			this.allowedEffects = allowedEffects;
		}
	}

	public delegate void __dalvinexColumnTreeView_OLEStartDragEventHandler(object sender, __dalvinexColumnTreeView_OLEStartDragEvent e);

	public class __dalvinexColumnTreeView_DragDropRequestEvent
	{
		public VBRUN.DataObject data;
		public melsaBex.cCTreeViewNode nodeOver;
		/// <summary>
		/// Carried to handlers but not copied back by DragDropRequest, so writes to this field are
		/// ignored.
		/// </summary>
		public bool bAbove;
		/// <summary>
		/// Same as bAbove: visible to handlers only, never returned to the control.
		/// </summary>
		public int hitTest;
	
		public __dalvinexColumnTreeView_DragDropRequestEvent(VBRUN.DataObject data, melsaBex.cCTreeViewNode nodeOver, bool bAbove, int hitTest)
		{
			this.data = data;
			this.nodeOver = nodeOver;
			this.bAbove = bAbove;
			this.hitTest = hitTest;
		}
	}

	public delegate void __dalvinexColumnTreeView_DragDropRequestEventHandler(object sender, __dalvinexColumnTreeView_DragDropRequestEvent e);

	public class __dalvinexColumnTreeView_CustomSortEvent
	{
		public melsaBex.cCTreeViewNode node1;
		public melsaBex.cCTreeViewNode node2;
		public melsaBex.cCTreeViewNode nodeParent;
		/// <summary>
		/// The value a handler leaves here is the comparison result the control uses for node1
		/// against node2.
		/// </summary>
		public melsaBex.ETreeViewSortResult iCompareResult;
	
		public __dalvinexColumnTreeView_CustomSortEvent(melsaBex.cCTreeViewNode node1, melsaBex.cCTreeViewNode node2, melsaBex.cCTreeViewNode nodeParent, melsaBex.ETreeViewSortResult iCompareResult)
		{
			this.node1 = node1;
			this.node2 = node2;
			this.nodeParent = nodeParent;
			this.iCompareResult = iCompareResult;
		}
	}

	public delegate void __dalvinexColumnTreeView_CustomSortEventHandler(object sender, __dalvinexColumnTreeView_CustomSortEvent e);
}

/*
 * Receives the column tree view's events through the __vbalColumnTreeView interface and passes
 * each one to a delegate stored in a public field named after that event. Every event method
 * follows the same pattern. If its field is null the call does nothing; otherwise the delegate
 * gets the same arguments in the same order. Nearly all parameters are passed by ref, so whatever
 * a handler writes into values such as Cancel, Effect or retValue goes back to the code that
 * raised the event. Nothing inside the class assigns the delegate fields after the constructor
 * nulls them, so a handler only takes effect once outside code stores it.
 */
namespace melsaBex {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// ClassInterfaceType.None stops COM from generating a class interface, so COM clients reach
    /// this object only through the interfaces it implements. FHidden marks the type as hidden in
    /// the type library.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class __vbalColumnTreeView_SinkHelper : __vbalColumnTreeView {
        
        /// <summary>
        /// Starts at 0, and no member of this class reads or changes it afterwards, so any value it
        /// later holds comes from code outside the class.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Each handler field is public and is read again on every event, so replacing or clearing
        /// it takes effect from the next call on. A null field means that event is ignored.
        /// </summary>
        public __vbalColumnTreeView_AfterLabelEditEventHandler m_AfterLabelEditDelegate;
        
        public __vbalColumnTreeView_BeforeCollapseEventHandler m_BeforeCollapseDelegate;
        
        public __vbalColumnTreeView_BeforeExpandEventHandler m_BeforeExpandDelegate;
        
        public __vbalColumnTreeView_BeforeLabelEditEventHandler m_BeforeLabelEditDelegate;
        
        public __vbalColumnTreeView_ClickEventHandler m_ClickDelegate;
        
        public __vbalColumnTreeView_CollapseEventHandler m_CollapseDelegate;
        
        public __vbalColumnTreeView_DblClickEventHandler m_DblClickDelegate;
        
        public __vbalColumnTreeView_ExpandEventHandler m_ExpandDelegate;
        
        public __vbalColumnTreeView_KeyDownEventHandler m_KeyDownDelegate;
        
        public __vbalColumnTreeView_KeyPressEventHandler m_KeyPressDelegate;
        
        public __vbalColumnTreeView_KeyUpEventHandler m_KeyUpDelegate;
        
        public __vbalColumnTreeView_MouseDownEventHandler m_MouseDownDelegate;
        
        public __vbalColumnTreeView_MouseMoveEventHandler m_MouseMoveDelegate;
        
        public __vbalColumnTreeView_MouseUpEventHandler m_MouseUpDelegate;
        
        public __vbalColumnTreeView_nodeCheckEventHandler m_nodeCheckDelegate;
        
        public __vbalColumnTreeView_NodeClickEventHandler m_NodeClickDelegate;
        
        public __vbalColumnTreeView_NodeDblClickEventHandler m_NodeDblClickDelegate;
        
        public __vbalColumnTreeView_NodeRightClickEventHandler m_NodeRightClickDelegate;
        
        public __vbalColumnTreeView_OLECompleteDragEventHandler m_OLECompleteDragDelegate;
        
        public __vbalColumnTreeView_OLEDragDropEventHandler m_OLEDragDropDelegate;
        
        public __vbalColumnTreeView_OLEDragOverEventHandler m_OLEDragOverDelegate;
        
        public __vbalColumnTreeView_OLEGiveFeedbackEventHandler m_OLEGiveFeedbackDelegate;
        
        public __vbalColumnTreeView_OLEStartDragEventHandler m_OLEStartDragDelegate;
        
        public __vbalColumnTreeView_DragDropRequestEventHandler m_DragDropRequestDelegate;
        
        public __vbalColumnTreeView_CustomSortEventHandler m_CustomSortDelegate;
        
        public __vbalColumnTreeView_SelectedNodeChangedEventHandler m_SelectedNodeChangedDelegate;
        
        /// <summary>
        /// Being internal, only code in the same assembly can create a sink. The constructor leaves
        /// every handler null, so until fields are assigned, every event method returns without
        /// doing anything.
        /// </summary>
        internal __vbalColumnTreeView_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_AfterLabelEditDelegate = null;
            this.m_BeforeCollapseDelegate = null;
            this.m_BeforeExpandDelegate = null;
            this.m_BeforeLabelEditDelegate = null;
            this.m_ClickDelegate = null;
            this.m_CollapseDelegate = null;
            this.m_DblClickDelegate = null;
            this.m_ExpandDelegate = null;
            this.m_KeyDownDelegate = null;
            this.m_KeyPressDelegate = null;
            this.m_KeyUpDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseUpDelegate = null;
            this.m_nodeCheckDelegate = null;
            this.m_NodeClickDelegate = null;
            this.m_NodeDblClickDelegate = null;
            this.m_NodeRightClickDelegate = null;
            this.m_OLECompleteDragDelegate = null;
            this.m_OLEDragDropDelegate = null;
            this.m_OLEDragOverDelegate = null;
            this.m_OLEGiveFeedbackDelegate = null;
            this.m_OLEStartDragDelegate = null;
            this.m_DragDropRequestDelegate = null;
            this.m_CustomSortDelegate = null;
            this.m_SelectedNodeChangedDelegate = null;
        }
        
        /// <summary>
        /// Node, Item and Cancel are all passed through by ref. If the handler sets Cancel to true,
        /// the caller reads true after this method returns. With no handler, all three keep the
        /// values the caller passed in.
        /// </summary>
        public void AfterLabelEdit(ref cCTreeViewNode Node, ref string Item, ref bool Cancel) {
            if ((this.m_AfterLabelEditDelegate != null)) {
                this.m_AfterLabelEditDelegate(ref Node, ref Item, ref Cancel);
            }
        }
        
        /// <summary>
        /// Same forwarding as BeforeExpand and BeforeLabelEdit: a handler can veto the action by
        /// writing true into Cancel, and the caller sees that value once this returns.
        /// </summary>
        public void BeforeCollapse(ref cCTreeViewNode Node, ref bool Cancel) {
            if ((this.m_BeforeCollapseDelegate != null)) {
                this.m_BeforeCollapseDelegate(ref Node, ref Cancel);
            }
        }
        
        public void BeforeExpand(ref cCTreeViewNode Node, ref bool Cancel) {
            if ((this.m_BeforeExpandDelegate != null)) {
                this.m_BeforeExpandDelegate(ref Node, ref Cancel);
            }
        }
        
        public void BeforeLabelEdit(ref cCTreeViewNode Node, ref bool Cancel) {
            if ((this.m_BeforeLabelEditDelegate != null)) {
                this.m_BeforeLabelEditDelegate(ref Node, ref Cancel);
            }
        }
        
        /// <summary>
        /// Click, DblClick and SelectedNodeChanged carry no arguments, so the handler learns only
        /// that the event happened.
        /// </summary>
        public void Click() {
            if ((this.m_ClickDelegate != null)) {
                this.m_ClickDelegate();
            }
        }
        
        /// <summary>
        /// The node goes to the handler by ref, so a handler may replace the reference the caller
        /// holds. The same applies to Expand, nodeCheck and the NodeClick family.
        /// </summary>
        public void Collapse(ref cCTreeViewNode Node) {
            if ((this.m_CollapseDelegate != null)) {
                this.m_CollapseDelegate(ref Node);
            }
        }
        
        public void DblClick() {
            if ((this.m_DblClickDelegate != null)) {
                this.m_DblClickDelegate();
            }
        }
        
        public void Expand(ref cCTreeViewNode Node) {
            if ((this.m_ExpandDelegate != null)) {
                this.m_ExpandDelegate(ref Node);
            }
        }
        
        /// <summary>
        /// KeyCode and Shift are 16-bit values passed by ref. A handler that overwrites them
        /// changes what the caller sees after the call, and KeyUp behaves the same way.
        /// </summary>
        public void KeyDown(ref short KeyCode, ref short Shift) {
            if ((this.m_KeyDownDelegate != null)) {
                this.m_KeyDownDelegate(ref KeyCode, ref Shift);
            }
        }
        
        /// <summary>
        /// KeyAscii is a single short passed by ref, so a handler may store a different value for
        /// the caller to read back.
        /// </summary>
        public void KeyPress(ref short KeyAscii) {
            if ((this.m_KeyPressDelegate != null)) {
                this.m_KeyPressDelegate(ref KeyAscii);
            }
        }
        
        public void KeyUp(ref short KeyCode, ref short Shift) {
            if ((this.m_KeyUpDelegate != null)) {
                this.m_KeyUpDelegate(ref KeyCode, ref Shift);
            }
        }
        
        /// <summary>
        /// Button and Shift are shorts and x and y are floats, all passed by ref. MouseMove and
        /// MouseUp forward the identical four-argument set.
        /// </summary>
        public void MouseDown(ref short Button, ref short Shift, ref float x, ref float y) {
            if ((this.m_MouseDownDelegate != null)) {
                this.m_MouseDownDelegate(ref Button, ref Shift, ref x, ref y);
            }
        }
        
        public void MouseMove(ref short Button, ref short Shift, ref float x, ref float y) {
            if ((this.m_MouseMoveDelegate != null)) {
                this.m_MouseMoveDelegate(ref Button, ref Shift, ref x, ref y);
            }
        }
        
        public void MouseUp(ref short Button, ref short Shift, ref float x, ref float y) {
            if ((this.m_MouseUpDelegate != null)) {
                this.m_MouseUpDelegate(ref Button, ref Shift, ref x, ref y);
            }
        }
        
        public void nodeCheck(ref cCTreeViewNode Node) {
            if ((this.m_nodeCheckDelegate != null)) {
                this.m_nodeCheckDelegate(ref Node);
            }
        }
        
        public void NodeClick(ref cCTreeViewNode Node) {
            if ((this.m_NodeClickDelegate != null)) {
                this.m_NodeClickDelegate(ref Node);
            }
        }
        
        public void NodeDblClick(ref cCTreeViewNode Node) {
            if ((this.m_NodeDblClickDelegate != null)) {
                this.m_NodeDblClickDelegate(ref Node);
            }
        }
        
        public void NodeRightClick(ref cCTreeViewNode Node) {
            if ((this.m_NodeRightClickDelegate != null)) {
                this.m_NodeRightClickDelegate(ref Node);
            }
        }
        
        /// <summary>
        /// Effect is an int passed by ref, and any value the handler writes is returned to the
        /// caller.
        /// </summary>
        public void OLECompleteDrag(ref int Effect) {
            if ((this.m_OLECompleteDragDelegate != null)) {
                this.m_OLECompleteDragDelegate(ref Effect);
            }
        }
        
        /// <summary>
        /// Forwards six values by ref in a fixed order: Data, Effect, Button, Shift, x, y. A
        /// handler that changes Effect hands that new value back to the caller.
        /// </summary>
        public void OLEDragDrop(ref VBRUN.DataObject Data, ref int Effect, ref short Button, ref short Shift, ref float x, ref float y) {
            if ((this.m_OLEDragDropDelegate != null)) {
                this.m_OLEDragDropDelegate(ref Data, ref Effect, ref Button, ref Shift, ref x, ref y);
            }
        }
        
        /// <summary>
        /// Takes the same six arguments as OLEDragDrop plus State as a seventh, all forwarded by
        /// ref in that order.
        /// </summary>
        public void OLEDragOver(ref VBRUN.DataObject Data, ref int Effect, ref short Button, ref short Shift, ref float x, ref float y, ref short State) {
            if ((this.m_OLEDragOverDelegate != null)) {
                this.m_OLEDragOverDelegate(ref Data, ref Effect, ref Button, ref Shift, ref x, ref y, ref State);
            }
        }
        
        /// <summary>
        /// Both Effect and DefaultCursors come back to the caller with whatever the handler stored
        /// in them.
        /// </summary>
        public void OLEGiveFeedback(ref int Effect, ref bool DefaultCursors) {
            if ((this.m_OLEGiveFeedbackDelegate != null)) {
                this.m_OLEGiveFeedbackDelegate(ref Effect, ref DefaultCursors);
            }
        }
        
        /// <summary>
        /// AllowedEffects is passed by ref, so a handler can change the set of allowed effects the
        /// caller reads afterwards.
        /// </summary>
        public void OLEStartDrag(ref VBRUN.DataObject Data, ref int AllowedEffects) {
            if ((this.m_OLEStartDragDelegate != null)) {
                this.m_OLEStartDragDelegate(ref Data, ref AllowedEffects);
            }
        }
        
        /// <summary>
        /// Here only data and Node are by ref. internalDrag and dragEffect are passed by value, so
        /// changes the handler makes to them never reach the caller.
        /// </summary>
        public void DragDropRequest(ref VBRUN.DataObject data, ref cCTreeViewNode Node, bool internalDrag, int dragEffect) {
            if ((this.m_DragDropRequestDelegate != null)) {
                this.m_DragDropRequestDelegate(ref data, ref Node, internalDrag, dragEffect);
            }
        }
        
        /// <summary>
        /// The comparison result travels back only through retValue. With no handler set, retValue
        /// stays whatever the caller put in before the call, so the caller's initial value decides
        /// the outcome.
        /// </summary>
        public void CustomSort(ref cCTreeViewNode n1, ref cCTreeViewNode n2, ref cCTreeViewNode parent, ref melsaBex.ETreeViewSortResult retValue) {
            if ((this.m_CustomSortDelegate != null)) {
                this.m_CustomSortDelegate(ref n1, ref n2, ref parent, ref retValue);
            }
        }
        
        /// <summary>
        /// Last of the forwarders. Like Click it has no arguments, so a handler that needs the new
        /// selection must look it up itself.
        /// </summary>
        public void SelectedNodeChanged() {
            if ((this.m_SelectedNodeChangedDelegate != null)) {
                this.m_SelectedNodeChangedDelegate();
            }
        }
    }
}

/*
 * Declares the managed view of a COM type library: enums for a tree view's settings and results,
 * an interface reached only through IDispatch whose event-style methods are identified by DispId,
 * and delegate types that repeat the signatures of several of those methods for managed
 * subscribers. The enums and the interface carry fixed GUIDs so they keep the identities recorded
 * in the type library. The interface uses DispIds 1 through 26, so a call arriving by number
 * reaches the matching method. Most arguments are passed by reference with In and Out marshalling,
 * so whatever a handler writes into them is copied back to the caller when the call returns.
 */
namespace melsaBex
{
    /// <summary>
    /// The Guid attribute, used on every enum here, pins the type to the matching entry in the type
    /// library. Changing it, or renumbering members, breaks the match, because COM exchanges only
    /// the integer values and never the member names.
    /// </summary>
    [System.Runtime.InteropServices.Guid("6FD03995-9723-4F17-9382-D2B96162EEB1")]
    public enum ETreeViewBorderStyle
    {
        /// <summary>
        /// 0 and 1 are plain ordinals, not bits, so exactly one of them applies at a time.
        /// </summary>
        etvwNone = 0,
        etvwFixedSingle = 1,
    }

    /// <summary>
    /// Sort modes are sent as the integers 0 to 4, so a new mode must take an unused value rather
    /// than shift the existing ones.
    /// </summary>
    [System.Runtime.InteropServices.Guid("25BB7CF0-5C57-4D7B-BE94-E2F1635AB4D6")]
    public enum ETreeViewChildrenSortMode
    {
        etvwNoSort = 0,
        etvwAlphabetic = 1,
        etvwItemDataThenAlphabetic = 2,
        etvwTagThenAlphabetic = 3,
        /// <summary>
        /// Declaring this mode does not by itself sort anything; it is only the value 4 passed
        /// across COM.
        /// </summary>
        etvwCustomSortEvent = 4,
    }

    /// <summary>
    /// These are ordinals rather than flags: the value 0 cannot be tested as a bit, so compare with
    /// == instead of a bitwise AND.
    /// </summary>
    [System.Runtime.InteropServices.Guid("AC0CAAAA-6619-4A35-87DE-C5A10403CA04")]
    public enum ETreeViewDragInsertStyle
    {
        etvwInsertMark = 0,
        etvwDropHighlight = 1,
    }

    /// <summary>
    /// Each member is a distinct power of two, so every member has its own bit. For example,
    /// etvwHitTestItemIcon (2) and etvwHitTestItemText (4) share no bits, so a value can be tested
    /// against each with a bitwise AND. The enum has no Flags attribute, so ToString on a combined
    /// value such as 6 prints the number, not the member names. No member uses 128.
    /// </summary>
    [System.Runtime.InteropServices.Guid("C7CD22AE-A91D-4FDA-B1CF-EBFA6EEC1023")]
    public enum ETreeViewHitTestConstants
    {
        /// <summary>
        /// etvwHitTestAbove (256), etvwHitTestBelow (512), etvwHitTestRight (1024) and
        /// etvwHitTestLeft (2048) sit in higher bits than the item-part values 1 through 64. The
        /// members are declared out of numeric order, so use the names rather than any assumed
        /// sequence.
        /// </summary>
        etvwHitTestAbove = 256,
        etvwHitTestBelow = 512,
        etvwHitTestBelowLast = 1,
        etvwHitTestItemPlusMinus = 16,
        etvwHitTestItemIcon = 2,
        etvwHitTestItemIndent = 8,
        etvwHitTestItemText = 4,
        etvwHitTestItemRight = 32,
        etvwHitTestItemState = 64,
        etvwHitTestLeft = 2048,
        etvwHitTestRight = 1024,
    }

    /// <summary>
    /// The two line styles are exclusive ordinals, 0 and 1.
    /// </summary>
    [System.Runtime.InteropServices.Guid("55496F18-ACE8-43C7-B14C-486CBB5EDD28")]
    public enum ETreeViewLineStyleConstants
    {
        etvwRootLines = 0,
        etvwTreeLines = 1,
    }

    /// <summary>
    /// Relationship values 0 to 4 are ordinals, not flags. Their numbers are what COM sees, so the
    /// order must stay fixed.
    /// </summary>
    [System.Runtime.InteropServices.Guid("6A55829E-29EA-46F3-B0A5-D9C323049C83")]
    public enum ETreeViewRelationshipContants
    {
        etvwFirst = 0,
        etvwLast = 1,
        etvwNext = 2,
        etvwPrevious = 3,
        etvwChild = 4,
    }

    /// <summary>
    /// The values follow the usual negative, zero or positive comparison convention. Only -1, 0 and
    /// 1 are named, though. A result from something like string.Compare can be any negative or
    /// positive int, and casting it straight to this enum gives a legal C# value that matches no
    /// member. Map the sign to one of the three members first.
    /// </summary>
    [System.Runtime.InteropServices.Guid("556067C5-2F01-419E-8889-A26CFE2202FD")]
    public enum ETreeViewSortResult
    {
        /// <summary>
        /// CustomSort at DispId 25 passes a value of this type by reference, so the member a
        /// handler stores is what goes back.
        /// </summary>
        etvwItem1PreceedsItem2 = -1,
        etvwItem1EqualsItem2 = 0,
        etvwItem1FollowsItem2 = 1,
    }

    /// <summary>
    /// The values form three bits: 1 for the picture, 2 for the plus/minus, and 4 for the tree
    /// lines, with 0 meaning text only. For example, etvwPlusMinusPictureText is 2 + 1 = 3 and
    /// etvwTreelinesPlusMinusPictureText is 4 + 2 + 1 = 7. All eight combinations of the three bits
    /// have a member.
    /// </summary>
    [System.Runtime.InteropServices.Guid("D25D4BF8-C94D-493D-9678-EA9B77219904")]
    public enum ETreeViewStyleConstants
    {
        etvwTextOnly = 0,
        etvwPictureText = 1,
        etvwPlusMinusText = 2,
        etvwPlusMinusPictureText = 3,
        etvwTreelinesText = 4,
        /// <summary>
        /// Declaration order does not set the numbers: this member (4 + 2 = 6) appears before
        /// etvwTreelinesPictureText (4 + 1 = 5), and COM sees only the explicit values.
        /// </summary>
        etvwTreelinesPlusMinusText = 6,
        etvwTreelinesPictureText = 5,
        etvwTreelinesPlusMinusPictureText = 7,
    }

    /// <summary>
    /// ComImport marks the interface as defined by an existing COM type library, not by this
    /// assembly. InterfaceIsIDispatch means its methods are reached through IDispatch::Invoke by
    /// DispId, not by vtable slot. So the DispId on each method is what must match the library:
    /// reordering the methods has no effect, but changing a DispId, a parameter order or a
    /// parameter type breaks the binding. The TypeLibType flags carry the library's hidden,
    /// non-extensible and dispatchable attributes.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.Guid("FDBAB80E-4290-4574-8914-70423AF4926B")]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface __vbalColumnTreeView
    {
        /// <summary>
        /// PreserveSig and InternalCall appear on every method; the methods have no managed body.
        /// Here node is marshalled as a COM interface pointer and NewString as a BSTR, both by
        /// reference. If a handler replaces NewString or sets cancel, the change is sent back to
        /// the caller.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AfterLabelEdit([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode node, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string NewString, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool cancel);

        /// <summary>
        /// BeforeCollapse and BeforeExpand pass the node and cancel by reference. A handler's
        /// assignment to cancel is visible to the caller after the call returns.
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeforeCollapse([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode node, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool cancel);

        [System.Runtime.InteropServices.DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeforeExpand([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode node, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool cancel);

        /// <summary>
        /// BeforeLabelEdit has the same node-plus-cancel shape as BeforeCollapse and BeforeExpand,
        /// without the string that AfterLabelEdit carries.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void BeforeLabelEdit([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode node, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool cancel);

        /// <summary>
        /// Click has no arguments, so it does not identify a node. NodeClick at DispId 16 is the
        /// member that passes one.
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Click();

        /// <summary>
        /// Collapse, like Expand at DispId 8, passes only the node and has no cancel argument.
        /// </summary>
        [System.Runtime.InteropServices.DispId(6)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Collapse([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode node);

        [System.Runtime.InteropServices.DispId(7)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DblClick();

        [System.Runtime.InteropServices.DispId(8)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Expand([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode node);

        /// <summary>
        /// KeyCode and Shift are 16-bit integers passed by reference, so a handler may overwrite
        /// them and the new values return to the caller.
        /// </summary>
        [System.Runtime.InteropServices.DispId(9)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void KeyDown([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short KeyCode, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short Shift);

        /// <summary>
        /// KeyAscii is one 16-bit value passed by reference.
        /// </summary>
        [System.Runtime.InteropServices.DispId(10)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void KeyPress([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short KeyAscii);

        [System.Runtime.InteropServices.DispId(11)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void KeyUp([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short KeyCode, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short Shift);

        /// <summary>
        /// MouseDown, MouseMove and MouseUp share one shape: Button and Shift are 16-bit integers
        /// and x and y are single-precision floats, all by reference.
        /// </summary>
        [System.Runtime.InteropServices.DispId(12)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseDown([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short Button, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short Shift, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref float x, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref float y);

        [System.Runtime.InteropServices.DispId(13)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseMove([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short Button, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short Shift, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref float x, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref float y);

        [System.Runtime.InteropServices.DispId(14)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void MouseUp([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short Button, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short Shift, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref float x, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref float y);

        /// <summary>
        /// nodeCheck has the same single node argument as NodeClick, NodeDblClick and
        /// NodeRightClick.
        /// </summary>
        [System.Runtime.InteropServices.DispId(15)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void nodeCheck([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode node);

        [System.Runtime.InteropServices.DispId(16)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void NodeClick([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode node);

        [System.Runtime.InteropServices.DispId(17)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void NodeDblClick([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode node);

        [System.Runtime.InteropServices.DispId(18)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void NodeRightClick([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode node);

        /// <summary>
        /// Effect is a 32-bit integer passed by reference.
        /// </summary>
        [System.Runtime.InteropServices.DispId(19)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OLECompleteDrag([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref int Effect);

        /// <summary>
        /// OLEDragDrop passes a VBRUN.DataObject as an interface pointer, followed by Effect and
        /// the same Button, Shift, x and y arguments as the mouse methods.
        /// </summary>
        [System.Runtime.InteropServices.DispId(20)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OLEDragDrop([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref VBRUN.DataObject Data, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref int Effect, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short Button, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short Shift, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref float x, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref float y);

        /// <summary>
        /// OLEDragOver takes the OLEDragDrop arguments in the same order and adds a 16-bit State at
        /// the end.
        /// </summary>
        [System.Runtime.InteropServices.DispId(21)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OLEDragOver([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref VBRUN.DataObject Data, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref int Effect, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short Button, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short Shift, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref float x, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref float y, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref short State);

        /// <summary>
        /// DefaultCursors is a bool passed by reference, so a handler's assignment is returned
        /// along with Effect.
        /// </summary>
        [System.Runtime.InteropServices.DispId(22)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OLEGiveFeedback([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref int Effect, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref bool DefaultCursors);

        /// <summary>
        /// OLEStartDrag passes Data and AllowedEffects by reference, so either can be replaced by
        /// the handler.
        /// </summary>
        [System.Runtime.InteropServices.DispId(23)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void OLEStartDrag([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref VBRUN.DataObject Data, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref int AllowedEffects);

        /// <summary>
        /// Unlike every other parameter here, bAbove and hitTest are In only and passed by value,
        /// so a handler's changes to them are not returned; only Data and nodeOver flow both ways.
        /// hitTest is a plain int, so comparing it with ETreeViewHitTestConstants needs a cast.
        /// </summary>
        [System.Runtime.InteropServices.DispId(24)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DragDropRequest([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref VBRUN.DataObject Data, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode nodeOver, [System.Runtime.InteropServices.In()] bool bAbove, [System.Runtime.InteropServices.In()] int hitTest);

        /// <summary>
        /// node1 and node2 are the pair being compared and nodeParent is passed with them, all as
        /// interface pointers by reference. iCompareResult is typed as ETreeViewSortResult, so the
        /// result a handler writes goes back as -1, 0 or 1.
        /// </summary>
        [System.Runtime.InteropServices.DispId(25)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void CustomSort([System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode node1, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode node2, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out(), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode nodeParent, [System.Runtime.InteropServices.In(), System.Runtime.InteropServices.Out()] ref ETreeViewSortResult iCompareResult);

        /// <summary>
        /// SelectedNodeChanged has no arguments, so it does not pass the newly selected node. Its
        /// DispId, 26, is the highest in the interface.
        /// </summary>
        [System.Runtime.InteropServices.DispId(26)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SelectedNodeChanged();
    }

    /// <summary>
    /// ComVisible(false) keeps these delegate types out of any type library exported from this
    /// assembly. Each delegate repeats the parameter list and In and Out ref marshalling of the
    /// interface method whose name it contains. System.Int16 and System.Int32 are the same types as
    /// the short and int used in the interface.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __vbalColumnTreeView_ClickEventHandler();

    /// <summary>
    /// DblClick's delegate has no parameters, matching DispId 7.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __vbalColumnTreeView_DblClickEventHandler();

    /// <summary>
    /// KeyCode and Shift are by reference, as in the interface. When several handlers are attached
    /// to one multicast delegate, they share the same reference, so each handler sees the value
    /// left by the one before it.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __vbalColumnTreeView_KeyDownEventHandler([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 KeyCode, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 Shift);

    /// <summary>
    /// KeyAscii is passed by reference, so a handler can replace the key value before it goes back.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __vbalColumnTreeView_KeyPressEventHandler([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 KeyAscii);

    /// <summary>
    /// KeyUp's delegate has the same two ref Int16 parameters as KeyDown's.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __vbalColumnTreeView_KeyUpEventHandler([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 KeyCode, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 Shift);

    /// <summary>
    /// The three mouse delegates all use Int16 Button and Shift and float x and y, matching DispIds
    /// 12 to 14.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __vbalColumnTreeView_MouseDownEventHandler([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 Button, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 Shift, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref float x, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref float y);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __vbalColumnTreeView_MouseMoveEventHandler([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 Button, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 Shift, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref float x, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref float y);

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __vbalColumnTreeView_MouseUpEventHandler([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 Button, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 Shift, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref float x, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref float y);

    /// <summary>
    /// Effect is a ref Int32, matching OLECompleteDrag at DispId 19.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __vbalColumnTreeView_OLECompleteDragEventHandler([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int32 Effect);

    /// <summary>
    /// Data keeps its Interface marshalling in the delegate, so it crosses as a COM interface
    /// pointer just as in the interface method.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __vbalColumnTreeView_OLEDragDropEventHandler([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref VBRUN.DataObject Data, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int32 Effect, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 Button, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 Shift, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref float x, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref float y);

    /// <summary>
    /// State stays last, after the OLEDragDrop arguments, in the same position as in the interface
    /// at DispId 21.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __vbalColumnTreeView_OLEDragOverEventHandler([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref VBRUN.DataObject Data, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int32 Effect, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 Button, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 Shift, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref float x, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref float y, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 State);

    /// <summary>
    /// Effect and DefaultCursors are both by reference, so a handler can change the feedback values
    /// that are returned.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __vbalColumnTreeView_OLEGiveFeedbackEventHandler([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int32 Effect, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool DefaultCursors);

    /// <summary>
    /// SelectedNodeChanged's delegate has no parameters, like the Click and DblClick delegates.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __vbalColumnTreeView_SelectedNodeChangedEventHandler();
}

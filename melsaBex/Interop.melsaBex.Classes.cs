/*
 * Declares the managed view of a COM tree view with columns: interfaces for a node, a node
 * collection and the control, plus ComImport classes for the node, node collection, column
 * collection and control. No member has a managed body, and the runtime forwards each extern call
 * to the wrapped COM object, by vtable slot when bound early or by DispId when bound late. Nodes
 * come back as cCTreeViewNode from the collection's Add or from a node's insert and child methods,
 * and that value is passed back in as the relative for MoveNode, IsParentOf or another Add. The
 * node and the control each expose Font as three accessors, get, let and set, that share one
 * DispId.
 */
namespace melsaBex {
	/// <summary>
	/// Dual COM interface for a single node. Calls can go through the vtable, so the order of
	/// members here must follow the type library's order. Moving or inserting a member shifts every
	/// later slot and calls the wrong method.
	/// </summary>
	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("94A6E414-E35D-4DA2-AF46-6EE19F54F3D3"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface _cCTreeViewNode {
		/// <summary>
		/// The answer comes from the component as a bool. nodeCheck is passed by reference, In and
		/// Out, so it must be a variable rather than an expression, and after the call that
		/// variable holds whatever reference the callee left in it.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030031)]
		bool IsParentOf([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode nodeCheck);
		/// <summary>
		/// nodeRelative is the node the move is measured against, and eRelationship is the position
		/// relative to it. A caller that leaves eRelationship out gets etvwNext. Like IsParentOf,
		/// nodeRelative is a ref In and Out argument, so a node returned by a method call must be
		/// stored in a local before it can be passed here.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030032)]
		void MoveNode([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode nodeRelative, [System.Runtime.InteropServices.In] ETreeViewRelationshipContants eRelationship = ETreeViewRelationshipContants.etvwNext);
		/// <summary>
		/// Returns the new node as a cCTreeViewNode interface. Key and Text default to empty
		/// strings and both image arguments default to -1. Changing these defaults has no effect on
		/// callers that are already compiled until they are rebuilt. Key and Text are marshalled as
		/// BSTRs.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030033)]
		cCTreeViewNode InsertNodeBefore([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Key = "", [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text = "", [System.Runtime.InteropServices.In] int Image = -1, [System.Runtime.InteropServices.In] int SelectedImage = -1);
		/// <summary>
		/// The arguments and return type are the same as InsertNodeBefore's, and only the DispId,
		/// 0x60030034, differs. The component therefore takes the position from which method is
		/// called, not from any argument.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030034)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		cCTreeViewNode InsertNodeAfter([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Key = "", [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text = "", [System.Runtime.InteropServices.In] int Image = -1, [System.Runtime.InteropServices.In] int SelectedImage = -1);
		/// <summary>
		/// There is no relationship argument. The node the call is made on is the reference point,
		/// unlike _cCTreeViewNodes.Add, where the position comes from Relative and RelationShip.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030035)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		cCTreeViewNode AddChildNode([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Key = "", [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text = "", [System.Runtime.InteropServices.In] int Image = -1, [System.Runtime.InteropServices.In] int SelectedImage = -1);
		/// <summary>
		/// No arguments and no result. The signature is not PreserveSig, so a failing HRESULT from
		/// the component reaches managed code as an exception rather than as a return value.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030036)]
		void EnsureVisible();
		/// <summary>
		/// This is the getter of the node's Font property. It shares DispId 0x68030017 with
		/// let_Font and set_Font, and IDispatch tells the three apart by invoke kind (propget,
		/// propput, propputref), so all three must keep the same number.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(0x68030017)]
		stdole.IFont get_Font();
		/// <summary>
		/// The font is passed by reference, In and Out. The callee may write a different reference
		/// back, so the caller's variable can change after the call.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(0x68030017)]
		void let_Font([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref stdole.IFont p0);
		/// <summary>
		/// On a node, set takes stdole.StdFont while let takes stdole.IFont. The signature must
		/// stay as declared, or the vtable call passes the wrong interface pointer.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(0x68030017)]
		void set_Font([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref stdole.StdFont p0);
		/// <summary>
		/// Opens the edit that EndEdit later closes. Its DispId, 0x60030038, follows the Font
		/// property in the interface's order, so the vtable slot depends on the Font accessors
		/// staying where they are above it.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030038)]
		void StartEdit();
		/// <summary>
		/// When saveChanges is false, the edit is ended without keeping the text typed in the edit
		/// box.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030039)]
		void EndEdit([System.Runtime.InteropServices.In] bool saveChanges);
		/// <summary>
		/// Deletes the node the call is made on and takes no argument. _cCTreeViewNodes.Remove
		/// instead finds its target through a VARIANT index.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x6003003A)]
		void Delete();
		/// <summary>
		/// The mode selects how the children of this node are ordered.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x6003003B)]
		void Sort([System.Runtime.InteropServices.In] ETreeViewChildrenSortMode eMode);
	}

	/// <summary>
	/// Dual interface for a node collection. As with every ComImport interface, member order is
	/// part of the binary contract with the component.
	/// </summary>
	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("26AA5C84-BD70-4671-BA12-74456481600F"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
	public interface _cCTreeViewNodes {
		/// <summary>
		/// When Relative is omitted, IDispatchConstant makes the runtime pass a null dispatch
		/// reference. RelationShip then decides where the node goes, and it defaults to etvwChild.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030004)]
		cCTreeViewNode Add([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface), System.Runtime.CompilerServices.IDispatchConstant] cCTreeViewNode Relative, [System.Runtime.InteropServices.In] ETreeViewRelationshipContants RelationShip = ETreeViewRelationshipContants.etvwChild, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Key = "", [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text = "", [System.Runtime.InteropServices.In] int Image = -1, [System.Runtime.InteropServices.In] int SelectedImage = -1);
		/// <summary>
		/// Empties the collection in a single call with no index. Remove and Exists below work on
		/// one entry chosen by a VARIANT index.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030005)]
		void Clear();
		/// <summary>
		/// index is marshalled as a VARIANT and passed by reference. The component receives
		/// whatever type the caller boxes, and may write back into the caller's variable.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030006)]
		void Remove([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object index);
		/// <summary>
		/// Exists takes its index the same way as Remove, as a VARIANT passed by reference.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030007)]
		bool Exists([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object index);
	}

	/// <summary>
	/// Dual interface for the control itself. ComConversionLoss marks that some of the type library
	/// could not be expressed in these signatures, so the list of members covers less than the
	/// component offers.
	/// </summary>
	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("55180CD6-E54A-4953-9DA9-D250872C33F1"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable), System.Runtime.InteropServices.ComConversionLoss]
	public partial interface _vbalColumnTreeView {
		/// <summary>
		/// The control's Font uses DispId 0x68030057, not the node's 0x68030017. A DispId only has
		/// to be unique within one interface, so a number can repeat across interfaces, as Add's
		/// 0x60030004 does on the node and column collections.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(0x68030057)]
		stdole.IFont get_Font();
		/// <summary>
		/// This is the put accessor of the control's Font. The IFont reference is passed In and Out
		/// by reference, so the caller's variable may hold a different font object when the call
		/// returns.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(0x68030057)]
		void let_Font([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref stdole.IFont p0);
		/// <summary>
		/// On the node, set_Font takes stdole.StdFont, but this set accessor takes stdole.IFont,
		/// the same type as its let accessor. Code that sets fonts on both the node and the control
		/// cannot share one signature for the two calls.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(0x68030057)]
		void set_Font([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref stdole.IFont p0);
		/// <summary>
		/// The count comes from the component and is returned as a 32-bit int.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030067)]
		int GetVisibleCount();
		/// <summary>
		/// hitTest returns the node under the point. HitTestInfo, called with the same x and y,
		/// reports which part of the row was hit, as an ETreeViewHitTestConstants value.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030068)]
		cCTreeViewNode hitTest([System.Runtime.InteropServices.In] float x, [System.Runtime.InteropServices.In] float y);
		/// <summary>
		/// Returns an ETreeViewHitTestConstants value directly. It is a separate round trip from
		/// hitTest, so the two answers describe the same row only if the tree did not change
		/// between the calls.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030069)]
		ETreeViewHitTestConstants HitTestInfo([System.Runtime.InteropServices.In] float x, [System.Runtime.InteropServices.In] float y);
		/// <summary>
		/// No arguments and no result. It is the last member of this interface, so a member added
		/// after it in the type library belongs below it here to keep the slot order.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x6003006B)]
		void Refresh();
	}

	/// <summary>
	/// ClassInterfaceType.None means the class exposes no interface of its own. Every call goes
	/// through _cCTreeViewColumns or cCTreeViewColumns, and the DispIds must match those.
	/// </summary>
	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None), System.Runtime.InteropServices.Guid("14867AF7-C7EF-4F63-AF7E-9730300F6B43")]
	public class cCTreeViewColumnsClass : _cCTreeViewColumns, cCTreeViewColumns {
		/// <summary>
		/// Width defaults to 64 and Image to -1. Like every optional argument in this file, they
		/// are filled in at the call site.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030004)]
		public virtual extern cCTreeViewColumn Add([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Key = "", [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text = "", [System.Runtime.InteropServices.In] int Image = -1, [System.Runtime.InteropServices.In] int Width = 64);
		/// <summary>
		/// index is boxed into a VARIANT and passed by reference, so it must be an object variable,
		/// for example object i = 2; Remove(ref i);. After the call, i holds whatever the component
		/// wrote back.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030005)]
		public virtual extern void Remove([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object index);
		/// <summary>
		/// The column collection declares no Clear, so Remove and Exists sit at 0x60030005 and
		/// 0x60030006 here, one DispId lower than on the node collection. These numbers must not be
		/// copied from one class to the other.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030006)]
		public virtual extern bool Exists([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object index);
	}

	/// <summary>
	/// Every extern member carries the same DispId as the matching member of _cCTreeViewNode. A
	/// mismatch would send late-bound calls to a different method.
	/// </summary>
	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None), System.Runtime.InteropServices.Guid("95F10A43-3F62-4EC0-A026-03D174E6DA74")]
	public class cCTreeViewNodeClass : _cCTreeViewNode, cCTreeViewNode {
		/// <summary>
		/// A call through a cCTreeViewNodeClass reference reaches the same COM method as
		/// _cCTreeViewNode.IsParentOf. The extern member has no managed code, and the runtime
		/// forwards the call to the wrapped object.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030031)]
		public virtual extern bool IsParentOf([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode nodeCheck);
		/// <summary>
		/// The etvwNext default is declared again here. A caller typed as the class uses this
		/// default and a caller typed as the interface uses the interface's, so the two must be
		/// changed together or the two kinds of caller will behave differently.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030032)]
		public virtual extern void MoveNode([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref cCTreeViewNode nodeRelative, [System.Runtime.InteropServices.In] ETreeViewRelationshipContants eRelationship = ETreeViewRelationshipContants.etvwNext);
		/// <summary>
		/// Returns the new node. To pass it on to MoveNode or IsParentOf, store it in a local
		/// first, because those methods take ref arguments.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030033)]
		public virtual extern cCTreeViewNode InsertNodeBefore([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Key = "", [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text = "", [System.Runtime.InteropServices.In] int Image = -1, [System.Runtime.InteropServices.In] int SelectedImage = -1);
		/// <summary>
		/// Key, Text, Image and SelectedImage defaults repeat the interface's values, "", "", -1
		/// and -1. A change on one side only would give callers through the class and callers
		/// through the interface different arguments.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030034)]
		public virtual extern cCTreeViewNode InsertNodeAfter([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Key = "", [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text = "", [System.Runtime.InteropServices.In] int Image = -1, [System.Runtime.InteropServices.In] int SelectedImage = -1);
		/// <summary>
		/// Carries the same DispId, 0x60030035, as the interface member. Late-bound calls are
		/// matched to methods by that number, not by the name AddChildNode.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030035)]
		public virtual extern cCTreeViewNode AddChildNode([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Key = "", [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text = "", [System.Runtime.InteropServices.In] int Image = -1, [System.Runtime.InteropServices.In] int SelectedImage = -1);
		/// <summary>
		/// No arguments, no result. A failing HRESULT from the component surfaces as an exception
		/// here as well.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030036)]
		public virtual extern void EnsureVisible();
		/// <summary>
		/// The three Font accessors keep the interface's shared DispId, 0x68030017, and its mix of
		/// types: IFont for get and let, StdFont for set.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(0x68030017)]
		public virtual extern stdole.IFont get_Font();
		/// <summary>
		/// The IFont argument is a ref variable, so after the call the caller may hold the
		/// reference the component wrote back, not the one it passed.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(0x68030017)]
		public virtual extern void let_Font([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref stdole.IFont p0);
		/// <summary>
		/// A StdFont variable is required here, not an IFont, because this accessor matches the
		/// interface's set_Font signature.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(0x68030017)]
		public virtual extern void set_Font([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref stdole.StdFont p0);
		/// <summary>
		/// DispId 0x60030038 matches the interface's StartEdit. A late-bound call to this number
		/// reaches the same method whether it comes through the class or through the interface.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030038)]
		public virtual extern void StartEdit();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030039)]
		public virtual extern void EndEdit([System.Runtime.InteropServices.In] bool saveChanges);
		/// <summary>
		/// After Delete, the managed reference the caller holds still exists, and what further
		/// calls through it do is up to the component.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x6003003A)]
		public virtual extern void Delete();
		/// <summary>
		/// eMode is passed by value as an ETreeViewChildrenSortMode. _cCTreeViewNodes declares no
		/// Sort, so in this code ordering is requested through a node.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x6003003B)]
		public virtual extern void Sort([System.Runtime.InteropServices.In] ETreeViewChildrenSortMode eMode);
	}

	/// <summary>
	/// Same pattern for the node collection: the DispIds must match _cCTreeViewNodes, because calls
	/// go through that interface.
	/// </summary>
	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None), System.Runtime.InteropServices.Guid("8F09B786-5F0A-49BF-BBC2-DD86F0416843")]
	public class cCTreeViewNodesClass : _cCTreeViewNodes, cCTreeViewNodes {
		/// <summary>
		/// Relative is marked Optional but has no C# default, while every later parameter has one.
		/// To set only some later arguments, a caller can pass Relative positionally and name the
		/// rest, for example Add(null, Key: "a"), which leaves RelationShip at etvwChild.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030004)]
		public virtual extern cCTreeViewNode Add([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface), System.Runtime.CompilerServices.IDispatchConstant] cCTreeViewNode Relative, [System.Runtime.InteropServices.In] ETreeViewRelationshipContants RelationShip = ETreeViewRelationshipContants.etvwChild, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Key = "", [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text = "", [System.Runtime.InteropServices.In] int Image = -1, [System.Runtime.InteropServices.In] int SelectedImage = -1);
		/// <summary>
		/// Same DispId, 0x60030005, as the interface's Clear. On the column class that number
		/// belongs to Remove, which is why DispIds are read per interface.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030005)]
		public virtual extern void Clear();
		/// <summary>
		/// index must be an object variable, because it is passed by reference as a VARIANT. Its
		/// contents after the call are whatever the component left there.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030006)]
		public virtual extern void Remove([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object index);
		/// <summary>
		/// Returns bool for the same kind of VARIANT index that Remove takes. Calling Exists and
		/// then Remove makes two separate calls to the component.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030007)]
		public virtual extern bool Exists([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object index);
	}

	/// <summary>
	/// Coclass of the ActiveX control. FControl means an instance has to be hosted as a control.
	/// ComSourceInterfaces names the event interface __vbalColumnTreeView in a list that ends in a
	/// double null, and events reach .NET handlers only through that interface.
	/// </summary>
	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None), System.Runtime.InteropServices.Guid("D51F1EEB-CCBE-452F-9944-285D081BD883"), System.Runtime.InteropServices.ComSourceInterfaces("melsaBex.__vbalColumnTreeView\0\0"), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
	public partial class vbalColumnTreeViewClass : _vbalColumnTreeView, vbalColumnTreeView, __vbalColumnTreeView_Event, SSubTimer6._ISubclass {
		/// <summary>
		/// The control class repeats the interface's Font accessors, with IFont for get, let and
		/// set. This matches _vbalColumnTreeView, not the node's StdFont setter.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(0x68030057)]
		public virtual extern stdole.IFont get_Font();
		/// <summary>
		/// The put accessor with DispId 0x68030057. The IFont argument is In and Out by reference,
		/// so the caller's variable may change.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(0x68030057)]
		public virtual extern void let_Font([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref stdole.IFont p0);
		/// <summary>
		/// Unlike cCTreeViewNodeClass.set_Font, this takes an IFont variable. Passing a StdFont
		/// variable here does not compile, because a ref argument must match the declared type
		/// exactly.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName, System.Runtime.InteropServices.DispId(0x68030057)]
		public virtual extern void set_Font([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref stdole.IFont p0);
		/// <summary>
		/// Returns the component's count as an int, with no arguments. The value is read fresh on
		/// every call and is not cached on the managed side.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030067)]
		public virtual extern int GetVisibleCount();
		/// <summary>
		/// Returns the node at x and y as a cCTreeViewNode, which can be passed straight to node
		/// methods once it is held in a variable. What comes back for a point over no node is
		/// decided by the component.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030068)]
		public virtual extern cCTreeViewNode hitTest([System.Runtime.InteropServices.In] float x, [System.Runtime.InteropServices.In] float y);
		/// <summary>
		/// Takes the same float coordinates as hitTest. Both calls need the same x and y for their
		/// results to describe one point.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x60030069)]
		public virtual extern ETreeViewHitTestConstants HitTestInfo([System.Runtime.InteropServices.In] float x, [System.Runtime.InteropServices.In] float y);
		/// <summary>
		/// Shares DispId 0x6003006B with the interface's Refresh, so late-bound and early-bound
		/// calls reach the same method.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispId(0x6003006B)]
		public virtual extern void Refresh();
		/// <summary>
		/// These _ISubclass members carry no DispId. They are reached through that interface's
		/// vtable, so their order and signatures must match SSubTimer6's definition.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
		public virtual extern SSubTimer6.EMsgResponse get_MsgResponse();
		/// <summary>
		/// Together with get_MsgResponse, this forms the MsgResponse property of
		/// SSubTimer6._ISubclass. The value is an SSubTimer6.EMsgResponse passed by value, and the
		/// two accessors must stay next to each other in this order.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.CompilerServices.SpecialName]
		public virtual extern void set_MsgResponse([System.Runtime.InteropServices.In] SSubTimer6.EMsgResponse MsgResponse);
		/// <summary>
		/// hwnd, iMsg, wParam and lParam are passed as 32-bit integers exactly as declared. The
		/// return value goes back to the subclassing code as the result for the message.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern int WindowProc([System.Runtime.InteropServices.In] int hwnd, [System.Runtime.InteropServices.In] int iMsg, [System.Runtime.InteropServices.In] int wParam, [System.Runtime.InteropServices.In] int lParam);
	}
}

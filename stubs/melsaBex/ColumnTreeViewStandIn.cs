// Stands in for the COM column tree-view control (coclass vbalColumnTreeView, {D51F1EEB-CCBE-452F-9944-285D081BD883})
// and its node, node-collection and column-collection objects, which can't be created here (no COM).
// A managed object implementing melsaBex's interop interfaces: it keeps the nodes and columns it is given,
// and raises the control's events (__vbalColumnTreeView) to the sinks connected through
// IConnectionPointContainer/IConnectionPoint, as the control does for user actions (Click, DblClick,
// KeyPress, DragNode) and for node calls (StartEdit/EndEdit, EnsureVisible, Sort).
using System;
using System.Collections.Generic;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace melsaBex.StandIn
{
    public class ColumnTreeView : vbalColumnTreeView, IConnectionPointContainer, IConnectionPoint
    {
        const int CONNECT_E_NOCONNECTION = unchecked((int)0x80040200), CONNECT_E_CANNOTCONNECT = unchecked((int)0x80040202);
        readonly Dictionary<int, __vbalColumnTreeView> sinks = new Dictionary<int, __vbalColumnTreeView>();
        int lastCookie;
        internal readonly Node Root;
        readonly NodeList nodes;
        readonly ColumnList columns = new ColumnList();
        stdole.IFont font;

        public ColumnTreeView() { Root = new Node(this, "", "") { Expanded = true }; nodes = new NodeList(this); }

        /// <summary>How many sinks are connected now.</summary>
        public int Connections => sinks.Count;

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            if (riid != typeof(__vbalColumnTreeView).GUID) throw new COMException("No connection point for " + riid, CONNECT_E_NOCONNECTION);
            ppCP = (IConnectionPoint)ComIdentity.Wrap(this);
        }
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) => throw new NotImplementedException();
        public void GetConnectionInterface(out Guid pIID) => pIID = typeof(__vbalColumnTreeView).GUID;
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) => ppCPC = this;
        public void Advise(object pUnkSink, out int pdwCookie)
        {
            if (!(pUnkSink is __vbalColumnTreeView sink)) throw new COMException("The sink lacks __vbalColumnTreeView", CONNECT_E_CANNOTCONNECT);
            sinks.Add(pdwCookie = ++lastCookie, sink);
        }
        public void Unadvise(int dwCookie) { if (!sinks.Remove(dwCookie)) throw new COMException("No connection " + dwCookie, CONNECT_E_NOCONNECTION); }
        public void EnumConnections(out IEnumConnections ppEnum) => throw new NotImplementedException();

        /// <summary>
        /// Raises the event with this DispId on every sink, as IDispatch::Invoke would; by-ref arguments come back in args.
        /// </summary>
        internal object[] Fire(int dispId, params object[] args)
        {
            MethodInfo m = Array.Find(typeof(__vbalColumnTreeView).GetMethods(), x => x.GetCustomAttribute<DispIdAttribute>().Value == dispId);
            foreach (__vbalColumnTreeView sink in new List<__vbalColumnTreeView>(sinks.Values)) m.Invoke(sink, args);
            return args;
        }

        // User actions: what the control raises when a node is clicked, double-clicked, a key pressed or a node dragged.
        public void Click(Node node, short button = 1)
        {
            float y = Row(node) * ItemHeight;
            Fire(12, button, (short)0, 0f, y);
            Fire(button == 2 ? 18 : 16, node);
            if (SelectedItem != node) { SelectedItem = node; Fire(26); }
            Fire(14, button, (short)0, 0f, y);
            Fire(5);
        }
        public void DblClick(Node node)
        {
            Fire(17, node);
            Fire(7);
            node.Toggle(!node.Expanded);
        }
        public void KeyPress(short keyCode)
        {
            object[] down = Fire(9, keyCode, (short)0);
            if ((short)down[0] == 0) return;
            Fire(10, (short)down[0]);
            Fire(11, (short)down[0], (short)0);
            if ((short)down[0] == 32 && CheckBoxes && SelectedItem is Node n) { n.Checked = !n.Checked; Fire(15, n); }
        }
        /// <summary>Drags from onto over (below it if below): the OLE drag events, DragDropRequest, then the move if an effect is left.</summary>
        public void DragNode(Node from, Node over, bool below = false)
        {
            object[] start = Fire(23, new Data { Node = from }, 3);
            var data = (VBRUN.DataObject)start[0];
            float y = Row(over) * ItemHeight + (below ? ItemHeight - 1 : 0);
            object[] dragOver = Fire(21, data, (int)start[1], (short)1, (short)0, 0f, y, (short)2);
            object[] feedback = Fire(22, dragOver[1], true);
            DragInsertNode = over; DragInsertAbove = !below;
            object[] drop = Fire(20, data, feedback[0], (short)1, (short)0, 0f, y);
            object[] request = Fire(24, data, over, !below, (int)HitTestInfo(0f, y));
            object[] complete = Fire(19, drop[1]);
            if ((int)complete[0] != 0 && get_NodeFromDragData(ref data) is Node moved && request[1] is cCTreeViewNode target && moved != target)
                moved.MoveNode(ref target, below ? ETreeViewRelationshipContants.etvwNext : ETreeViewRelationshipContants.etvwPrevious);
            DragInsertNode = null;
        }

        /// <summary>The node's line among the visible ones, or -1.</summary>
        int Row(Node node) { int i = 0; foreach (Node n in Root.Visible()) { if (n == node) return i; i++; } return -1; }
        internal void Unlist(Node node) { nodes.All.Remove(node); foreach (Node c in node.Children.ToArray()) Unlist(c); }
        internal void Forget(Node node) { if (SelectedItem is Node s && (s == node || node.IsAbove(s))) SelectedItem = null; }

        public bool GridLines { get; set; }
        public ETreeViewDragInsertStyle DragStyle { get; set; }
        public uint BackColor { get; set; } = 0x80000005;
        public uint SelectedBackColor { get; set; } = 0x8000000D;
        public uint SelectedForeColor { get; set; } = 0x8000000E;
        public uint SelectedNoFocusBackColor { get; set; } = 0x8000000F;
        public uint SelectedNoFocusForeColor { get; set; } = 0x80000012;
        public uint SelectedMouseOverBackColor { get; set; } = 0x8000000D;
        public uint SelectedMouseOverForeColor { get; set; } = 0x8000000E;
        public uint MouseOverBackColor { get; set; } = 0x80000005;
        public uint MouseOverForeColor { get; set; } = 0x8000000D;
        public ETreeViewBorderStyle BorderStyle { get; set; } = ETreeViewBorderStyle.etvwFixedSingle;
        public bool CheckBoxes { get; set; }
        public bool DragAutoExpand { get; set; }
        public bool Enabled { get; set; } = true;
        public uint ForeColor { get; set; } = 0x80000008;
        public bool FullRowSelect { get; set; }
        public bool HideSelection { get; set; } = true;
        /// <summary>
        /// Both window handles are always 0 here, whereas the real control returns the handles of
        /// its windows.
        /// </summary>
        public int hwnd => 0;
        public int hWndTreeView => 0;
        public int Indentation { get; set; } = 285;
        public int ItemHeight { get; set; } = 240;
        public bool LabelEdit { get; set; } = true;
        public uint LineColor { get; set; } = 0x80000010;
        public ETreeViewLineStyleConstants LineStyle { get; set; }
        public cCTreeViewNode DragInsertNode { get; private set; }
        public bool DragInsertAbove { get; private set; }
        public cCTreeViewNodes Nodes => nodes;
        public cCTreeViewColumns Columns => columns;
        public VBRUN.OLEDragConstants OLEDragMode { get; set; }
        public VBRUN.OLEDropConstants OLEDropMode { get; set; }
        public VBRUN.ScaleModeConstants ScaleMode { get; set; } = VBRUN.ScaleModeConstants.vbTwips;
        public float ScaleWidth { get; set; } = 4800;
        public float ScaleHeight { get; set; } = 3600;
        public string PathSeparator { get; set; } = "\\";
        public bool Scroll { get; set; } = true;
        public cCTreeViewNode SelectedItem { get; private set; }
        public bool SingleSel { get; set; }
        public bool Sorted { get; set; }
        public ETreeViewStyleConstants Style { get; set; } = ETreeViewStyleConstants.etvwTreelinesPlusMinusPictureText;
        public string Tag { get; set; } = "";
        public uint TooltipBackColor { get; set; } = 0x80000018;
        public uint TooltipForeColor { get; set; } = 0x80000017;
        public int NodeCount => nodes.All.Count;
        public cCTreeViewNode get_NodeFromDragData(ref VBRUN.DataObject data) => (data as Data)?.Node;
        /// <summary>
        /// The font stays null until let_Font or set_Font is called, unlike the real control, which
        /// starts out with a font of its own.
        /// </summary>
        public stdole.IFont get_Font() => font;
        public void let_Font(ref stdole.IFont p0) => font = p0;
        public void set_Font(ref stdole.IFont p0) => font = p0;
        /// <summary>
        /// ScaleHeight is a plain settable value here, not the height of a window, so the defaults
        /// give 3600 / 240 = 15 rows however the form is laid out; the real control counts the rows
        /// that fit in its window.
        /// </summary>
        public int GetVisibleCount() => (int)(ScaleHeight / ItemHeight);
        public cCTreeViewNode hitTest(float x, float y)
        {
            int row = (int)Math.Floor(y / ItemHeight), i = 0;
            if (row >= 0) foreach (Node n in Root.Visible()) if (i++ == row) return n;
            return null;
        }
        public ETreeViewHitTestConstants HitTestInfo(float x, float y) =>
            y < 0 ? ETreeViewHitTestConstants.etvwHitTestAbove : y >= ScaleHeight ? ETreeViewHitTestConstants.etvwHitTestBelow
            : hitTest(x, y) == null ? ETreeViewHitTestConstants.etvwHitTestBelowLast : ETreeViewHitTestConstants.etvwHitTestItemText;
        /// <summary>
        /// Refresh does nothing because there is no window to repaint; the real control redraws
        /// itself.
        /// </summary>
        public void Refresh() { }

        /// <summary>The drag data: which node is being dragged.</summary>
        class Data : VBRUN.DataObject { public Node Node; }

        /// <summary>
        /// The event provider lets go of the connection point with Marshal.ReleaseComObject, which takes only a COM
        /// object: so the point is handed out as a runtime-callable wrapper over an IUnknown of its own whose
        /// QueryInterface answers from the control's COM-callable wrapper.
        /// </summary>
        static class ComIdentity
        {
            delegate int QueryInterfaceFn(IntPtr self, ref Guid iid, out IntPtr ppv);
            delegate int RefCountFn(IntPtr self);
            static readonly Guid IID_IUnknown = new Guid("00000000-0000-0000-C000-000000000046");
            static readonly QueryInterfaceFn queryInterface = QueryInterface;
            static readonly RefCountFn refCount = self => 1;
            static readonly Dictionary<IntPtr, IntPtr> inner = new Dictionary<IntPtr, IntPtr>();
            static readonly IntPtr vtable = MakeVtable();

            static IntPtr MakeVtable()
            {
                IntPtr v = Marshal.AllocHGlobal(3 * IntPtr.Size);
                Marshal.WriteIntPtr(v, 0, Marshal.GetFunctionPointerForDelegate(queryInterface));
                Marshal.WriteIntPtr(v, IntPtr.Size, Marshal.GetFunctionPointerForDelegate(refCount));
                Marshal.WriteIntPtr(v, 2 * IntPtr.Size, Marshal.GetFunctionPointerForDelegate(refCount));
                return v;
            }
            static int QueryInterface(IntPtr self, ref Guid iid, out IntPtr ppv)
            {
                if (iid == IID_IUnknown) { ppv = self; return 0; }
                lock (inner) return Marshal.QueryInterface(inner[self], ref iid, out ppv);
            }
            public static object Wrap(object o)
            {
                IntPtr unknown = Marshal.AllocHGlobal(IntPtr.Size);
                Marshal.WriteIntPtr(unknown, vtable);
                lock (inner) inner[unknown] = Marshal.GetIUnknownForObject(o);
                return Marshal.GetObjectForIUnknown(unknown);
            }
        }
    }

    public class Node : cCTreeViewNode
    {
        readonly ColumnTreeView control;
        internal Node Parent;
        internal readonly List<Node> Children = new List<Node>();
        stdole.IFont font;
        bool editing;
        public string Key { get; }
        public string Text { get; set; }
        /// <summary>What is typed in the label's edit box between StartEdit and EndEdit.</summary>
        public string EditText { get; set; }
        public bool Expanded { get; internal set; }
        public bool Checked { get; internal set; }
        public IReadOnlyList<Node> Nodes => Children;

        internal Node(ColumnTreeView control, string key, string text) { this.control = control; Key = key; Text = text; }

        internal IEnumerable<Node> Visible()
        {
            foreach (Node c in Children) { yield return c; if (c.Expanded) foreach (Node d in c.Visible()) yield return d; }
        }
        internal bool IsAbove(Node n) { for (Node p = n.Parent; p != null; p = p.Parent) if (p == this) return true; return false; }
        internal void Toggle(bool expand)
        {
            if (Expanded == expand || Children.Count == 0) return;
            object[] before = control.Fire(expand ? 3 : 2, this, false);
            if ((bool)before[1]) return;
            Expanded = expand;
            control.Fire(expand ? 8 : 6, this);
        }
        internal void Place(Node relative, ETreeViewRelationshipContants where)
        {
            Node parent = where == ETreeViewRelationshipContants.etvwChild ? relative : relative.Parent;
            int i = where == ETreeViewRelationshipContants.etvwFirst ? 0 : where == ETreeViewRelationshipContants.etvwNext ? parent.Children.IndexOf(relative) + 1
                : where == ETreeViewRelationshipContants.etvwPrevious ? parent.Children.IndexOf(relative) : parent.Children.Count;
            Parent = parent;
            parent.Children.Insert(i, this);
        }

        public bool IsParentOf(ref cCTreeViewNode nodeCheck) => nodeCheck is Node n && n.Parent == this;
        public void MoveNode(ref cCTreeViewNode nodeRelative, ETreeViewRelationshipContants eRelationship = ETreeViewRelationshipContants.etvwNext)
        {
            var relative = (Node)nodeRelative;
            if (relative == this || IsAbove(relative)) throw new COMException("A node can't be moved under itself");
            Parent.Children.Remove(this);
            Place(relative, eRelationship);
        }
        /// <summary>
        /// Image and SelectedImage are ignored by all three insert methods and by NodeList.Add, so
        /// a node never has an icon, whereas the real control shows them as the node's pictures.
        /// </summary>
        public cCTreeViewNode InsertNodeBefore(string Key = "", string Text = "", int Image = -1, int SelectedImage = -1) => control.Nodes.Add(this, ETreeViewRelationshipContants.etvwPrevious, Key, Text);
        public cCTreeViewNode InsertNodeAfter(string Key = "", string Text = "", int Image = -1, int SelectedImage = -1) => control.Nodes.Add(this, ETreeViewRelationshipContants.etvwNext, Key, Text);
        public cCTreeViewNode AddChildNode(string Key = "", string Text = "", int Image = -1, int SelectedImage = -1) => control.Nodes.Add(this, ETreeViewRelationshipContants.etvwChild, Key, Text);
        /// <summary>Expands every collapsed node above this one, raising BeforeExpand and Expand for each.</summary>
        public void EnsureVisible() { if (Parent != control.Root) { Parent.EnsureVisible(); Parent.Toggle(true); } }
        public stdole.IFont get_Font() => font;
        public void let_Font(ref stdole.IFont p0) => font = p0;
        public void set_Font(ref stdole.StdFont p0) => font = (stdole.IFont)p0;
        public void StartEdit()
        {
            if (!control.LabelEdit || editing) return;
            object[] before = control.Fire(4, this, false);
            if ((bool)before[1]) return;
            editing = true;
            EditText = Text;
        }
        /// <summary>With saveChanges, AfterLabelEdit gets the typed text; the text it hands back becomes the label unless it cancels.</summary>
        public void EndEdit(bool saveChanges)
        {
            if (!editing) return;
            editing = false;
            if (!saveChanges) return;
            object[] after = control.Fire(1, this, EditText, false);
            if (!(bool)after[2]) Text = (string)after[1];
        }
        public void Delete() { control.Forget(this); Parent.Children.Remove(this); control.Unlist(this); }
        /// <summary>Orders the children; etvwCustomSortEvent asks CustomSort for each comparison.</summary>
        public void Sort(ETreeViewChildrenSortMode eMode)
        {
            Comparison<Node> compare;
            switch (eMode)
            {
                case ETreeViewChildrenSortMode.etvwNoSort: return;
                case ETreeViewChildrenSortMode.etvwCustomSortEvent:
                    compare = (a, b) => (int)control.Fire(25, a, b, this, ETreeViewSortResult.etvwItem1EqualsItem2)[3];
                    break;
                default: compare = (a, b) => string.Compare(a.Text, b.Text, StringComparison.CurrentCultureIgnoreCase); break;
            }
            Node[] sorted = Children.ToArray();
            Array.Sort(sorted, compare);
            Children.Clear();
            Children.AddRange(sorted);
        }
        public override string ToString() => Text;
    }

    class NodeList : cCTreeViewNodes
    {
        readonly ColumnTreeView control;
        internal readonly List<Node> All = new List<Node>();
        internal NodeList(ColumnTreeView control) { this.control = control; }

        /// <summary>Without Relative the node goes at the top level.</summary>
        public cCTreeViewNode Add(cCTreeViewNode Relative = null, ETreeViewRelationshipContants RelationShip = ETreeViewRelationshipContants.etvwChild, string Key = "", string Text = "", int Image = -1, int SelectedImage = -1)
        {
            if (Key != "" && All.Exists(n => n.Key == Key)) throw new COMException("Key is not unique in collection: " + Key);
            var node = new Node(control, Key, Text);
            if (Relative == null) node.Place(control.Root, ETreeViewRelationshipContants.etvwChild);
            else node.Place((Node)Relative, RelationShip);
            All.Add(node);
            return node;
        }
        public void Clear() { foreach (Node n in control.Root.Children.ToArray()) n.Delete(); }
        public void Remove(ref object index) => (Find(index) ?? throw new COMException("No node " + index)).Delete();
        public bool Exists(ref object index) => Find(index) != null;
        /// <summary>By key, or by 1-based position in the order of adding.</summary>
        Node Find(object index) => index is string key ? All.Find(n => n.Key == key) : Convert.ToInt32(index) is int i && i >= 1 && i <= All.Count ? All[i - 1] : null;
    }

    public class Column : cCTreeViewColumn
    {
        public string Key, Text;
        public int Image, Width;
        public override string ToString() => Text;
    }

    class ColumnList : cCTreeViewColumns
    {
        internal readonly List<Column> All = new List<Column>();
        public cCTreeViewColumn Add(string Key = "", string Text = "", int Image = -1, int Width = 64)
        {
            if (Key != "" && All.Exists(c => c.Key == Key)) throw new COMException("Key is not unique in collection: " + Key);
            var column = new Column { Key = Key, Text = Text, Image = Image, Width = Width };
            All.Add(column);
            return column;
        }
        public void Remove(ref object index) => All.Remove(Find(index) ?? throw new COMException("No column " + index));
        public bool Exists(ref object index) => Find(index) != null;
        Column Find(object index) => index is string key ? All.Find(c => c.Key == key) : Convert.ToInt32(index) is int i && i >= 1 && i <= All.Count ? All[i - 1] : null;
    }
}

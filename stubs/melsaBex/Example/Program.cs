// Example: drives the column tree-view libraries, melsaBex (its event provider) and AxmelsaBex (its event
// multicaster), against the stand-in control in ../ColumnTreeViewStandIn.cs, and prints the events it receives.
using System;
using System.Runtime.InteropServices.ComTypes;
using System.Runtime.Serialization;
using AxmelsaBex;
using melsaBex;
using melsaBex.StandIn;

static class Program
{
    static void Main()
    {
        var control = new ColumnTreeView();

        // melsaBex: each handler added advises a sink helper on the control's connection point.
        var events = new __vbalColumnTreeView_EventProvider(control);
        events.BeforeExpand += (ref cCTreeViewNode node, ref bool cancel) => Console.WriteLine($"provider  BeforeExpand {node}");
        events.Expand += (ref cCTreeViewNode node) => Console.WriteLine($"provider  Expand {node}");
        events.CustomSort += (ref cCTreeViewNode n1, ref cCTreeViewNode n2, ref cCTreeViewNode parent, ref ETreeViewSortResult result) =>
            result = (ETreeViewSortResult)Math.Sign(string.CompareOrdinal(n2.ToString(), n1.ToString()));
        events.AfterLabelEdit += (ref cCTreeViewNode node, ref string text, ref bool cancel) =>
        { Console.WriteLine($"provider  AfterLabelEdit {node} -> {text}"); text = text.ToUpperInvariant(); };
        Console.WriteLine($"connections after 4 handlers: {control.Connections}");

        // AxmelsaBex: AxvbalColumnTreeView is an AxHost, and AxHost can't create the ActiveX control under Mono.
        // The wrapper object is taken without AxHost's constructor; its multicaster is connected as CreateSink does.
        var ax = (AxvbalColumnTreeView)FormatterServices.GetUninitializedObject(typeof(AxvbalColumnTreeView));
        // The wrapper never ran AxHost's constructor, unlike one made with new, so its finalizer
        // is suppressed; otherwise Component's finalizer would later call Dispose on a control
        // whose state was never set up.
        GC.SuppressFinalize(ax);
        ax.NodeClick += (s, e) => Console.WriteLine($"ax        NodeClick {e.node}");
        ax.SelectedNodeChanged += (s, e) => Console.WriteLine("ax        SelectedNodeChanged");
        ax.MouseDownEvent += (s, e) => Console.WriteLine($"ax        MouseDown button={e.button} x={e.x} y={e.y}");
        ax.KeyDownEvent += (s, e) => Console.WriteLine($"ax        KeyDown {e.keyCode}");
        ax.nodeCheck += (s, e) => Console.WriteLine($"ax        nodeCheck {e.node} checked={((Node)e.node).Checked}");
        ax.OLEStartDrag += (s, e) => Console.WriteLine($"ax        OLEStartDrag allowedEffects={e.allowedEffects}");
        ax.DragDropRequest += (s, e) => Console.WriteLine($"ax        DragDropRequest over={e.nodeOver} above={e.bAbove} hitTest={(ETreeViewHitTestConstants)e.hitTest}");
        ax.OLECompleteDrag += (s, e) => Console.WriteLine($"ax        OLECompleteDrag effect={e.effect}");
        ax.BeforeCollapse += (s, e) => Console.WriteLine($"ax        BeforeCollapse {e.node}");
        ax.Collapse += (s, e) => Console.WriteLine($"ax        Collapse {e.node}");
        Guid iid = typeof(__vbalColumnTreeView).GUID;
        control.FindConnectionPoint(ref iid, out IConnectionPoint point);
        point.Advise(new AxvbalColumnTreeViewEventMulticaster(ax), out int cookie);
        Console.WriteLine($"connections with the multicaster: {control.Connections}");

        cCTreeViewColumn name = control.Columns.Add("name", "Name", -1, 2400), freq = control.Columns.Add("freq", "Frequency", -1, 1200);
        cCTreeViewNode systems = control.Nodes.Add(null, ETreeViewRelationshipContants.etvwChild, "sys", "Systems");
        cCTreeViewNode bravo = systems.AddChildNode("b", "Bravo"), alpha = systems.AddChildNode("a", "Alpha"), charlie = systems.AddChildNode("c", "Charlie");
        Console.WriteLine($"{control.NodeCount} nodes, columns {name}, {freq}");

        charlie.EnsureVisible();
        systems.Sort(ETreeViewChildrenSortMode.etvwCustomSortEvent);
        Console.WriteLine("custom sort: " + string.Join(", ", ((Node)systems).Nodes));
        control.Click((Node)alpha);
        alpha.StartEdit();
        ((Node)alpha).EditText = "Alpha one";
        alpha.EndEdit(true);
        Console.WriteLine($"label now: {alpha}");
        control.CheckBoxes = true;
        control.KeyPress(32);
        control.DragNode((Node)alpha, (Node)charlie);
        Console.WriteLine("after drag: " + string.Join(", ", ((Node)systems).Nodes));
        control.DblClick((Node)systems);

        point.Unadvise(cookie);
        events.Dispose();
        Console.WriteLine($"connections at the end: {control.Connections}");
    }
}

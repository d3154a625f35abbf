/*
 * Tests how a column tree control's events reach .NET code, through two layers: an event provider
 * that advises one sink per handler, and a multicaster that turns connection-point callbacks into
 * events on the ActiveX wrapper. Each test drives the control with simulated clicks, key presses,
 * label edits and drags. It then checks the order and arguments of the logged handler calls and
 * the node state left afterwards. The tests also check that values a handler writes back through
 * by-ref arguments change what the control does.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices.ComTypes;
using System.Runtime.Serialization;
using AxmelsaBex;
using melsaBex;
using melsaBex.StandIn;
using Xunit;

namespace melsaBex.Tests
{
    public class EventProviderTests
    {
        /// <summary>
        /// xUnit builds a new test class instance for each fact, so every test starts with a fresh
        /// control and zero connections.
        /// </summary>
        readonly ColumnTreeView control = new ColumnTreeView();

        [Fact]
        public void HandlersAdviseAndUnadviseOneSinkEach()
        {
            var events = new __vbalColumnTreeView_EventProvider(control);
            __vbalColumnTreeView_ClickEventHandler click = () => { };
            __vbalColumnTreeView_DblClickEventHandler dbl = () => { };
            // Removing a handler that was never added changes nothing, as the count of 2 after the
            // two adds shows.
            events.Click -= click;
            events.Click += click;
            events.DblClick += dbl;
            Assert.Equal(2, control.Connections);
            // dbl.Invoke makes a new delegate that matches no added handler, so only the next line
            // drops a connection.
            events.Click -= dbl.Invoke;
            events.Click -= click;
            Assert.Equal(1, control.Connections);
            events.DblClick -= dbl;
            Assert.Equal(0, control.Connections);
            // The same delegate added twice advises two separate sinks.
            events.Click += click;
            events.Click += click;
            Assert.Equal(2, control.Connections);
            // Dispose unadvises every sink still connected, including both duplicates.
            events.Dispose();
            Assert.Equal(0, control.Connections);
        }

        [Fact]
        public void ByRefArgumentsGoBackToTheControl()
        {
            var events = new __vbalColumnTreeView_EventProvider(control);
            var top = (Node)control.Nodes.Add(null, ETreeViewRelationshipContants.etvwChild, "t", "Top");
            var child = (Node)top.AddChildNode("c", "child");
            var expanded = new List<string>();
            // Setting cancel through the by-ref argument stops the expand that EnsureVisible would
            // trigger, so Expand never fires.
            events.BeforeExpand += (ref cCTreeViewNode node, ref bool cancel) => cancel = true;
            events.Expand += (ref cCTreeViewNode node) => expanded.Add(node.ToString());
            child.EnsureVisible();
            Assert.False(top.Expanded);
            Assert.Empty(expanded);
            // The handler's change to the by-ref text is what the node keeps: "renamed" becomes
            // "renamed!".
            events.AfterLabelEdit += (ref cCTreeViewNode node, ref string text, ref bool cancel) => text += "!";
            child.StartEdit();
            child.EditText = "renamed";
            child.EndEdit(true);
            Assert.Equal("renamed!", child.Text);
        }
    }

    public class MulticasterTests
    {
        readonly ColumnTreeView control = new ColumnTreeView();
        /// <summary>
        /// The wrapper is created without running its constructor, only so it can raise its .NET
        /// events.
        /// </summary>
        readonly AxvbalColumnTreeView ax = (AxvbalColumnTreeView)FormatterServices.GetUninitializedObject(typeof(AxvbalColumnTreeView));
        readonly List<string> log = new List<string>();
        readonly Node top, a, b;

        public MulticasterTests()
        {
            // The finalizer is suppressed so it never runs on this half-built object.
            GC.SuppressFinalize(ax);
            Guid iid = typeof(__vbalColumnTreeView).GUID;
            control.FindConnectionPoint(ref iid, out IConnectionPoint point);
            // Advising the multicaster on the event interface's connection point forwards every
            // control event to the wrapper's events.
            point.Advise(new AxvbalColumnTreeViewEventMulticaster(ax), out _);
            top = (Node)control.Nodes.Add(null, ETreeViewRelationshipContants.etvwChild, "t", "Top");
            // b is added before a, so the children start in the order b, a.
            b = (Node)top.AddChildNode("b", "B");
            a = (Node)top.AddChildNode("a", "A");
        }

        [Fact]
        public void MouseAndNodeEventsCarryTheirArguments()
        {
            ax.MouseDownEvent += (s, e) => log.Add($"down {e.button} {e.shift} {e.x} {e.y}");
            ax.MouseUpEvent += (s, e) => log.Add($"up {e.button} {e.y}");
            ax.NodeClick += (s, e) => log.Add($"click {e.node}");
            ax.NodeRightClick += (s, e) => log.Add($"right {e.node}");
            ax.SelectedNodeChanged += (s, e) => log.Add("selected");
            ax.ClickEvent += (s, e) => log.Add($"Click {s == ax}");
            ax.NodeDblClick += (s, e) => log.Add($"dbl {e.node}");
            ax.DblClick += (s, e) => log.Add("DblClick");
            ax.BeforeExpand += (s, e) => log.Add($"before expand {e.node}");
            ax.Expand += (s, e) => log.Add($"expand {e.node}");
            ax.BeforeCollapse += (s, e) => { log.Add($"before collapse {e.node}"); e.cancel = true; };
            ax.Collapse += (s, e) => log.Add($"collapse {e.node}");
            control.DblClick(top);
            control.Click(a);
            // Button 2 raises the right-click event in place of the click and selection events.
            control.Click(a, 2);
            // The second double-click tries to collapse, but the BeforeCollapse handler cancels
            // it, so Collapse is never logged and top stays expanded.
            control.DblClick(top);
            Assert.Equal(new[] { "dbl Top", "DblClick", "before expand Top", "expand Top",
                "down 1 0 0 480", "click A", "selected", "up 1 480", "Click True",
                "down 2 0 0 480", "right A", "up 2 480", "Click True",
                "dbl Top", "DblClick", "before collapse Top" }, log);
            Assert.True(top.Expanded);
        }

        [Fact]
        public void KeyEventsPassKeyCodeBack()
        {
            control.CheckBoxes = true;
            control.Click(a);
            // Zeroing keyCode 27 in KeyDown suppresses that key's KeyPress and KeyUp, as the
            // expected log shows.
            ax.KeyDownEvent += (s, e) => { log.Add($"down {e.keyCode} {e.shift}"); if (e.keyCode == 27) e.keyCode = 0; };
            ax.KeyPressEvent += (s, e) => log.Add($"press {e.keyAscii}");
            ax.KeyUpEvent += (s, e) => log.Add($"up {e.keyCode}");
            ax.nodeCheck += (s, e) => log.Add($"check {e.node} {((Node)e.node).Checked}");
            control.KeyPress(27);
            // With check boxes on, 32 toggles the selected node, which is a after the click above.
            control.KeyPress(32);
            Assert.Equal(new[] { "down 27 0", "down 32 0", "press 32", "up 32", "check A True" }, log);
        }

        [Fact]
        public void LabelEditAndSortUseWhatHandlersLeave()
        {
            // Cancelling BeforeLabelEdit for b drops its edit, so b keeps "B".
            ax.BeforeLabelEdit += (s, e) => e.cancel = e.node == b;
            // "  Z  " is trimmed to "Z". " " trims to "", which cancels the edit, so a keeps "Z".
            ax.AfterLabelEdit += (s, e) => { e.newString = e.newString.Trim(); e.cancel = e.newString == ""; };
            b.StartEdit();
            b.EditText = "x";
            b.EndEdit(true);
            a.StartEdit();
            a.EditText = "  Z  ";
            a.EndEdit(true);
            a.StartEdit();
            a.EditText = " ";
            a.EndEdit(true);
            Assert.Equal(new[] { "B", "Z" }, new[] { b.Text, a.Text });
            // The ordinal difference is cast to a sort result: "B" against "Z" is negative, so b
            // stays before a.
            ax.CustomSort += (s, e) => { Assert.Same(top, e.nodeParent); e.iCompareResult = (ETreeViewSortResult)string.CompareOrdinal(e.node1.ToString(), e.node2.ToString()); };
            top.Sort(ETreeViewChildrenSortMode.etvwCustomSortEvent);
            Assert.Equal(new[] { b, a }, top.Nodes);
        }

        [Fact]
        public void DragEventsCarryDataAndEffects()
        {
            VBRUN.DataObject data = null;
            // The effect the OLECompleteDrag handler writes back decides whether the drag is
            // applied. 1 lets the move happen, and 0 later leaves the order unchanged.
            int completeEffect = 1;
            ax.OLEStartDrag += (s, e) => { data = e.data; log.Add($"start {e.allowedEffects}"); };
            ax.OLEDragOver += (s, e) => { log.Add($"over {e.effect} {e.button} {e.y} {e.state} {e.data == data}"); e.effect = 1; };
            ax.OLEGiveFeedback += (s, e) => log.Add($"feedback {e.effect} {e.defaultCursors}");
            ax.OLEDragDrop += (s, e) => log.Add($"drop {e.effect} {e.y}");
            ax.DragDropRequest += (s, e) => log.Add($"request {e.nodeOver} {e.bAbove} {(ETreeViewHitTestConstants)e.hitTest}");
            ax.OLECompleteDrag += (s, e) => { log.Add($"complete {e.effect}"); e.effect = completeEffect; };
            // Expanding top first makes its children visible so they can be dragged.
            control.DblClick(top);
            // Dropping a above b's text moves a in front of b.
            control.DragNode(a, b);
            Assert.Equal(new[] { "start 3", "over 3 1 240 2 True", "feedback 1 True", "drop 1 240", "request B True etvwHitTestItemText", "complete 1" }, log);
            Assert.Equal(new[] { a, b }, top.Nodes);
            completeEffect = 0;
            control.DragNode(b, a);
            Assert.Equal(new[] { a, b }, top.Nodes);
        }
    }
}

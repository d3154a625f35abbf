// Stand-in for the VB6 control-array types of Microsoft.VisualBasic.Compatibility.VB6, which are not on this machine.
// Only what the main form uses: ctor(IContainer), the indexer by short, GetIndex, SetIndex, and the events it hooks,
// raised with the control itself as sender.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
	/// <summary>
	/// Every array type carries all five events, but each one raises only those its Hook wires up,
	/// so a ButtonArray never raises TextChanged; the library's arrays forward many more of each
	/// control's events, such as Enter and Leave.
	/// </summary>
	public abstract class BaseControlArray<T> : Component where T : Component
	{
		readonly SortedDictionary<short, T> items = new SortedDictionary<short, T>();

		protected BaseControlArray(IContainer container) { container?.Add(this); }

		public T this[short index] => items[index];
		public int Count => items.Count;

		public short GetIndex(T item)
		{
			foreach (var pair in items)
				if (ReferenceEquals(pair.Value, item)) return pair.Key;
			throw new ArgumentException("The control is not in this array.");
		}

		public void SetIndex(T item, short index)
		{
			items[index] = item;
			Hook(item);
		}

		protected abstract void Hook(T item);

		public event EventHandler Click;
		public event EventHandler CheckStateChanged;
		public event EventHandler CheckedChanged;
		public event EventHandler SelectedIndexChanged;
		public event EventHandler TextChanged;

		protected void OnClick(object sender, EventArgs e) => Click?.Invoke(sender, e);
		protected void OnCheckStateChanged(object sender, EventArgs e) => CheckStateChanged?.Invoke(sender, e);
		protected void OnCheckedChanged(object sender, EventArgs e) => CheckedChanged?.Invoke(sender, e);
		protected void OnSelectedIndexChanged(object sender, EventArgs e) => SelectedIndexChanged?.Invoke(sender, e);
		protected void OnTextChanged(object sender, EventArgs e) => TextChanged?.Invoke(sender, e);
	}

	public class LabelArray : BaseControlArray<Label>
	{
		public LabelArray(IContainer container) : base(container) { }
		protected override void Hook(Label item) { item.Click += OnClick; item.TextChanged += OnTextChanged; }
	}

	public class ButtonArray : BaseControlArray<Button>
	{
		public ButtonArray(IContainer container) : base(container) { }
		protected override void Hook(Button item) { item.Click += OnClick; }
	}

	public class CheckBoxArray : BaseControlArray<CheckBox>
	{
		public CheckBoxArray(IContainer container) : base(container) { }
		protected override void Hook(CheckBox item) { item.Click += OnClick; item.CheckStateChanged += OnCheckStateChanged; item.CheckedChanged += OnCheckedChanged; }
	}

	public class ComboBoxArray : BaseControlArray<ComboBox>
	{
		public ComboBoxArray(IContainer container) : base(container) { }
		protected override void Hook(ComboBox item) { item.SelectedIndexChanged += OnSelectedIndexChanged; item.TextChanged += OnTextChanged; }
	}

	public class GroupBoxArray : BaseControlArray<GroupBox>
	{
		public GroupBoxArray(IContainer container) : base(container) { }
		protected override void Hook(GroupBox item) { item.Click += OnClick; }
	}

	public class ToolStripMenuItemArray : BaseControlArray<ToolStripMenuItem>
	{
		public ToolStripMenuItemArray(IContainer container) : base(container) { }
		protected override void Hook(ToolStripMenuItem item) { item.Click += OnClick; item.CheckedChanged += OnCheckedChanged; }
	}

	public class RadioButtonArray : BaseControlArray<RadioButton>
	{
		public RadioButtonArray(IContainer container) : base(container) { }
		protected override void Hook(RadioButton item) { item.Click += OnClick; item.CheckedChanged += OnCheckedChanged; }
	}

	public class TextBoxArray : BaseControlArray<TextBox>
	{
		public TextBoxArray(IContainer container) : base(container) { }
		protected override void Hook(TextBox item) { item.TextChanged += OnTextChanged; }
	}
}

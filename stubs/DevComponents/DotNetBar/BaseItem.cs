// Stand-in for the DevComponents UI library: BaseItem (the item model of bars, ribbons and menus),
// its collection and the Command component. Items are shown by their host controls as ToolStrip items.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>An object that can execute a Command (items and ButtonX).</summary>
    public interface ICommandSource
    {
        Command Command { get; set; }
        object CommandParameter { get; set; }
    }

    /// <summary>A command shared by several items: executing any of them raises Executed.</summary>
    [DefaultEvent("Executed")]
    public class Command : Component
    {
        private readonly List<ICommandSource> _sources = new List<ICommandSource>();
        private bool _enabled = true;
        private bool _checked;
        private string _text;

        public Command() { }
        public Command(IContainer container) : this() { container?.Add(this); }

        public event EventHandler Executed;

        public string Name { get; set; }
        public object Tag { get; set; }
        public object CommandParameter { get; set; }

        public string Text
        {
            get => _text;
            set { _text = value; foreach (var s in _sources) if (s is BaseItem b) b.Text = value; }
        }

        public bool Enabled
        {
            get => _enabled;
            set { _enabled = value; foreach (var s in _sources) { if (s is BaseItem b) b.Enabled = value; else if (s is Control c) c.Enabled = value; } }
        }

        private bool _visible = true;
        public bool Visible
        {
            get => _visible;
            set { _visible = value; foreach (var s in _sources) { if (s is BaseItem b) b.Visible = value; else if (s is Control c) c.Visible = value; } }
        }

        public bool Checked
        {
            get => _checked;
            set { _checked = value; foreach (var s in _sources) if (s is ButtonItem b) b.Checked = value; }
        }

        internal void Attach(ICommandSource source) { if (!_sources.Contains(source)) _sources.Add(source); }
        internal void Detach(ICommandSource source) { _sources.Remove(source); }

        /// <summary>Raises Executed with the source as sender (this command when none is given).</summary>
        public void Execute(ICommandSource source)
        {
            if (!_enabled) return;
            Executed?.Invoke((object)source ?? this, EventArgs.Empty);
        }

        public void Execute() { Execute(null); }
    }

    /// <summary>The sub items of an item, or the items of a host control.</summary>
    public class SubItemsCollection : CollectionBase
    {
        private readonly BaseItem _owner;
        internal Action Changed;

        public SubItemsCollection(BaseItem owner) { _owner = owner; }

        public BaseItem this[int index] => (BaseItem)List[index];

        public BaseItem this[string name]
        {
            get
            {
                foreach (BaseItem i in List) if (i.Name == name) return i;
                return null;
            }
        }

        public int Add(BaseItem item) { int i = List.Add(item); return i; }
        public void AddRange(BaseItem[] items) { foreach (var i in items) List.Add(i); }
        public void Insert(int index, BaseItem item) { List.Insert(index, item); }
        public void Remove(BaseItem item) { List.Remove(item); }
        public void Remove(string name) { var i = this[name]; if (i != null) List.Remove(i); }
        public void RemoveRange(BaseItem[] items) { foreach (var i in items) if (i != null) List.Remove(i); }
        public bool Contains(BaseItem item) => List.Contains(item);
        public bool Contains(string name) => this[name] != null;
        public int IndexOf(BaseItem item) => List.IndexOf(item);
        public int IndexOf(string name) { var i = this[name]; return i == null ? -1 : List.IndexOf(i); }

        protected override void OnInsertComplete(int index, object value)
        {
            ((BaseItem)value).Parent = _owner;
            ((BaseItem)value).OwnerItems = this;
            Changed?.Invoke();
            _owner?.OnSubItemsChanged();
        }

        protected override void OnRemoveComplete(int index, object value)
        {
            if (((BaseItem)value).Parent == _owner) ((BaseItem)value).Parent = null;
            Changed?.Invoke();
            _owner?.OnSubItemsChanged();
        }

        protected override void OnClearComplete() { Changed?.Invoke(); _owner?.OnSubItemsChanged(); }
    }

    /// <summary>Base of every item. Each host shows an item through one or more ToolStrip views.</summary>
    [ToolboxItem(false), DesignTimeVisible(false), DefaultEvent("Click")]
    public partial class BaseItem : Component, ICommandSource
    {
        private string _text = "";
        private bool _visible = true;
        private bool _enabled = true;
        private Command _command;
        internal readonly List<ToolStripItem> Views = new List<ToolStripItem>();
        internal Control HostControl;

        public BaseItem() { SubItems = new SubItemsCollection(this); }
        public BaseItem(string sName) : this() { Name = sName; }
        public BaseItem(string sName, string itemText) : this(sName) { Text = itemText; }

        public event EventHandler Click;
        public event EventHandler TextChanged;
        public event EventHandler VisibleChanged;

        public string Name { get; set; }
        public string GlobalName { get; set; }
        /// <summary>
        /// A key tip is only kept in this stub and nothing shows it, unlike DotNetBar, whose ribbon
        /// shows an item's key tip over it when Alt is pressed.
        /// </summary>
        public string KeyTips { get; set; }
        public object Tag { get; set; }
        public string Category { get; set; }
        public string Description { get; set; }
        public bool BeginGroup { get; set; }
        public SubItemsCollection SubItems { get; }
        public BaseItem Parent { get; internal set; }
        internal SubItemsCollection OwnerItems;
        public object CommandParameter { get; set; }

        private string _tooltip;
        public string Tooltip { get => _tooltip; set { _tooltip = value; RefreshViews(); } }

        public virtual string Text
        {
            get => _text;
            set { if (_text == value) return; _text = value ?? ""; RefreshViews(); TextChanged?.Invoke(this, EventArgs.Empty); }
        }

        public bool Visible
        {
            get => _visible;
            set { if (_visible == value) return; _visible = value; RefreshViews(); VisibleChanged?.Invoke(this, EventArgs.Empty); }
        }

        public bool Enabled
        {
            get => _enabled;
            set { if (_enabled == value) return; _enabled = value; RefreshViews(); }
        }

        public Command Command
        {
            get => _command;
            set
            {
                _command?.Detach(this);
                _command = value;
                if (value != null) { value.Attach(this); if (!string.IsNullOrEmpty(value.Text)) Text = value.Text; }
            }
        }

        /// <summary>The control that shows this item (its own host or its parent's).</summary>
        public Control ContainerControl
        {
            get
            {
                for (BaseItem i = this; i != null; i = i.Parent) if (i.HostControl != null) return i.HostControl;
                return null;
            }
        }


        /// <summary>Raises Click and executes the bound Command, as a user's click does.</summary>
        public virtual void RaiseClick()
        {
            OnClick();
        }

        protected virtual void OnClick()
        {
            Click?.Invoke(this, EventArgs.Empty);
            _command?.Execute(this);
        }

        public void Refresh() { RefreshViews(); }

        /// <summary>Gives the keyboard focus to the item's control or host.</summary>
        public void Focus()
        {
            foreach (var v in Views)
            {
                if (v is ToolStripControlHost h && h.Control != null) { h.Control.Focus(); return; }
                if (v.Owner != null) { v.Owner.Focus(); v.Select(); return; }
            }
        }

        internal virtual void OnSubItemsChanged() { ContainerHost()?.RebuildItems(); }

        internal IItemHost ContainerHost() { return ContainerControl as IItemHost; }

        internal void RefreshViews()
        {
            foreach (var v in Views.ToArray()) UpdateView(v);
        }

        /// <summary>Makes a ToolStrip view of this item; inMenu for an entry of a drop-down menu.</summary>
        internal virtual ToolStripItem CreateView(bool inMenu)
        {
            ToolStripItem v = inMenu ? (ToolStripItem)new ToolStripMenuItem() : new ToolStripLabel();
            Bind(v);
            return v;
        }

        internal void Bind(ToolStripItem v)
        {
            Views.Add(v);
            v.Tag = this;
            v.Disposed += (s, e) => Views.Remove(v);
            UpdateView(v);
        }

        internal virtual void UpdateView(ToolStripItem v)
        {
            v.Text = _text;
            v.Visible = _visible;
            v.Enabled = _enabled;
            v.ToolTipText = _tooltip;
            v.Alignment = ItemAlignment == eItemAlignment.Far ? ToolStripItemAlignment.Right : ToolStripItemAlignment.Left;
        }

        internal void PerformViewClick() { if (_enabled) OnClick(); }

        public bool IsDisposed { get; private set; }

        protected override void Dispose(bool disposing)
        {
            IsDisposed = true;
            if (disposing) { _command?.Detach(this); foreach (var v in Views.ToArray()) v.Dispose(); }
            base.Dispose(disposing);
        }

        public override string ToString() => string.IsNullOrEmpty(_text) ? (Name ?? GetType().Name) : _text;
    }

    /// <summary>A control that shows items (bars, ribbons, item panels).</summary>
    internal interface IItemHost
    {
        void RebuildItems();
    }

    /// <summary>Turns items into ToolStrip views.</summary>
    internal static class ItemViews
    {
        public static void Fill(ToolStripItemCollection target, IEnumerable items, bool inMenu, Control host)
        {
            bool first = true;
            foreach (BaseItem item in items)
            {
                if (host != null) item.HostControl = host;
                if (item is ItemContainer ic)
                {
                    // containers are laid out flat, their items follow one another
                    if (!first && target.Count > 0) target.Add(new ToolStripSeparator());
                    if (ic.TitleVisible && !string.IsNullOrEmpty(ic.TitleText)) target.Add(new ToolStripLabel(ic.TitleText) { Font = new Font(SystemFonts.DefaultFont, FontStyle.Bold) });
                    Fill(target, ic.SubItems, inMenu, null);
                    first = false;
                    continue;
                }
                if (item.BeginGroup && target.Count > 0) target.Add(new ToolStripSeparator());
                target.Add(item.CreateView(inMenu));
                first = false;
            }
        }

        public static void Clear(ToolStripItemCollection items)
        {
            var old = new List<ToolStripItem>();
            foreach (ToolStripItem i in items) old.Add(i);
            items.Clear();
            foreach (var i in old)
            {
                if (i is ToolStripDropDownItem dd) Clear(dd.DropDownItems);
                if (i is ToolStripControlHost h && h.Control != null && h.Tag is ControlContainerItem) h.Control.Parent = null;
                i.Dispose();
            }
        }

        public static Image ScaleImage(Image image, Size size)
        {
            if (image == null || size.IsEmpty || image.Size == size) return image;
            return new Bitmap(image, size);
        }
    }
}

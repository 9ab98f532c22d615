// Stand-in for the outside library TD.SandBar (toolbars, menu bars, menus and their items), which
// no package registry serves. Only the members that parts 002, 004 and 006 use. The work is handed
// on to WinForms: the bars are a ToolStrip, MenuStrip and StatusStrip, each item is a ToolStrip
// item, menus pop as ToolStrip drop-downs or a ContextMenuStrip, and clicking an item raises
// Activate (after toggling it when its AutoToggle says so).
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace TD.SandBar
{
    /// <summary>Whether a button flips its Checked state on each click.</summary>
    public enum AutoToggleType
    {
        None = 0,
        // The designers write the toggling setting as CType(2, AutoToggleType) or under these names.
        CheckBox = 2,
        Check = 2,
        Checked = 2,
        CheckOnClick = 2,
        ToggleOnClick = 2,
        Rule2 = 2,
        Button = 2,
    }

    public class MenuPopupEventArgs : EventArgs
    {
    }

    /// <summary>The Office-like look of the bars.</summary>
    public class WhidbeyRenderer : ToolStripProfessionalRenderer
    {
    }

    /// <summary>An item of a bar or menu, shown by the WinForms item it wraps.</summary>
    [ToolboxItem(false)]
    public abstract class ToolbarItemBase : Component
    {
        private readonly ToolStripSeparator _separator = new ToolStripSeparator { Available = false };
        private bool _beginGroup;
        private bool _visible = true;

        protected ToolbarItemBase(ToolStripItem item)
        {
            Item = item;
            item.Click += (sender, e) => OnClick();
        }

        internal ToolStripItem Item { get; }

        /// <summary>The line drawn before the item when it begins a group.</summary>
        internal ToolStripSeparator Separator => _separator;

        public event EventHandler Activate;

        public string Text { get => Item.Text; set => Item.Text = value; }

        public Font Font { get => Item.Font; set => Item.Font = value; }

        public bool Enabled { get => Item.Enabled; set => Item.Enabled = value; }

        public object Tag { get => Item.Tag; set => Item.Tag = value; }

        public string ToolTipText { get => Item.ToolTipText; set => Item.ToolTipText = value; }

        public bool Visible
        {
            get => _visible;
            set { _visible = value; Item.Available = value; UpdateSeparator(); }
        }

        public bool BeginGroup
        {
            get => _beginGroup;
            set { _beginGroup = value; UpdateSeparator(); }
        }

        /// <summary>The group line shows for a visible item that begins a group, not at the start of its bar.</summary>
        internal void UpdateSeparator() =>
            _separator.Available = _beginGroup && _visible && (_separator.Owner == null || _separator.Owner.Items.IndexOf(_separator) > 0);

        protected virtual void OnClick() => Activate?.Invoke(this, EventArgs.Empty);

        protected override void Dispose(bool disposing)
        {
            if (disposing) { Item.Dispose(); _separator.Dispose(); }
            base.Dispose(disposing);
        }
    }

    /// <summary>The items of a bar or menu, kept in step with the WinForms items that show them.</summary>
    public class ToolbarItemCollection : Collection<ToolbarItemBase>
    {
        private readonly ToolStripItemCollection _target;

        internal ToolbarItemCollection(ToolStripItemCollection target) => _target = target;

        public void AddRange(ToolbarItemBase[] items)
        {
            foreach (ToolbarItemBase item in items) Add(item);
        }

        protected override void InsertItem(int index, ToolbarItemBase item)
        {
            int at = index < Count ? _target.IndexOf(this[index].Separator) : _target.Count;
            base.InsertItem(index, item);
            _target.Insert(at, item.Item);
            _target.Insert(at, item.Separator);
            item.UpdateSeparator();
        }

        protected override void RemoveItem(int index)
        {
            _target.Remove(this[index].Item);
            _target.Remove(this[index].Separator);
            base.RemoveItem(index);
        }

        protected override void ClearItems()
        {
            foreach (ToolbarItemBase item in this) { _target.Remove(item.Item); _target.Remove(item.Separator); }
            base.ClearItems();
        }
    }

    /// <summary>A toolbar button; with AutoToggle it stays pressed until clicked again.</summary>
    public class ButtonItem : ToolbarItemBase
    {
        public ButtonItem() : base(new ToolStripButton()) { }

        public AutoToggleType AutoToggle { get; set; }

        public bool Checked { get => ((ToolStripButton)Item).Checked; set => ((ToolStripButton)Item).Checked = value; }

        protected override void OnClick()
        {
            if (AutoToggle != AutoToggleType.None) Checked = !Checked;
            base.OnClick();
        }
    }

    public class LabelItem : ToolbarItemBase
    {
        public LabelItem() : base(new ToolStripLabel()) { }
    }

    /// <summary>A menu entry, which may hold a submenu.</summary>
    public class MenuButtonItem : ToolbarItemBase
    {
        public MenuButtonItem() : base(new ToolStripMenuItem())
        {
            Items = new ToolbarItemCollection(((ToolStripMenuItem)Item).DropDownItems);
        }

        public ToolbarItemCollection Items { get; }

        public AutoToggleType AutoToggle { get; set; }

        public bool Checked { get => ((ToolStripMenuItem)Item).Checked; set => ((ToolStripMenuItem)Item).Checked = value; }

        public int ImageIndex { get => Item.ImageIndex; set => Item.ImageIndex = value; }

        protected override void OnClick()
        {
            if (AutoToggle != AutoToggleType.None) Checked = !Checked;
            base.OnClick();
        }
    }

    /// <summary>A toolbar button with a menu, which pops on click or on Show.</summary>
    public class DropDownMenuItem : ToolbarItemBase
    {
        public DropDownMenuItem() : base(new ToolStripDropDownButton())
        {
            Items = new ToolbarItemCollection(((ToolStripDropDownButton)Item).DropDownItems);
        }

        public ToolbarItemCollection Items { get; }

        public void Show() => ((ToolStripDropDownButton)Item).ShowDropDown();

        /// <summary>Pops the menu at a point of a control, as a context menu.</summary>
        public void Show(Control control, Point position) => ((ToolStripDropDownButton)Item).DropDown.Show(control, position);
    }

    /// <summary>A top-level entry of a menu bar; BeforePopup is raised as it opens.</summary>
    public class MenuBarItem : ToolbarItemBase
    {
        public MenuBarItem() : base(new ToolStripMenuItem())
        {
            var menuItem = (ToolStripMenuItem)Item;
            Items = new ToolbarItemCollection(menuItem.DropDownItems);
            menuItem.DropDownOpening += (sender, e) => { if (Items.Count > 0) OnBeforePopup(); };
        }

        public ToolbarItemCollection Items { get; }

        public event EventHandler<MenuPopupEventArgs> BeforePopup;

        protected override void OnClick()
        {
            // An entry without a menu of its own opens nothing, so its click stands for the popup.
            if (Items.Count == 0) OnBeforePopup();
            base.OnClick();
        }

        private void OnBeforePopup() => BeforePopup?.Invoke(this, new MenuPopupEventArgs());
    }

    /// <summary>A context menu, held on a bar without showing there; Show pops it at a point of a control.</summary>
    public class ContextMenuBarItem : ToolbarItemBase
    {
        private readonly ContextMenuStrip _menu = new ContextMenuStrip();

        public ContextMenuBarItem() : base(new ToolStripMenuItem { Available = false })
        {
            Items = new ToolbarItemCollection(_menu.Items);
        }

        public ToolbarItemCollection Items { get; }

        public void Show(Control control, Point position) => _menu.Show(control, position);

        protected override void Dispose(bool disposing)
        {
            if (disposing) _menu.Dispose();
            base.Dispose(disposing);
        }
    }

    /// <summary>A toolbar combo box; ComboBox is the WinForms ComboBox it shows.</summary>
    public class ComboBoxItem : ToolbarItemBase
    {
        public ComboBoxItem() : base(new ToolStripComboBox()) { }

        public ComboBox ComboBox => ((ToolStripComboBox)Item).ComboBox;

        public ComboBox.ObjectCollection Items => ComboBox.Items;

        public ComboBoxStyle DropDownStyle { get => ComboBox.DropDownStyle; set => ComboBox.DropDownStyle = value; }

        public int ControlHeight { get => Item.Height; set => Item.Height = value; }

        public int MinimumControlWidth { get => Item.Width; set => Item.Width = value; }
    }

    /// <summary>A toolbar. The bars here are fixed in their panes, so Movable, Closable and
    /// Tearable only keep the designer's setting.</summary>
    public class ToolBar : ToolStrip
    {
        public ToolBar()
        {
            GripStyle = ToolStripGripStyle.Hidden;
            Items = new ToolbarItemCollection(base.Items);
        }

        public new ToolbarItemCollection Items { get; }

        public Guid Guid { get; set; }

        public bool Movable { get; set; } = true;

        public bool Closable { get; set; } = true;

        public bool Tearable { get; set; } = true;
    }

    public class MenuBar : MenuStrip
    {
        public MenuBar() => Items = new ToolbarItemCollection(base.Items);

        public new ToolbarItemCollection Items { get; }

        public Guid Guid { get; set; }

        public Form OwnerForm { get; set; }
    }

    public class StatusBar : StatusStrip
    {
        public Guid Guid { get; set; }

        public Form OwnerForm { get; set; }
    }

    /// <summary>The dock area along one edge of a form that holds its bars.</summary>
    public class ToolBarContainer : Panel
    {
        public Guid Guid { get; set; }

        public SandBarManager Manager { get; set; }
    }

    /// <summary>Ties the bars and dock areas to their form.</summary>
    public class SandBarManager : Component
    {
        public SandBarManager(IContainer container) => container.Add(this);

        public Form OwnerForm { get; set; }
    }
}

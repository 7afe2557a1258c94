// Stand-in for the DevComponents.DotNetBar toolkit (commercial, not served by any registry).
// Items are not controls: the control that holds them (Bar, RibbonControl, RibbonBar, the ribbon's
// quick toolbar, a drop-down) shows each one as a plain WinForms control the user can click.
// PerformClick() does what a user's click does (tests use it).
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public delegate void CheckBoxChangeEventHandler(object sender, CheckBoxChangeEventArgs e);

    public class CheckBoxChangeEventArgs : EventArgs
    {
    }

    /// <summary>Common base of all items.</summary>
    public class BaseItem : Component
    {
        private string name = "";
        private string text = "";
        private bool visible = true;
        private bool enabled = true;
        private readonly SubItemsCollection subItems;

        public BaseItem()
        {
            subItems = new SubItemsCollection(this);
        }

        /// <summary>Raised when something a view shows has changed (text, image, state...).</summary>
        internal event EventHandler ViewStateChanged;

        /// <summary>The button views that show this item now (to place a tooltip).</summary>
        internal readonly List<Control> Views = new List<Control>();

        /// <summary>The collection the item belongs to (null when it belongs to none).</summary>
        internal SubItemsCollection OwnerCollection { get; set; }

        public string Name
        {
            get { return name; }
            set { name = value ?? ""; }
        }

        // The only property named Text in the item hierarchy (the forms set it through reflection).
        public string Text
        {
            get { return text; }
            set { text = value ?? ""; OnViewStateChanged(); }
        }

        public object Tag { get; set; }

        public bool Visible
        {
            get { return visible; }
            set
            {
                if (visible == value) return;
                visible = value;
                OnVisibleChanged();
                OnViewStateChanged();
            }
        }

        public bool Enabled
        {
            get { return enabled; }
            set { if (enabled != value) { enabled = value; OnViewStateChanged(); } }
        }

        public bool Stretch { get; set; }

        public bool CanCustomize { get; set; } = true;

        public SubItemsCollection SubItems
        {
            get { return subItems; }
        }

        public event EventHandler Click;
        public event EventHandler DoubleClick;
        public event MouseEventHandler MouseDown;

        /// <summary>Shows the item's current state again.</summary>
        public void Refresh()
        {
            OnViewStateChanged();
        }

        /// <summary>Does what a user's click on the item does (nothing when hidden or disabled).</summary>
        public void PerformClick()
        {
            if (!visible || !enabled) return;
            OnUserClick();
        }

        /// <summary>Does what a user's double click on the item does.</summary>
        public void PerformDoubleClick()
        {
            if (!visible || !enabled) return;
            OnDoubleClick(EventArgs.Empty);
        }

        internal virtual void OnUserClick()
        {
            OnClick(EventArgs.Empty);
        }

        protected virtual void OnClick(EventArgs e)
        {
            EventHandler h = Click;
            if (h != null) h(this, e);
        }

        protected virtual void OnDoubleClick(EventArgs e)
        {
            EventHandler h = DoubleClick;
            if (h != null) h(this, e);
        }

        internal void RaiseMouseDown(MouseEventArgs e)
        {
            MouseEventHandler h = MouseDown;
            if (h != null) h(this, e);
        }

        internal virtual void OnVisibleChanged()
        {
        }

        internal void OnViewStateChanged()
        {
            EventHandler h = ViewStateChanged;
            if (h != null) h(this, EventArgs.Empty);
        }

        /// <summary>Called when the item was added to (owner != null) or removed from a collection.</summary>
        internal virtual void OnOwnerChanged()
        {
        }

        /// <summary>The plain control that shows this item inside an item panel, or null.</summary>
        internal virtual Control CreateView(ItemViewKind kind)
        {
            return null;
        }

        public override string ToString()
        {
            return text;
        }
    }

    /// <summary>Items of a bar, ribbon, ribbon bar, container or drop-down; looked up by index or by Name.</summary>
    public class SubItemsCollection : IEnumerable
    {
        private readonly List<BaseItem> list = new List<BaseItem>();

        internal SubItemsCollection(object owner)
        {
            Owner = owner;
        }

        /// <summary>The BaseItem or Control that holds this collection.</summary>
        internal object Owner { get; private set; }

        /// <summary>Raised after items were added or removed.</summary>
        internal event EventHandler Changed;

        public int Count
        {
            get { return list.Count; }
        }

        public BaseItem this[int index]
        {
            get { return list[index]; }
        }

        /// <summary>The item with this Name, or Nothing.</summary>
        public BaseItem this[string name]
        {
            get
            {
                foreach (BaseItem item in list)
                    if (item.Name == name) return item;
                return null;
            }
        }

        public void Add(BaseItem item)
        {
            Insert(list.Count, item);
            OnChanged();
        }

        public void AddRange(BaseItem[] items)
        {
            foreach (BaseItem item in items) Insert(list.Count, item);
            OnChanged();
        }

        public void Remove(BaseItem item)
        {
            if (item == null || !list.Remove(item)) return;
            item.OwnerCollection = null;
            item.OnOwnerChanged();
            OnChanged();
        }

        /// <summary>Removes the item with this Name (nothing happens when there is none).</summary>
        public void Remove(string name)
        {
            Remove(this[name]);
        }

        public IEnumerator GetEnumerator()
        {
            return list.ToArray().GetEnumerator();
        }

        internal bool Contains(BaseItem item)
        {
            return list.Contains(item);
        }

        internal int IndexOf(BaseItem item)
        {
            return list.IndexOf(item);
        }

        internal BaseItem[] ToArray()
        {
            return list.ToArray();
        }

        private void Insert(int index, BaseItem item)
        {
            if (item == null) throw new ArgumentNullException("item");
            if (item.OwnerCollection != null && item.OwnerCollection != this) item.OwnerCollection.Remove(item);
            if (list.Contains(item)) return;
            list.Insert(index, item);
            item.OwnerCollection = this;
            item.OnOwnerChanged();
        }

        private void OnChanged()
        {
            EventHandler h = Changed;
            if (h != null) h(this, EventArgs.Empty);
        }
    }

    public class ShortcutsCollection : IEnumerable
    {
        private readonly List<eShortcut> list = new List<eShortcut>();

        public void Add(eShortcut shortcut)
        {
            if (!list.Contains(shortcut)) list.Add(shortcut);
        }

        public IEnumerator GetEnumerator()
        {
            return list.GetEnumerator();
        }
    }

    public class ButtonItem : BaseItem
    {
        private Image image;
        private Size fixedSize;
        private Size imageFixedSize;
        private eImagePosition imagePosition;
        private string tooltip = "";

        public ButtonItem()
        {
        }

        public ButtonItem(string name)
        {
            Name = name;
        }

        public bool AutoExpandOnClick { get; set; }
        public bool BeginGroup { get; set; }
        public eButtonStyle ButtonStyle { get; set; }
        public eButtonColor ColorTable { get; set; }
        public Image DisabledImage { get; set; }
        public eHotTrackingStyle HotTrackingStyle { get; set; }
        public int ImagePaddingHorizontal { get; set; }
        public int ImagePaddingVertical { get; set; }
        public bool ShowSubItems { get; set; } = true;
        public int SubItemsExpandWidth { get; set; }
        public ShortcutsCollection Shortcuts { get; } = new ShortcutsCollection();

        public Image Image
        {
            get { return image; }
            set { image = value; OnViewStateChanged(); }
        }

        public Size FixedSize
        {
            get { return fixedSize; }
            set { fixedSize = value; OnViewStateChanged(); }
        }

        public Size ImageFixedSize
        {
            get { return imageFixedSize; }
            set { imageFixedSize = value; OnViewStateChanged(); }
        }

        public eImagePosition ImagePosition
        {
            get { return imagePosition; }
            set { imagePosition = value; OnViewStateChanged(); }
        }

        public string Tooltip
        {
            get { return tooltip; }
            set { tooltip = value ?? ""; OnViewStateChanged(); }
        }

        internal override Control CreateView(ItemViewKind kind)
        {
            return ItemViews.CreateButtonView(this, kind);
        }
    }

    /// <summary>The round application button of a ribbon; a click opens its SubItems as a menu.</summary>
    public class Office2007StartButton : ButtonItem
    {
    }

    public class ColorPickerDropDown : ButtonItem
    {
        private Color selectedColor;
        private Color foreColor;

        public event EventHandler SelectedColorChanged;

        /// <summary>Raises SelectedColorChanged when the colour really changes.</summary>
        public Color SelectedColor
        {
            get { return selectedColor; }
            set
            {
                if (selectedColor == value) return;
                selectedColor = value;
                OnViewStateChanged();
                EventHandler h = SelectedColorChanged;
                if (h != null) h(this, EventArgs.Empty);
            }
        }

        public Color ForeColor
        {
            get { return foreColor; }
            set { foreColor = value; OnViewStateChanged(); }
        }
    }

    public class LabelItem : BaseItem
    {
        private int width;

        public eBorderSide BorderSide { get; set; }
        public eBorderType BorderType { get; set; }
        public int PaddingBottom { get; set; }
        public int PaddingLeft { get; set; }
        public int PaddingRight { get; set; }
        public int PaddingTop { get; set; }
        public bool WordWrap { get; set; }

        public int Width
        {
            get { return width; }
            set { width = value; OnViewStateChanged(); }
        }

        internal override Control CreateView(ItemViewKind kind)
        {
            return ItemViews.CreateLabelView(this);
        }
    }

    public class CheckBoxItem : BaseItem
    {
        private bool isChecked;

        public event CheckBoxChangeEventHandler CheckedChanged;

        /// <summary>CheckedChanged is raised only when the value really changes.</summary>
        public bool Checked
        {
            get { return isChecked; }
            set
            {
                if (isChecked == value) return;
                isChecked = value;
                OnViewStateChanged();
                CheckBoxChangeEventHandler h = CheckedChanged;
                if (h != null) h(this, new CheckBoxChangeEventArgs());
            }
        }

        /// <summary>A click toggles the box.</summary>
        internal override void OnUserClick()
        {
            Checked = !Checked;
            OnClick(EventArgs.Empty);
        }

        internal override Control CreateView(ItemViewKind kind)
        {
            return ItemViews.CreateCheckBoxView(this);
        }
    }

    public class ComboBoxItem : BaseItem
    {
        private object selectedItem;

        public ComboBoxItem()
        {
            Items = new ComboBoxItemItems(this);
        }

        public ComboBoxItem(string name, string text) : this()
        {
            Name = name;
            Text = text;
        }

        public int ItemHeight { get; set; }

        public ComboBoxItemItems Items { get; private set; }

        public object SelectedItem
        {
            get { return selectedItem; }
            set { selectedItem = value; OnViewStateChanged(); }
        }

        /// <summary>A user's choice in the list: selects it and raises Click.</summary>
        internal void ChooseByUser(object value)
        {
            if (!Visible || !Enabled) return;
            SelectedItem = value;
            OnClick(EventArgs.Empty);
        }

        internal override Control CreateView(ItemViewKind kind)
        {
            return ItemViews.CreateComboView(this);
        }
    }

    public class ComboBoxItemItems : IEnumerable
    {
        private readonly List<object> list = new List<object>();
        private readonly ComboBoxItem owner;

        internal ComboBoxItemItems(ComboBoxItem owner)
        {
            this.owner = owner;
        }

        public int Count
        {
            get { return list.Count; }
        }

        public object this[int index]
        {
            get { return list[index]; }
        }

        public void Add(object item)
        {
            list.Add(item);
            owner.OnViewStateChanged();
        }

        public void AddRange(object[] items)
        {
            list.AddRange(items);
            owner.OnViewStateChanged();
        }

        public void Clear()
        {
            list.Clear();
            owner.OnViewStateChanged();
        }

        public IEnumerator GetEnumerator()
        {
            return list.ToArray().GetEnumerator();
        }

        internal object[] ToArray()
        {
            return list.ToArray();
        }
    }

    public class ProgressBarItem : BaseItem
    {
        private int maximum = 100;
        private int value;

        public Color ChunkColor { get; set; }
        public Color ChunkColor2 { get; set; }
        public float ChunkGradientAngle { get; set; }
        public eMenuVisibility MenuVisibility { get; set; }
        public bool RecentlyUsed { get; set; }

        public int Maximum
        {
            get { return maximum; }
            set { maximum = value; if (this.value > maximum) this.value = maximum; OnViewStateChanged(); }
        }

        public int Value
        {
            get { return value; }
            set { this.value = value; OnViewStateChanged(); }
        }

        internal override Control CreateView(ItemViewKind kind)
        {
            return ItemViews.CreateProgressView(this);
        }
    }

    /// <summary>Shows its SubItems side by side (or under each other when Vertical).</summary>
    public class ItemContainer : BaseItem
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eHorizontalItemsAlignment HorizontalItemAlignment { get; set; }
        public int ItemSpacing { get; set; }
        public eOrientation LayoutOrientation { get; set; }
        public Size MinimumSize { get; set; }

        internal override Control CreateView(ItemViewKind kind)
        {
            return new ItemPanel(SubItems, kind, LayoutOrientation == eOrientation.Vertical, false);
        }
    }

    /// <summary>Shows its SubItems (buttons) in rows.</summary>
    public class GalleryContainer : BaseItem
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public Size DefaultSize { get; set; }
        public bool IncrementalSizing { get; set; }
        public int ItemSpacing { get; set; }
        public Size MinimumSize { get; set; }
        public bool StretchGallery { get; set; }

        internal override Control CreateView(ItemViewKind kind)
        {
            return ItemViews.CreateGalleryView(this, kind);
        }
    }

    /// <summary>Customise button of the quick toolbar: shown as nothing.</summary>
    public class QatCustomizeItem : BaseItem
    {
        public ePersonalizedMenus PersonalizedMenus { get; set; }
    }

    public class RibbonTabItemGroup : Component
    {
        public eRibbonTabGroupColor Color { get; set; }
        public string GroupTitle { get; set; } = "";
        public string Name { get; set; } = "";
        public ElementStyle Style { get; } = new ElementStyle();
    }

    public class RibbonTabItemGroupCollection : IEnumerable
    {
        private readonly List<RibbonTabItemGroup> list = new List<RibbonTabItemGroup>();

        public void AddRange(RibbonTabItemGroup[] groups)
        {
            list.AddRange(groups);
        }

        public IEnumerator GetEnumerator()
        {
            return list.GetEnumerator();
        }
    }

    /// <summary>A ribbon tab: its RibbonControl shows it as a tab button; the checked tab shows its Panel.</summary>
    public class RibbonTabItem : BaseItem
    {
        private bool isChecked;
        private RibbonPanel panel;

        public eRibbonTabColor ColorTable { get; set; }
        public RibbonTabItemGroup Group { get; set; }
        public int ImagePaddingHorizontal { get; set; }

        public RibbonPanel Panel
        {
            get { return panel; }
            set { panel = value; Ribbon_Changed(); }
        }

        /// <summary>True for the selected tab; checking a tab unchecks the others of its ribbon.</summary>
        public bool Checked
        {
            get { return isChecked; }
            set
            {
                if (isChecked == value) return;
                isChecked = value;
                RibbonControl ribbon = Ribbon;
                if (ribbon != null && value) ribbon.TabChecked(this);
                OnViewStateChanged();
                Ribbon_Changed();
            }
        }

        internal RibbonControl Ribbon
        {
            get { return OwnerCollection == null ? null : OwnerCollection.Owner as RibbonControl; }
        }

        /// <summary>A click selects the tab, then raises Click.</summary>
        internal override void OnUserClick()
        {
            Checked = true;
            OnClick(EventArgs.Empty);
        }

        internal override void OnVisibleChanged()
        {
            Ribbon_Changed();
        }

        internal override void OnOwnerChanged()
        {
            Ribbon_Changed();
        }

        private void Ribbon_Changed()
        {
            RibbonControl ribbon = Ribbon;
            if (ribbon != null) ribbon.UpdatePanels();
        }
    }

    public delegate void DockTabClosingEventHandler(object sender, DockTabClosingEventArgs e);

    public class DockTabClosingEventArgs : EventArgs
    {
        public DockTabClosingEventArgs(DockContainerItem item)
        {
            DockContainerItem = item;
        }

        public DockContainerItem DockContainerItem { get; private set; }

        /// <summary>True: the tab is removed from the bar; false: it is only hidden.</summary>
        public bool RemoveDockTab { get; set; }
    }

    /// <summary>A dock tab of a Bar: the bar shows it as a tab and shows its Control when selected.</summary>
    public class DockContainerItem : BaseItem
    {
        private Control control;
        private Image image;

        public Size DefaultFloatingSize { get; set; }

        public Image Image
        {
            get { return image; }
            set { image = value; OnViewStateChanged(); }
        }

        /// <summary>The control shown while the tab is selected; the bar holds it among its Controls.</summary>
        public Control Control
        {
            get { return control; }
            set
            {
                if (control == value) return;
                Control old = control;
                control = value;
                Bar bar = Bar;
                if (bar != null) bar.ItemControlChanged(this, old);
            }
        }

        internal Bar Bar
        {
            get { return OwnerCollection == null ? null : OwnerCollection.Owner as Bar; }
        }

        /// <summary>A click selects the tab, then raises Click.</summary>
        internal override void OnUserClick()
        {
            Bar bar = Bar;
            if (bar != null) bar.SelectedDockContainerItem = this;
            OnClick(EventArgs.Empty);
        }

        internal override void OnVisibleChanged()
        {
            Bar bar = Bar;
            if (bar != null) bar.ItemVisibleChanged(this);
        }
    }
}

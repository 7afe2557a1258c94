// Stand-in for the DevComponents.DotNetBar toolkit (commercial, not served by any registry).
// Bar: with LayoutType DockContainer it shows a row of tabs (one per visible DockContainerItem,
// each with a close button when TabNavigation is on) above the selected item's Control; otherwise it shows
// its items as a toolbar. DockSite lays its bars out side by side; DotNetBarManager finds the
// bars of its dock sites by name.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class Bar : Control, ISupportInitialize
    {
        private readonly SubItemsCollection items;
        private readonly List<BaseItem> known = new List<BaseItem>();
        private readonly ColorScheme colorScheme = new ColorScheme();
        private eLayoutType layoutType;
        private bool initializing;
        private int pendingSelectedTab = -1;
        private DockContainerItem selected;
        private FlowLayoutPanel tabStrip;
        private ItemPanel toolbar;

        public Bar()
        {
            items = new SubItemsCollection(this);
            items.Changed += OnItemsChanged;
            SetStyle(ControlStyles.ContainerControl, true);
        }

        public event DockTabClosingEventHandler DockTabClosing;

        public bool AlwaysDisplayDockTab { get; set; }
        /// <summary>
        /// CanCustomize and the CanDock and CanUndock settings are only stored in this stub and
        /// change nothing, while in DotNetBar they decide where the user may dock, undock or
        /// customize the bar.
        /// </summary>
        public bool CanCustomize { get; set; }
        public bool CanDockBottom { get; set; }
        public bool CanDockDocument { get; set; }
        public bool CanDockLeft { get; set; }
        public bool CanDockRight { get; set; }
        public bool CanDockTab { get; set; }
        public bool CanDockTop { get; set; }
        public bool CanUndock { get; set; }
        public eTabStripAlignment DockTabAlignment { get; set; }
        public bool Stretch { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public bool TabNavigation { get; set; }

        public ColorScheme ColorScheme
        {
            get { return colorScheme; }
        }

        public SubItemsCollection Items
        {
            get { return items; }
        }

        public eLayoutType LayoutType
        {
            get { return layoutType; }
            set
            {
                if (layoutType == value) return;
                layoutType = value;
                Rebuild();
            }
        }

        /// <summary>The selected dock tab; setting it shows that item's Control and hides the others.</summary>
        public DockContainerItem SelectedDockContainerItem
        {
            get { return selected; }
            set
            {
                if (value != null && !items.Contains(value)) return;
                selected = value;
                UpdateContent();
            }
        }

        public int SelectedDockTab
        {
            get { return selected == null ? pendingSelectedTab : items.IndexOf(selected); }
            set
            {
                pendingSelectedTab = value;
                if (!initializing && value >= 0 && value < items.Count)
                    SelectedDockContainerItem = items[value] as DockContainerItem;
            }
        }

        /// <summary>What the user's close button on a dock tab does: raises DockTabClosing, then
        /// removes the tab when RemoveDockTab was set, else hides it.</summary>
        public void CloseDockTab(DockContainerItem item)
        {
            if (item == null || !items.Contains(item)) return;
            DockTabClosingEventArgs e = new DockTabClosingEventArgs(item);
            DockTabClosingEventHandler h = DockTabClosing;
            if (h != null) h(this, e);
            if (e.RemoveDockTab) items.Remove(item);
            else item.Visible = false;
        }

        void ISupportInitialize.BeginInit()
        {
            initializing = true;
        }

        void ISupportInitialize.EndInit()
        {
            initializing = false;
            Rebuild();
        }

        private bool IsDockContainer
        {
            get { return layoutType == eLayoutType.DockContainer; }
        }

        public override Rectangle DisplayRectangle
        {
            get
            {
                Rectangle r = base.DisplayRectangle;
                int h = TabStripHeight();
                r.Y += h;
                r.Height = Math.Max(0, r.Height - h);
                return r;
            }
        }

        private int TabStripHeight()
        {
            if (!IsDockContainer || tabStrip == null || tabStrip.Controls.Count == 0) return 0;
            return Math.Max(26, tabStrip.GetPreferredSize(new Size(Math.Max(1, ClientSize.Width), 0)).Height);
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            if (tabStrip != null) tabStrip.Bounds = new Rectangle(0, 0, ClientSize.Width, TabStripHeight());
            base.OnLayout(levent);
        }

        private void OnItemsChanged(object sender, EventArgs e)
        {
            // A removed dock tab no longer holds its control in the bar.
            foreach (BaseItem old in known)
            {
                DockContainerItem dock = old as DockContainerItem;
                if (dock != null && !items.Contains(dock) && dock.Control != null && dock.Control.Parent == this)
                    Controls.Remove(dock.Control);
            }
            known.Clear();
            known.AddRange(items.ToArray());
            if (selected != null && !items.Contains(selected)) selected = null;
            Rebuild();
        }

        internal void ItemControlChanged(DockContainerItem item, Control old)
        {
            if (old != null && old.Parent == this) Controls.Remove(old);
            if (IsDockContainer) AttachControl(item);
            UpdateContent();
        }

        internal void ItemVisibleChanged(DockContainerItem item)
        {
            UpdateContent();
        }

        private void AttachControl(DockContainerItem item)
        {
            Control c = item.Control;
            if (c == null) return;
            c.Dock = DockStyle.Fill;
            if (c.Parent != this) Controls.Add(c);
        }

        private void Rebuild()
        {
            if (initializing) return;
            SuspendLayout();
            if (IsDockContainer)
            {
                if (toolbar != null)
                {
                    Controls.Remove(toolbar);
                    toolbar.Dispose();
                    toolbar = null;
                }
                if (tabStrip == null)
                {
                    tabStrip = new FlowLayoutPanel();
                    tabStrip.Name = "DockTabStrip";
                    tabStrip.WrapContents = true;
                    tabStrip.Margin = new Padding(0);
                    tabStrip.Padding = new Padding(0, 2, 0, 0);
                    Controls.Add(tabStrip);
                }
                Control[] old = new Control[tabStrip.Controls.Count];
                tabStrip.Controls.CopyTo(old, 0);
                tabStrip.Controls.Clear();
                foreach (Control c in old) c.Dispose();
                foreach (BaseItem item in items)
                {
                    DockContainerItem dock = item as DockContainerItem;
                    if (dock == null) continue;
                    AttachControl(dock);
                    tabStrip.Controls.Add(new DockTabView(this, dock, TabNavigation));
                }
                if (selected == null && pendingSelectedTab >= 0 && pendingSelectedTab < items.Count)
                    selected = items[pendingSelectedTab] as DockContainerItem;
            }
            else
            {
                if (tabStrip != null)
                {
                    Controls.Remove(tabStrip);
                    tabStrip.Dispose();
                    tabStrip = null;
                }
                if (toolbar == null)
                {
                    toolbar = new ItemPanel(items, ItemViewKind.Toolbar, false, false);
                    toolbar.AutoSize = false;
                    toolbar.Dock = DockStyle.Fill;
                    Controls.Add(toolbar);
                }
            }
            ResumeLayout(false);
            UpdateContent();
        }

        /// <summary>Shows the selected tab's control and hides the other tabs' controls.</summary>
        private void UpdateContent()
        {
            if (initializing || !IsDockContainer) return;
            if (selected != null && (!selected.Visible || !items.Contains(selected))) selected = null;
            if (selected == null)
            {
                foreach (BaseItem item in items)
                {
                    DockContainerItem dock = item as DockContainerItem;
                    if (dock != null && dock.Visible)
                    {
                        selected = dock;
                        break;
                    }
                }
            }
            foreach (BaseItem item in items)
            {
                DockContainerItem dock = item as DockContainerItem;
                if (dock == null) continue;
                if (dock.Control != null) dock.Control.Visible = dock == selected;
            }
            if (tabStrip != null)
                foreach (Control c in tabStrip.Controls)
                {
                    DockTabView view = c as DockTabView;
                    if (view != null) view.ShowSelected(view.Item == selected);
                }
            PerformLayout();
        }
    }

    /// <summary>One dock tab: a button that selects the item and, for document bars, a close button.</summary>
    internal class DockTabView : FlowLayoutPanel
    {
        private readonly Bar bar;
        private readonly DockContainerItem item;
        private readonly Button tab = new Button();
        private readonly Button close;
        private Image shownSource;

        internal DockTabView(Bar bar, DockContainerItem item, bool closable)
        {
            this.bar = bar;
            this.item = item;
            AutoSize = true;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;
            WrapContents = false;
            Margin = new Padding(0, 0, 2, 0);
            Padding = new Padding(0);
            tab.Margin = new Padding(0);
            tab.UseMnemonic = true;
            tab.TextImageRelation = TextImageRelation.ImageBeforeText;
            tab.Click += delegate { item.PerformClick(); };
            Controls.Add(tab);
            if (closable)
            {
                close = new Button();
                close.Name = "CloseDockTab";
                close.Text = "x";
                close.Margin = new Padding(0);
                close.Size = new Size(20, 24);
                close.Click += delegate { if (item.Enabled) this.bar.CloseDockTab(item); };
                Controls.Add(close);
            }
            item.ViewStateChanged += OnItemChanged;
            Sync();
        }

        internal DockContainerItem Item
        {
            get { return item; }
        }

        internal void ShowSelected(bool isSelected)
        {
            tab.BackColor = isSelected ? SystemColors.Window : SystemColors.Control;
            tab.UseVisualStyleBackColor = !isSelected;
        }

        private void OnItemChanged(object sender, EventArgs e)
        {
            if (!IsDisposed) Sync();
        }

        private void Sync()
        {
            Visible = item.Visible;
            Enabled = item.Enabled;
            tab.Text = ItemViews.DisplayText(item.Text);
            tab.Name = item.Name;
            if (item.Image != shownSource)
            {
                shownSource = item.Image;
                tab.Image = ItemViews.Fit(item.Image, 16);
            }
            Size text = TextRenderer.MeasureText(tab.Text.Length == 0 ? " " : tab.Text.Replace("&", ""), tab.Font);
            tab.Size = new Size(text.Width + (tab.Image != null ? tab.Image.Width + 4 : 0) + 14, 24);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) item.ViewStateChanged -= OnItemChanged;
            base.Dispose(disposing);
        }
    }

    public class DocumentBaseContainer
    {
    }

    public class DocumentBarContainer : DocumentBaseContainer
    {
        public DocumentBarContainer(Bar bar, int width, int height)
        {
            Bar = bar;
            Width = width;
            Height = height;
        }

        internal Bar Bar { get; private set; }
        internal int Width { get; private set; }
        internal int Height { get; private set; }
    }

    public class DocumentDockContainer : DocumentBaseContainer
    {
        public DocumentDockContainer()
        {
            Documents = new DocumentBaseContainer[0];
        }

        public DocumentDockContainer(DocumentBaseContainer[] documents, eOrientation orientation)
        {
            Documents = documents ?? new DocumentBaseContainer[0];
            Orientation = orientation;
        }

        internal DocumentBaseContainer[] Documents { get; private set; }
        internal eOrientation Orientation { get; private set; }
    }

    /// <summary>Holds bars; with a DocumentDockContainer it puts them side by side (or under each
    /// other), each keeping its width (height) and the last one taking the rest.</summary>
    public class DockSite : Control
    {
        private DocumentDockContainer documentDockContainer;

        public DockSite()
        {
            SetStyle(ControlStyles.ContainerControl, true);
        }

        public DocumentDockContainer DocumentDockContainer
        {
            get { return documentDockContainer; }
            set
            {
                documentDockContainer = value;
                if (value != null)
                    foreach (DocumentBaseContainer d in value.Documents)
                    {
                        DocumentBarContainer b = d as DocumentBarContainer;
                        if (b != null && b.Bar != null) b.Bar.Dock = DockStyle.None;
                    }
                PerformLayout();
            }
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            base.OnLayout(levent);
            if (documentDockContainer == null) return;
            List<Bar> bars = new List<Bar>();
            foreach (DocumentBaseContainer d in documentDockContainer.Documents)
            {
                DocumentBarContainer b = d as DocumentBarContainer;
                if (b != null && b.Bar != null && b.Bar.Parent == this && b.Bar.Visible) bars.Add(b.Bar);
            }
            Rectangle r = DisplayRectangle;
            bool vertical = documentDockContainer.Orientation == eOrientation.Vertical;
            int pos = vertical ? r.Top : r.Left;
            for (int i = 0; i < bars.Count; i++)
            {
                Bar bar = bars[i];
                bool last = i == bars.Count - 1;
                if (vertical)
                {
                    int h = last ? r.Bottom - pos : Math.Min(bar.Height, Math.Max(0, r.Bottom - pos));
                    bar.SetBounds(r.Left, pos, r.Width, Math.Max(0, h));
                    pos += h + 3;
                }
                else
                {
                    int w = last ? r.Right - pos : Math.Min(bar.Width, Math.Max(0, r.Right - pos));
                    bar.SetBounds(pos, r.Top, Math.Max(0, w), r.Height);
                    pos += w + 3;
                }
            }
        }
    }

    /// <summary>Knows the dock sites of a form; Bars are the bars in those sites.</summary>
    public class DotNetBarManager : Component
    {
        private readonly BarsCollection bars;

        public DotNetBarManager(IContainer container)
        {
            if (container != null) container.Add(this);
            bars = new BarsCollection(this);
        }

        public ShortcutsCollection AutoDispatchShortcuts { get; } = new ShortcutsCollection();
        public DockSite BottomDockSite { get; set; }
        public string DefinitionName { get; set; } = "";
        public bool EnableFullSizeDock { get; set; }
        public DockSite FillDockSite { get; set; }
        public DockSite LeftDockSite { get; set; }
        public string LicenseKey { get; set; } = "";
        public Form ParentForm { get; set; }
        public DockSite RightDockSite { get; set; }
        /// <summary>
        /// Style is only stored here and has no effect on drawing, whereas in DotNetBar it selects
        /// the visual style of the managed bars.
        /// </summary>
        public eDotNetBarStyle Style { get; set; }
        public DockSite ToolbarBottomDockSite { get; set; }
        public DockSite ToolbarLeftDockSite { get; set; }
        public DockSite ToolbarRightDockSite { get; set; }
        public DockSite ToolbarTopDockSite { get; set; }
        public DockSite TopDockSite { get; set; }
        public bool UseGlobalColorScheme { get; set; }

        public BarsCollection Bars
        {
            get { return bars; }
        }

        internal List<Bar> FindBars()
        {
            List<Bar> found = new List<Bar>();
            DockSite[] sites =
            {
                TopDockSite, BottomDockSite, LeftDockSite, RightDockSite, FillDockSite,
                ToolbarTopDockSite, ToolbarBottomDockSite, ToolbarLeftDockSite, ToolbarRightDockSite
            };
            foreach (DockSite site in sites)
            {
                if (site == null) continue;
                foreach (Control c in site.Controls)
                {
                    Bar bar = c as Bar;
                    if (bar != null && !found.Contains(bar)) found.Add(bar);
                }
            }
            return found;
        }
    }

    /// <summary>The bars of a DotNetBarManager, looked up by Name.</summary>
    public class BarsCollection : IEnumerable
    {
        private readonly DotNetBarManager manager;

        internal BarsCollection(DotNetBarManager manager)
        {
            this.manager = manager;
        }

        public int Count
        {
            get { return manager.FindBars().Count; }
        }

        public Bar this[int index]
        {
            get { return manager.FindBars()[index]; }
        }

        /// <summary>The bar with this Name, or Nothing.</summary>
        public Bar this[string name]
        {
            get
            {
                foreach (Bar bar in manager.FindBars())
                    if (bar.Name == name) return bar;
                return null;
            }
        }

        /// <summary>Takes the bar out of its dock site.</summary>
        public void Remove(Bar bar)
        {
            if (bar != null && bar.Parent != null && manager.FindBars().Contains(bar)) bar.Parent.Controls.Remove(bar);
        }

        public IEnumerator GetEnumerator()
        {
            return manager.FindBars().GetEnumerator();
        }
    }
}

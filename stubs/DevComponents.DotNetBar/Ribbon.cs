// Stand-in for the DevComponents.DotNetBar toolkit (commercial, not served by any registry).
// RibbonControl: a quick toolbar row (QuickToolbarItems plus the items named in QatLayout) and a
// tab row (a button per RibbonTabItem, then its other items) above the checked tab's RibbonPanel.
// RibbonBar shows its items as buttons with its Text as a caption below.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>
    /// Builds the ribbon from ordinary WinForms controls. A FlowLayoutPanel of buttons holds the
    /// tabs, and an item panel holds the quick toolbar. When shown, these two rows shrink
    /// DisplayRectangle by 30 and 26 pixels, and the checked tab's RibbonPanel fills the space left
    /// below them. The library's RibbonControl paints its tabs and quick access toolbar itself
    /// instead of using child buttons.
    /// </summary>
    public class RibbonControl : Control
    {
        private const int QatHeight = 30;
        private const int TabRowHeight = 26;

        private readonly SubItemsCollection items;
        private readonly SubItemsCollection quickToolbarItems;
        private readonly ItemPanel qatRow;
        private readonly FlowLayoutPanel tabRow;
        private string qatLayout = "";
        private bool captionVisible;
        private bool updating;

        public RibbonControl()
        {
            SetStyle(ControlStyles.ContainerControl, true);
            items = new SubItemsCollection(this);
            quickToolbarItems = new SubItemsCollection(this);
            qatRow = new ItemPanel(QatItems, ItemViewKind.Quick, false, false);
            qatRow.AutoSize = false;
            qatRow.Name = "QuickToolbar";
            tabRow = new FlowLayoutPanel();
            tabRow.Name = "RibbonTabs";
            tabRow.WrapContents = false;
            tabRow.Margin = new Padding(0);
            tabRow.Padding = new Padding(0, 1, 0, 0);
            Controls.Add(qatRow);
            Controls.Add(tabRow);
            items.Changed += delegate { RebuildTabs(); };
            quickToolbarItems.Changed += delegate { qatRow.Rebuild(); PerformLayout(); };
            RebuildTabs();
        }

        /// <summary>
        /// These settings, through TabGroupsVisible, are only stored and nothing in this stub reads
        /// them. So anti-aliasing, key tips, end-user customizing and tab groups have no effect
        /// here, while the library's RibbonControl uses them when drawing and handling input.
        /// </summary>
        public bool AntiAlias { get; set; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public bool CanCustomize { get; set; }
        public bool EnableQatPlacement { get; set; }
        public Font KeyTipsFont { get; set; }
        public bool MdiSystemItemVisible { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public int TabGroupHeight { get; set; }
        public RibbonTabItemGroupCollection TabGroups { get; } = new RibbonTabItemGroupCollection();
        public bool TabGroupsVisible { get; set; }

        public bool CaptionVisible
        {
            get { return captionVisible; }
            set { captionVisible = value; PerformLayout(); }
        }

        public SubItemsCollection Items
        {
            get { return items; }
        }

        public SubItemsCollection QuickToolbarItems
        {
            get { return quickToolbarItems; }
        }

        /// <summary>Comma-separated item names ("0,ButtonNew,ButtonOpen"); the named items of the
        /// ribbon (also those inside the start button's menu) are shown in the quick toolbar too.</summary>
        public string QatLayout
        {
            get { return qatLayout; }
            set
            {
                qatLayout = value ?? "";
                qatRow.Rebuild();
                PerformLayout();
            }
        }

        private IList<BaseItem> QatItems()
        {
            List<BaseItem> list = new List<BaseItem>(quickToolbarItems.ToArray());
            if (qatLayout == null) return list;
            foreach (string part in qatLayout.Split(','))
            {
                string name = part.Trim();
                if (name.Length == 0) continue;
                BaseItem found = FindItem(name);
                if (found != null && !list.Contains(found)) list.Add(found);
            }
            return list;
        }

        private BaseItem FindItem(string name)
        {
            BaseItem found = FindItem(quickToolbarItems, name);
            if (found == null) found = FindItem(items, name);
            if (found == null) found = FindItem(Controls, name);
            return found;
        }

        private static BaseItem FindItem(SubItemsCollection collection, string name)
        {
            foreach (BaseItem item in collection)
            {
                if (string.Equals(item.Name, name, StringComparison.OrdinalIgnoreCase)) return item;
                BaseItem found = FindItem(item.SubItems, name);
                if (found != null) return found;
            }
            return null;
        }

        private static BaseItem FindItem(Control.ControlCollection controls, string name)
        {
            foreach (Control c in controls)
            {
                RibbonBar bar = c as RibbonBar;
                BaseItem found = bar != null ? FindItem(bar.Items, name) : FindItem(c.Controls, name);
                if (found != null) return found;
            }
            return null;
        }

        private bool ShowsQat
        {
            get { return captionVisible || qatRow.Controls.Count > 0; }
        }

        private bool ShowsTabRow
        {
            get { return tabRow.Controls.Count > 0; }
        }

        private int HeaderHeight
        {
            get { return (ShowsQat ? QatHeight : 0) + (ShowsTabRow ? TabRowHeight : 0); }
        }

        public override Rectangle DisplayRectangle
        {
            get
            {
                Rectangle r = base.DisplayRectangle;
                int h = HeaderHeight;
                r.Y += h;
                r.Height = Math.Max(0, r.Height - h);
                return r;
            }
        }

        protected override void OnLayout(LayoutEventArgs levent)
        {
            int qat = ShowsQat ? QatHeight : 0;
            qatRow.Visible = qat > 0;
            qatRow.Bounds = new Rectangle(0, 0, ClientSize.Width, qat);
            tabRow.Visible = ShowsTabRow;
            tabRow.Bounds = new Rectangle(0, qat, ClientSize.Width, ShowsTabRow ? TabRowHeight : 0);
            base.OnLayout(levent);
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control is RibbonPanel) UpdatePanels();
        }

        private void RebuildTabs()
        {
            tabRow.SuspendLayout();
            Control[] old = new Control[tabRow.Controls.Count];
            tabRow.Controls.CopyTo(old, 0);
            tabRow.Controls.Clear();
            foreach (Control c in old) c.Dispose();
            foreach (BaseItem item in items)
            {
                RibbonTabItem tab = item as RibbonTabItem;
                if (tab != null) tabRow.Controls.Add(new RibbonTabView(tab));
            }
            foreach (BaseItem item in items)
            {
                if (item is RibbonTabItem) continue;
                Control view = item.CreateView(ItemViewKind.Toolbar);
                if (view != null) tabRow.Controls.Add(view);
            }
            tabRow.ResumeLayout(true);
            UpdatePanels();
        }

        /// <summary>A tab was checked: the others are unchecked.</summary>
        internal void TabChecked(RibbonTabItem tab)
        {
            if (updating) return;
            updating = true;
            try
            {
                foreach (BaseItem item in items)
                {
                    RibbonTabItem other = item as RibbonTabItem;
                    if (other != null && other != tab) other.Checked = false;
                }
            }
            finally
            {
                updating = false;
            }
            UpdatePanels();
        }

        /// <summary>Shows the checked tab's panel (the first visible tab when none is checked).</summary>
        internal void UpdatePanels()
        {
            if (updating) return;
            RibbonTabItem selected = null;
            RibbonTabItem firstVisible = null;
            foreach (BaseItem item in items)
            {
                RibbonTabItem tab = item as RibbonTabItem;
                if (tab == null || !tab.Visible) continue;
                if (firstVisible == null) firstVisible = tab;
                if (tab.Checked && selected == null) selected = tab;
            }
            if (selected == null && firstVisible != null)
            {
                firstVisible.Checked = true;
                return;
            }
            foreach (BaseItem item in items)
            {
                RibbonTabItem tab = item as RibbonTabItem;
                if (tab == null || tab.Panel == null) continue;
                if (tab.Panel.Parent == this) tab.Panel.Dock = DockStyle.Fill;
                tab.Panel.Visible = tab == selected;
            }
            foreach (Control c in tabRow.Controls)
            {
                RibbonTabView view = c as RibbonTabView;
                if (view != null) view.ShowSelected(view.Tab == selected);
            }
            PerformLayout();
        }
    }

    /// <summary>A ribbon tab shown as a button; a click selects it.</summary>
    internal class RibbonTabView : Button
    {
        private readonly RibbonTabItem tab;

        internal RibbonTabView(RibbonTabItem tab)
        {
            this.tab = tab;
            Margin = new Padding(1, 0, 1, 0);
            UseMnemonic = true;
            tab.ViewStateChanged += OnItemChanged;
            Sync();
        }

        internal RibbonTabItem Tab
        {
            get { return tab; }
        }

        internal void ShowSelected(bool isSelected)
        {
            BackColor = isSelected ? SystemColors.Window : SystemColors.Control;
            UseVisualStyleBackColor = !isSelected;
        }

        private void OnItemChanged(object sender, EventArgs e)
        {
            if (!IsDisposed) Sync();
        }

        private void Sync()
        {
            Name = tab.Name;
            Text = ItemViews.DisplayText(tab.Text);
            Visible = tab.Visible;
            Enabled = tab.Enabled;
            Size text = TextRenderer.MeasureText(Text.Length == 0 ? " " : Text.Replace("&", ""), Font);
            Size = new Size(text.Width + 16, 24);
        }

        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            tab.PerformClick();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) tab.ViewStateChanged -= OnItemChanged;
            base.Dispose(disposing);
        }
    }

    /// <summary>The page of a ribbon tab (a plain panel).</summary>
    public class RibbonPanel : Panel
    {
        /// <summary>
        /// Both settings are only stored, and the panel paints as a plain Panel, unlike the
        /// library's RibbonPanel, which draws its colour scheme.
        /// </summary>
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public ElementStyle Style { get; } = new ElementStyle();
    }

    /// <summary>A group of items on a ribbon page, shown as buttons with the bar's Text below them.</summary>
    public class RibbonBar : Control
    {
        private readonly SubItemsCollection items;
        private readonly Label title = new Label();

        public RibbonBar()
        {
            SetStyle(ControlStyles.ContainerControl, true);
            items = new SubItemsCollection(this);
            ItemPanel panel = new ItemPanel(items, ItemViewKind.RibbonBar, false, false);
            panel.AutoSize = false;
            panel.Dock = DockStyle.Fill;
            title.Dock = DockStyle.Bottom;
            title.Height = 15;
            title.TextAlign = ContentAlignment.MiddleCenter;
            title.UseMnemonic = false;
            Controls.Add(panel);
            Controls.Add(title);
        }

        /// <summary>
        /// AutoOverflowEnabled, ResizeItemsToFit and Style are stored and never read here. Items
        /// are neither resized to fit nor collapsed into an overflow button when space runs short,
        /// as the library's RibbonBar can do.
        /// </summary>
        public bool AutoOverflowEnabled { get; set; }
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public string LicenseKey { get; set; } = "";
        public bool ResizeItemsToFit { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public ElementStyle TitleStyle { get; } = new ElementStyle();

        public SubItemsCollection Items
        {
            get { return items; }
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            title.Text = Text;
        }
    }
}

// Stand-in for the DevComponents.DotNetBar toolkit (commercial, not served by any registry).
// How items are shown: each item becomes a plain WinForms control (Button, Label, CheckBox,
// ComboBox, ProgressBar, or a FlowLayoutPanel for containers) that follows the item's state;
// a button's SubItems open as a ContextMenuStrip.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    /// <summary>Where a view is shown: a toolbar row, a ribbon bar (image above text) or a quick toolbar.</summary>
    internal enum ItemViewKind
    {
        Toolbar,
        RibbonBar,
        Quick
    }

    internal static class ItemViews
    {
        private static ToolTip tips;

        internal static ToolTip Tips
        {
            get { return tips ?? (tips = new ToolTip()); }
        }

        /// <summary>The item's text without markup tags and line breaks (with lineBreaks: br and p tags as line breaks).</summary>
        internal static string DisplayText(string text, bool lineBreaks = false)
        {
            if (string.IsNullOrEmpty(text)) return "";
            string s = text.Replace("\r", " ").Replace("\n", " ");
            // Markup tags are dropped here, and only br and p tags become line breaks, and only
            // when asked. DotNetBar, when markup is on for an item, renders tags such as b, i and
            // font as formatted text instead of removing them.
            if (lineBreaks) s = Regex.Replace(s, "<(br|p)\\b[^>]*>", "\n", RegexOptions.IgnoreCase);
            return Regex.Replace(Regex.Replace(s, "<[^>]*>", ""), " *\n *", "\n").Trim();
        }

        /// <summary>The image itself when it fits in max x max, else a copy scaled down to fit.</summary>
        internal static Image Fit(Image image, int max)
        {
            if (image == null || max <= 0 || (image.Width <= max && image.Height <= max)) return image;
            double f = Math.Min((double)max / image.Width, (double)max / image.Height);
            return Resize(image, new Size(Math.Max(1, (int)(image.Width * f)), Math.Max(1, (int)(image.Height * f))));
        }

        internal static Image Resize(Image image, Size size)
        {
            if (image == null || image.Size == size) return image;
            return new Bitmap(image, size);
        }

        internal static Control CreateButtonView(ButtonItem item, ItemViewKind kind)
        {
            ItemButton main = new ItemButton(item, kind, false);
            if (!HasPopup(item) || item.AutoExpandOnClick || item is ColorPickerDropDown) return main;
            // A button with sub items: the button clicks, the arrow beside it opens the sub items.
            FlowLayoutPanel split = new FlowLayoutPanel();
            split.AutoSize = true;
            split.AutoSizeMode = AutoSizeMode.GrowAndShrink;
            split.WrapContents = false;
            split.Margin = new Padding(2);
            split.Padding = new Padding(0);
            main.Margin = new Padding(0);
            ItemButton arrow = new ItemButton(item, kind, true);
            arrow.Margin = new Padding(0);
            split.Controls.Add(main);
            split.Controls.Add(arrow);
            split.Visible = item.Visible;
            EventHandler sync = delegate { if (!split.IsDisposed) split.Visible = item.Visible; };
            item.ViewStateChanged += sync;
            split.Disposed += delegate { item.ViewStateChanged -= sync; };
            return split;
        }

        /// <summary>A view of the item that is on screen now, or null.</summary>
        internal static Control FindView(BaseItem item)
        {
            foreach (Control view in item.Views)
                if (!view.IsDisposed && view.IsHandleCreated && view.Visible) return view;
            return null;
        }

        internal static bool HasPopup(BaseItem item)
        {
            foreach (BaseItem sub in item.SubItems)
                if (sub.Visible) return true;
            return false;
        }

        /// <summary>A user's click on a button view.</summary>
        internal static void ButtonClicked(ButtonItem item, Control view, bool arrow)
        {
            if (arrow)
            {
                ShowMenu(item, view);
                return;
            }
            item.PerformClick();
            if (view.IsDisposed) return;
            ColorPickerDropDown picker = item as ColorPickerDropDown;
            if (picker != null)
            {
                if (picker.AutoExpandOnClick && picker.Enabled)
                {
                    // In this stub, a click on an auto-expanding colour picker opens the standard
                    // Windows colour dialog. DotNetBar's ColorPickerDropDown opens its own
                    // drop-down palette of colours instead.
                    using (ColorDialog dialog = new ColorDialog())
                    {
                        dialog.Color = picker.SelectedColor;
                        if (dialog.ShowDialog(view.FindForm()) == DialogResult.OK) picker.SelectedColor = dialog.Color;
                    }
                }
                return;
            }
            if (item.AutoExpandOnClick && HasPopup(item)) ShowMenu(item, view);
        }

        /// <summary>Opens the item's sub items as a menu under the view.</summary>
        internal static void ShowMenu(BaseItem item, Control view)
        {
            ContextMenuStrip menu = new ContextMenuStrip();
            AddMenuItems(menu.Items, item.SubItems, menu);
            if (menu.Items.Count == 0)
            {
                menu.Dispose();
                return;
            }
            menu.Closed += delegate
            {
                if (!view.IsDisposed && view.IsHandleCreated) view.BeginInvoke((MethodInvoker)menu.Dispose);
            };
            menu.Show(view, new Point(0, view.Height));
        }

        private static void AddMenuItems(ToolStripItemCollection target, SubItemsCollection items, ContextMenuStrip root)
        {
            foreach (BaseItem item in items)
            {
                if (!item.Visible) continue;
                if (item is ItemContainer || item is GalleryContainer)
                {
                    AddSeparator(target);
                    AddMenuItems(target, item.SubItems, root);
                    continue;
                }
                ButtonItem button = item as ButtonItem;
                if (button != null)
                {
                    if (button.BeginGroup) AddSeparator(target);
                    ToolStripMenuItem mi = new ToolStripMenuItem(DisplayText(button.Text), Fit(button.Image, 16));
                    mi.Enabled = button.Enabled;
                    if (HasPopup(button))
                        AddMenuItems(mi.DropDownItems, button.SubItems, root);
                    else
                        mi.Click += delegate { root.Close(); button.PerformClick(); };
                    target.Add(mi);
                    continue;
                }
                CheckBoxItem check = item as CheckBoxItem;
                if (check != null)
                {
                    ToolStripMenuItem mi = new ToolStripMenuItem(DisplayText(check.Text));
                    mi.Checked = check.Checked;
                    mi.Enabled = check.Enabled;
                    mi.Click += delegate { root.Close(); check.PerformClick(); };
                    target.Add(mi);
                    continue;
                }
                LabelItem label = item as LabelItem;
                if (label != null)
                {
                    target.Add(new ToolStripLabel(DisplayText(label.Text)));
                    continue;
                }
                ComboBoxItem combo = item as ComboBoxItem;
                if (combo != null)
                {
                    ToolStripComboBox box = new ToolStripComboBox();
                    box.DropDownStyle = ComboBoxStyle.DropDownList;
                    box.Items.AddRange(combo.Items.ToArray());
                    box.SelectedItem = combo.SelectedItem;
                    box.Enabled = combo.Enabled;
                    box.ToolTipText = DisplayText(combo.Text);
                    box.SelectedIndexChanged += delegate { combo.ChooseByUser(box.SelectedItem); };
                    target.Add(box);
                }
            }
            while (target.Count > 0 && target[target.Count - 1] is ToolStripSeparator) target.RemoveAt(target.Count - 1);
        }

        private static void AddSeparator(ToolStripItemCollection target)
        {
            if (target.Count > 0 && !(target[target.Count - 1] is ToolStripSeparator)) target.Add(new ToolStripSeparator());
        }

        internal static Control CreateLabelView(LabelItem item)
        {
            return new ItemLabel(item);
        }

        internal static Control CreateCheckBoxView(CheckBoxItem item)
        {
            return new ItemCheckBox(item);
        }

        internal static Control CreateComboView(ComboBoxItem item)
        {
            return new ItemComboBox(item);
        }

        internal static Control CreateProgressView(ProgressBarItem item)
        {
            return new ItemProgressBar(item);
        }

        internal static Control CreateGalleryView(GalleryContainer gallery, ItemViewKind kind)
        {
            ItemPanel panel = new ItemPanel(gallery.SubItems, kind, false, true);
            panel.AutoSize = false;
            panel.AutoScroll = true;
            panel.BorderStyle = BorderStyle.FixedSingle;
            Size size = gallery.DefaultSize;
            if (size.Width < gallery.MinimumSize.Width) size.Width = gallery.MinimumSize.Width;
            if (size.Height < gallery.MinimumSize.Height) size.Height = gallery.MinimumSize.Height;
            panel.Size = size.Width > 0 && size.Height > 0 ? size : new Size(250, 140);
            panel.Visible = gallery.Visible;
            if (gallery.StretchGallery)
            {
                // The gallery takes the whole room of the row that holds it.
                Size least = panel.Size;
                EventHandler fit = delegate
                {
                    Control host = panel.Parent;
                    if (host == null || panel.IsDisposed) return;
                    panel.Size = new Size(Math.Max(least.Width, host.ClientSize.Width - panel.Margin.Horizontal),
                        Math.Max(least.Height, host.ClientSize.Height - panel.Margin.Vertical));
                };
                Control watched = null;
                panel.ParentChanged += delegate
                {
                    if (watched != null) watched.Resize -= fit;
                    watched = panel.Parent;
                    if (watched != null) watched.Resize += fit;
                    fit(panel, EventArgs.Empty);
                };
                panel.Disposed += delegate { if (watched != null) watched.Resize -= fit; };
            }
            return panel;
        }
    }

    /// <summary>A row or column of item views; it follows its items when they are added or removed.</summary>
    internal class ItemPanel : FlowLayoutPanel
    {
        private readonly Func<IList<BaseItem>> source;
        private readonly SubItemsCollection collection;
        private readonly ItemViewKind kind;
        private readonly List<BaseItem> watched = new List<BaseItem>();

        internal ItemPanel(SubItemsCollection items, ItemViewKind kind, bool vertical, bool wrap)
            : this(delegate { return items.ToArray(); }, kind, vertical, wrap)
        {
            collection = items;
            collection.Changed += OnItemsChanged;
        }

        internal ItemPanel(Func<IList<BaseItem>> source, ItemViewKind kind, bool vertical, bool wrap)
        {
            this.source = source;
            this.kind = kind;
            FlowDirection = vertical ? FlowDirection.TopDown : FlowDirection.LeftToRight;
            WrapContents = wrap;
            AutoSize = true;
            AutoSizeMode = AutoSizeMode.GrowAndShrink;
            Margin = new Padding(0);
            Padding = new Padding(0);
            Rebuild();
        }

        private void OnItemsChanged(object sender, EventArgs e)
        {
            if (!IsDisposed) Rebuild();
        }

        /// <summary>Makes the views again from the current items.</summary>
        internal void Rebuild()
        {
            SuspendLayout();
            Unwatch();
            Control[] old = new Control[Controls.Count];
            Controls.CopyTo(old, 0);
            Controls.Clear();
            foreach (Control c in old) c.Dispose();
            foreach (BaseItem item in source())
            {
                Control view = item.CreateView(kind);
                if (view != null) Controls.Add(view);
                if (item is ButtonItem)
                {
                    // A button's view depends on whether it has sub items.
                    item.SubItems.Changed += OnItemsChanged;
                    watched.Add(item);
                }
            }
            ResumeLayout(true);
        }

        private void Unwatch()
        {
            foreach (BaseItem item in watched) item.SubItems.Changed -= OnItemsChanged;
            watched.Clear();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                Unwatch();
                if (collection != null) collection.Changed -= OnItemsChanged;
            }
            base.Dispose(disposing);
        }
    }

    /// <summary>A ButtonItem shown as a Button (or as the arrow that opens its sub items).</summary>
    internal class ItemButton : Button
    {
        private readonly ButtonItem item;
        private readonly ItemViewKind kind;
        private readonly bool arrow;
        private Image shownSource;
        private Size shownSize;

        internal ItemButton(ButtonItem item, ItemViewKind kind, bool arrow)
        {
            this.item = item;
            this.kind = kind;
            this.arrow = arrow;
            Margin = new Padding(2);
            UseMnemonic = true;
            item.ViewStateChanged += OnItemChanged;
            if (!arrow) item.Views.Add(this);
            Sync();
        }

        internal ButtonItem Item
        {
            get { return item; }
        }

        private void OnItemChanged(object sender, EventArgs e)
        {
            if (IsDisposed) return;
            if (InvokeRequired) BeginInvoke((MethodInvoker)Sync);
            else Sync();
        }

        private void Sync()
        {
            Visible = item.Visible;
            Enabled = item.Enabled;
            if (arrow)
            {
                // In this stub the sub-item arrow is a second, separate Button labelled "v".
                // DotNetBar draws the expand arrow as part of the same button item.
                Text = "v";
                Image = null;
                Size = new Size(18, PreferredButtonSize().Height);
                return;
            }
            Text = ItemViews.DisplayText(item.Text);
            Name = item.Name;
            int max = kind == ItemViewKind.RibbonBar ? 32 : kind == ItemViewKind.Quick ? 24 : 20;
            if (item.Image != shownSource || item.ImageFixedSize != shownSize)
            {
                shownSource = item.Image;
                shownSize = item.ImageFixedSize;
                // The shown image follows only Image and ImageFixedSize here; DisabledImage and
                // ColorTable are never read. DotNetBar uses them when painting the button, for
                // example showing DisabledImage while the item is disabled.
                Image = item.ImageFixedSize.IsEmpty ? ItemViews.Fit(item.Image, max) : ItemViews.Resize(item.Image, item.ImageFixedSize);
            }
            if (item.ImagePosition == eImagePosition.Top) TextImageRelation = TextImageRelation.ImageAboveText;
            else if (item.ImagePosition == eImagePosition.Bottom) TextImageRelation = TextImageRelation.TextAboveImage;
            else if (kind == ItemViewKind.RibbonBar && Image != null) TextImageRelation = TextImageRelation.ImageAboveText;
            else TextImageRelation = TextImageRelation.ImageBeforeText;
            ColorPickerDropDown picker = item as ColorPickerDropDown;
            if (picker != null && !picker.ForeColor.IsEmpty) ForeColor = picker.ForeColor;
            ItemViews.Tips.SetToolTip(this, string.IsNullOrEmpty(item.Tooltip) ? null : item.Tooltip);
            Size = item.FixedSize.IsEmpty ? PreferredButtonSize() : item.FixedSize;
        }

        private Size PreferredButtonSize()
        {
            Size text = TextRenderer.MeasureText(Text.Length == 0 ? " " : Text.Replace("&", ""), Font);
            Size image = Image == null ? Size.Empty : Image.Size;
            int w, h;
            if (TextImageRelation == TextImageRelation.ImageAboveText || TextImageRelation == TextImageRelation.TextAboveImage)
            {
                w = Math.Max(text.Width, image.Width);
                h = text.Height + image.Height + 2;
            }
            else
            {
                w = text.Width + image.Width + (image.Width > 0 ? 4 : 0);
                h = Math.Max(text.Height, image.Height);
            }
            return new Size(w + 14, Math.Max(h + 8, 23));
        }

        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            ItemViews.ButtonClicked(item, this, arrow);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (!arrow) item.RaiseMouseDown(e);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                item.ViewStateChanged -= OnItemChanged;
                item.Views.Remove(this);
            }
            base.Dispose(disposing);
        }
    }

    internal class ItemLabel : Label
    {
        private readonly LabelItem item;

        internal ItemLabel(LabelItem item)
        {
            this.item = item;
            Margin = new Padding(3, 5, 3, 3);
            UseMnemonic = false;
            item.ViewStateChanged += OnItemChanged;
            Sync();
        }

        private void OnItemChanged(object sender, EventArgs e)
        {
            if (IsDisposed) return;
            if (InvokeRequired) BeginInvoke((MethodInvoker)Sync);
            else Sync();
        }

        private void Sync()
        {
            Name = item.Name;
            Text = ItemViews.DisplayText(item.Text);
            Visible = item.Visible;
            Enabled = item.Enabled;
            // Only the item's padding and width reach the label. BorderType, BorderSide and
            // WordWrap are ignored in this stub, whereas DotNetBar's LabelItem draws the chosen
            // border and wraps its text when WordWrap is set.
            Padding = new Padding(item.PaddingLeft, item.PaddingTop, item.PaddingRight, item.PaddingBottom);
            if (item.Width > 0)
            {
                AutoSize = false;
                Width = item.Width;
            }
            else
            {
                AutoSize = true;
            }
        }

        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            item.PerformDoubleClick();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) item.ViewStateChanged -= OnItemChanged;
            base.Dispose(disposing);
        }
    }

    internal class ItemCheckBox : CheckBox
    {
        private readonly CheckBoxItem item;

        internal ItemCheckBox(CheckBoxItem item)
        {
            this.item = item;
            AutoSize = true;
            AutoCheck = false;
            Margin = new Padding(3, 4, 3, 3);
            item.ViewStateChanged += OnItemChanged;
            Sync();
        }

        private void OnItemChanged(object sender, EventArgs e)
        {
            if (!IsDisposed) Sync();
        }

        private void Sync()
        {
            Name = item.Name;
            Text = ItemViews.DisplayText(item.Text);
            Checked = item.Checked;
            Visible = item.Visible;
            Enabled = item.Enabled;
        }

        protected override void OnClick(EventArgs e)
        {
            base.OnClick(e);
            item.PerformClick();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) item.ViewStateChanged -= OnItemChanged;
            base.Dispose(disposing);
        }
    }

    internal class ItemComboBox : ComboBox
    {
        private readonly ComboBoxItem item;
        private bool syncing;

        internal ItemComboBox(ComboBoxItem item)
        {
            this.item = item;
            DropDownStyle = ComboBoxStyle.DropDownList;
            Width = 120;
            Margin = new Padding(2, 3, 2, 2);
            item.ViewStateChanged += OnItemChanged;
            Sync();
        }

        private void OnItemChanged(object sender, EventArgs e)
        {
            if (!IsDisposed) Sync();
        }

        private void Sync()
        {
            syncing = true;
            try
            {
                Name = item.Name;
                Visible = item.Visible;
                Enabled = item.Enabled;
                object[] values = item.Items.ToArray();
                bool same = values.Length == Items.Count;
                for (int i = 0; same && i < values.Length; i++) same = ReferenceEquals(values[i], Items[i]);
                if (!same)
                {
                    Items.Clear();
                    Items.AddRange(values);
                }
                SelectedItem = item.SelectedItem;
            }
            finally
            {
                syncing = false;
            }
        }

        protected override void OnSelectionChangeCommitted(EventArgs e)
        {
            base.OnSelectionChangeCommitted(e);
            if (!syncing) item.ChooseByUser(SelectedItem);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) item.ViewStateChanged -= OnItemChanged;
            base.Dispose(disposing);
        }
    }

    internal class ItemProgressBar : ProgressBar
    {
        private readonly ProgressBarItem item;

        internal ItemProgressBar(ProgressBarItem item)
        {
            this.item = item;
            Size = new Size(120, 16);
            Margin = new Padding(3, 4, 3, 3);
            item.ViewStateChanged += OnItemChanged;
            Sync();
        }

        private void OnItemChanged(object sender, EventArgs e)
        {
            if (IsDisposed) return;
            if (InvokeRequired) BeginInvoke((MethodInvoker)Sync);
            else Sync();
        }

        private void Sync()
        {
            Name = item.Name;
            Visible = item.Visible;
            // ChunkColor, ChunkColor2 and ChunkGradientAngle are not applied here, so the bar
            // keeps the system look. DotNetBar paints the progress chunks with that colour
            // gradient.
            Maximum = Math.Max(0, item.Maximum);
            Value = Math.Max(0, Math.Min(Maximum, item.Value));
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) item.ViewStateChanged -= OnItemChanged;
            base.Dispose(disposing);
        }
    }
}

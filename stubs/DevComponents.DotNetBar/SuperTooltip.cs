// Stand-in for the DevComponents.DotNetBar toolkit (commercial, not served by any registry).
// SuperTooltip keeps one SuperTooltipInfo per target. A control target also gets the text as a
// plain WinForms tooltip; ShowTooltip raises BeforeTooltipDisplay and shows the text next to the
// target when that is a control (or an item shown on screen).
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class SuperTooltipInfo
    {
        public SuperTooltipInfo(string headerText, string footerText, string bodyText, Image bodyImage, Image footerImage,
            eTooltipColor color)
        {
            HeaderText = headerText ?? "";
            FooterText = footerText ?? "";
            BodyText = bodyText ?? "";
            BodyImage = bodyImage;
            FooterImage = footerImage;
            Color = color;
        }

        public SuperTooltipInfo(string headerText, string footerText, string bodyText, Image bodyImage, Image footerImage,
            eTooltipColor color, bool headerVisible, bool footerVisible, Size customSize)
            : this(headerText, footerText, bodyText, bodyImage, footerImage, color)
        {
            HeaderVisible = headerVisible;
            FooterVisible = footerVisible;
            CustomSize = customSize;
        }

        public string HeaderText { get; private set; }
        public string FooterText { get; private set; }
        public string BodyText { get; private set; }
        public Image BodyImage { get; private set; }
        public Image FooterImage { get; private set; }
        public eTooltipColor Color { get; private set; }
        public bool HeaderVisible { get; private set; } = true;
        public bool FooterVisible { get; private set; } = true;
        public Size CustomSize { get; private set; }

        /// <summary>
        /// The stub shows only this joined text, in a plain WinForms tooltip. BodyImage,
        /// FooterImage, Color, HeaderVisible, FooterVisible and CustomSize therefore change
        /// nothing, unlike DotNetBar, which draws the header, body, footer and images in a styled
        /// popup.
        /// </summary>
        internal string PlainText
        {
            get
            {
                List<string> parts = new List<string>();
                foreach (string s in new[] { HeaderText, BodyText, FooterText })
                {
                    string t = ItemViews.DisplayText(s);
                    if (t.Length > 0) parts.Add(t);
                }
                return string.Join(Environment.NewLine, parts.ToArray());
            }
        }
    }

    public delegate void SuperTooltipEventHandler(object sender, SuperTooltipEventArgs e);

    public class SuperTooltipEventArgs : EventArgs
    {
        public SuperTooltipEventArgs(object source)
        {
            Source = source;
        }

        public object Source { get; private set; }

        /// <summary>True: the tooltip is not shown.</summary>
        public bool Cancel { get; set; }
    }

    public class SuperTooltip : Component
    {
        private readonly Dictionary<object, SuperTooltipInfo> infos = new Dictionary<object, SuperTooltipInfo>();
        private ToolTip tip;
        private IWin32Window shownOn;
        private bool enabled = true;

        public SuperTooltip()
        {
        }

        public event SuperTooltipEventHandler BeforeTooltipDisplay;

        /// <summary>
        /// DefaultFont, LicenseKey and ShowTooltipImmediately are only stored, and nothing in this
        /// stub reads them, while DotNetBar uses them for the tooltip's font, licensing and display
        /// timing.
        /// </summary>
        public Font DefaultFont { get; set; }
        public string LicenseKey { get; set; } = "";
        public bool ShowTooltipImmediately { get; set; }

        public bool Enabled
        {
            get { return enabled; }
            set
            {
                enabled = value;
                if (tip != null) tip.Active = value;
                if (!value) HideTooltip();
            }
        }

        private ToolTip Tip
        {
            get
            {
                if (tip == null)
                {
                    tip = new ToolTip();
                    tip.Active = enabled;
                }
                return tip;
            }
        }

        /// <summary>Keeps the info for the target (Nothing removes it).</summary>
        public void SetSuperTooltip(object target, SuperTooltipInfo info)
        {
            if (target == null) return;
            if (info == null) infos.Remove(target);
            else infos[target] = info;
            Control control = target as Control;
            if (control != null) Tip.SetToolTip(control, info == null ? null : info.PlainText);
        }

        /// <summary>The info kept for the target, or Nothing.</summary>
        public SuperTooltipInfo GetSuperTooltip(object target)
        {
            SuperTooltipInfo info;
            return target != null && infos.TryGetValue(target, out info) ? info : null;
        }

        public void ShowTooltip(object target)
        {
            Show(target, null);
        }

        public void ShowTooltip(object target, Point screenLocation)
        {
            Show(target, screenLocation);
        }

        public void HideTooltip()
        {
            if (tip != null && shownOn != null) tip.Hide(shownOn);
            shownOn = null;
        }

        private void Show(object target, Point? screenLocation)
        {
            if (!enabled || target == null) return;
            SuperTooltipEventArgs e = new SuperTooltipEventArgs(target);
            SuperTooltipEventHandler h = BeforeTooltipDisplay;
            if (h != null) h(this, e);
            if (e.Cancel) return;
            SuperTooltipInfo info = GetSuperTooltip(target);
            if (info == null) return;
            Control anchor = target as Control;
            if (anchor == null && target is BaseItem) anchor = ItemViews.FindView((BaseItem)target);
            if (anchor == null || anchor.IsDisposed || !anchor.IsHandleCreated || !anchor.Visible) return;
            HideTooltip();
            Point p = screenLocation.HasValue ? anchor.PointToClient(screenLocation.Value) : new Point(0, anchor.Height);
            Tip.Show(info.PlainText, anchor, p, 5000);
            shownOn = anchor;
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && tip != null) tip.Dispose();
            base.Dispose(disposing);
        }
    }
}

// Stand-in for the DevComponents.DotNetBar toolkit (commercial, not served by any registry).
// Forms and controls that are plain WinForms controls with the extra settings the forms use.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class Office2007Form : Form
    {
    }

    public class Office2007RibbonForm : Form
    {
    }

    /// <summary>A small alert window (plain Form).</summary>
    public class Balloon : Form
    {
        private string captionText = "";

        public Color BackColor2 { get; set; }
        public Color BorderColor { get; set; }
        public Font CaptionFont { get; set; }
        public eBallonStyle Style { get; set; }

        /// <summary>Shown as the window's title.</summary>
        public string CaptionText
        {
            get { return captionText; }
            set { captionText = value ?? ""; Text = captionText; }
        }
    }

    public class ButtonX : Button
    {
        public ColorScheme ColorScheme { get; } = new ColorScheme();
        public eButtonColor ColorTable { get; set; }
        public Image DisabledImage { get; set; }
    }

    public class LabelX : Label
    {
        private StringAlignment textLineAlignment = StringAlignment.Center;

        /// <summary>Text-markup shows as text: tags out, br and p tags as line breaks; plain text as it is.</summary>
        public override string Text
        {
            get { return base.Text; }
            set { base.Text = value != null && value.Contains("<") ? ItemViews.DisplayText(value, true) : value; }
        }

        public int PaddingLeft
        {
            get { return Padding.Left; }
            set { Padding = new Padding(value, Padding.Top, Padding.Right, Padding.Bottom); }
        }

        public int PaddingTop
        {
            get { return Padding.Top; }
            set { Padding = new Padding(Padding.Left, value, Padding.Right, Padding.Bottom); }
        }

        /// <summary>Vertical placement of the text (Near = top, Center, Far = bottom).</summary>
        public StringAlignment TextLineAlignment
        {
            get { return textLineAlignment; }
            set
            {
                textLineAlignment = value;
                TextAlign = value == StringAlignment.Near ? ContentAlignment.TopLeft
                    : value == StringAlignment.Far ? ContentAlignment.BottomLeft : ContentAlignment.MiddleLeft;
            }
        }
    }

    public class PanelEx : Panel
    {
        public Color CanvasColor { get; set; }
        public ColorScheme ColorScheme { get; } = new ColorScheme();
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public ItemStyle Style { get; } = new ItemStyle();
    }

    /// <summary>The page of a dock tab (a plain panel); its Bar shows it while its tab is selected.</summary>
    public class PanelDockContainer : PanelEx
    {
    }
}

namespace DevComponents.DotNetBar.Controls
{
    public class CheckBoxX : CheckBox
    {
    }

    public class ComboBoxEx : ComboBox
    {
        public eDotNetBarStyle Style { get; set; }
    }

    public class ListViewEx : ListView
    {
        public ElementStyle Border { get; } = new ElementStyle();
    }

    public class ProgressBarX : ProgressBar
    {
    }

    /// <summary>A track bar with its Text as a label on the left.</summary>
    public class Slider : Control
    {
        private readonly Label label = new Label();
        private readonly TrackBar track = new TrackBar();
        private int labelWidth = 38;

        public Slider()
        {
            label.Dock = DockStyle.Left;
            label.Width = labelWidth;
            label.TextAlign = ContentAlignment.MiddleLeft;
            track.Dock = DockStyle.Fill;
            track.Minimum = 0;
            track.Maximum = 100;
            track.TickStyle = TickStyle.None;
            track.ValueChanged += delegate { OnValueChanged(EventArgs.Empty); };
            Controls.Add(track);
            Controls.Add(label);
        }

        public event EventHandler ValueChanged;

        public int LabelWidth
        {
            get { return labelWidth; }
            set { labelWidth = value; label.Width = value; }
        }

        /// <summary>0 to 100; ValueChanged is raised when the value really changes.</summary>
        public int Value
        {
            get { return track.Value; }
            set { track.Value = Math.Max(track.Minimum, Math.Min(track.Maximum, value)); }
        }

        protected virtual void OnValueChanged(EventArgs e)
        {
            EventHandler h = ValueChanged;
            if (h != null) h(this, e);
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            label.Text = Text;
        }
    }
}

namespace DevComponents.Editors
{
    /// <summary>An entry of a ComboBoxItem list; shows its Text.</summary>
    public class ComboItem
    {
        public string Text { get; set; } = "";

        public override string ToString()
        {
            return Text;
        }
    }
}

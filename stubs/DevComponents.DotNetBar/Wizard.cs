// Stand-in for the DevComponents.DotNetBar toolkit (commercial, not served by any registry).
// Wizard: a header (page title, description, image), the current page, and Back / Next / Finish /
// Cancel buttons. Pages come in WizardPages.AddRange order. Back and Next raise WizardPageChanging
// (OldPage, NewPage, Cancel); Finish raises FinishButtonClick on the wizard, then on the page;
// Cancel closes the form with DialogResult.Cancel. PerformBack/PerformNext/PerformFinish/
// PerformCancel do what the buttons do.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public delegate void WizardCancelPageChangeEventHandler(object sender, WizardCancelPageChangeEventArgs e);

    public class WizardCancelPageChangeEventArgs : CancelEventArgs
    {
        public WizardCancelPageChangeEventArgs(WizardPage oldPage, WizardPage newPage)
        {
            OldPage = oldPage;
            NewPage = newPage;
        }

        public WizardPage OldPage { get; private set; }
        public WizardPage NewPage { get; private set; }
    }

    public class WizardPage : Panel
    {
        private string pageTitle = "";
        private string pageDescription = "";
        private Image pageHeaderImage;
        private bool interiorPage = true;

        public event CancelEventHandler FinishButtonClick;

        /// <summary>
        /// AntiAlias, CanvasColor, ColorSchemeStyle and Style are only stored, and the page paints
        /// as a plain Panel, whereas DotNetBar draws wizard pages with these settings.
        /// </summary>
        public bool AntiAlias { get; set; }
        public Color CanvasColor { get; set; }
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public ElementStyle Style { get; } = new ElementStyle();

        /// <summary>False for a welcome/finish page that fills the wizard without the header.</summary>
        public bool InteriorPage
        {
            get { return interiorPage; }
            set { interiorPage = value; OnPageChanged(); }
        }

        public string PageTitle
        {
            get { return pageTitle; }
            set { pageTitle = value ?? ""; OnPageChanged(); }
        }

        public string PageDescription
        {
            get { return pageDescription; }
            set { pageDescription = value ?? ""; OnPageChanged(); }
        }

        public Image PageHeaderImage
        {
            get { return pageHeaderImage; }
            set { pageHeaderImage = value; OnPageChanged(); }
        }

        internal void RaiseFinishButtonClick(CancelEventArgs e)
        {
            CancelEventHandler h = FinishButtonClick;
            if (h != null) h(this, e);
        }

        private void OnPageChanged()
        {
            Wizard wizard = Parent as Wizard;
            if (wizard != null) wizard.ShowCurrentPage();
        }
    }

    public class WizardPageCollection : IEnumerable
    {
        private readonly List<WizardPage> list = new List<WizardPage>();
        private readonly Wizard wizard;

        internal WizardPageCollection(Wizard wizard)
        {
            this.wizard = wizard;
        }

        public int Count
        {
            get { return list.Count; }
        }

        public WizardPage this[int index]
        {
            get { return list[index]; }
        }

        public void AddRange(WizardPage[] pages)
        {
            foreach (WizardPage page in pages)
            {
                if (page == null || list.Contains(page)) continue;
                list.Add(page);
                wizard.PageAdded(page);
            }
            wizard.ShowCurrentPage();
        }

        public IEnumerator GetEnumerator()
        {
            return list.GetEnumerator();
        }

        internal int IndexOf(WizardPage page)
        {
            return list.IndexOf(page);
        }
    }

    public class Wizard : UserControl
    {
        private const int HeaderHeight = 66;
        private const int FooterHeight = 46;

        private readonly WizardPageCollection pages;
        private readonly Panel header = new Panel();
        private readonly Label title = new Label();
        private readonly Label description = new Label();
        private readonly PictureBox headerImage = new PictureBox();
        private readonly Panel footer = new Panel();
        private readonly Button back = new Button();
        private readonly Button next = new Button();
        private readonly Button finish = new Button();
        private readonly Button cancel = new Button();
        private WizardPage current;

        public Wizard()
        {
            pages = new WizardPageCollection(this);

            header.Name = "WizardHeader";
            header.BackColor = SystemColors.Window;
            title.Font = new Font(Font, FontStyle.Bold);
            title.SetBounds(10, 8, 400, 18);
            title.UseMnemonic = false;
            description.SetBounds(20, 28, 400, 34);
            description.UseMnemonic = false;
            headerImage.SizeMode = PictureBoxSizeMode.Zoom;
            headerImage.Size = new Size(48, 48);
            header.Controls.Add(title);
            header.Controls.Add(description);
            header.Controls.Add(headerImage);

            footer.Name = "WizardFooter";
            SetButton(back, "WizardBack", "< Back");
            SetButton(next, "WizardNext", "Next >");
            SetButton(finish, "WizardFinish", "Finish");
            SetButton(cancel, "WizardCancel", "Cancel");
            back.Click += delegate { PerformBack(); };
            next.Click += delegate { PerformNext(); };
            finish.Click += delegate { PerformFinish(); };
            cancel.Click += delegate { PerformCancel(); };
            footer.Controls.AddRange(new Control[] { back, next, finish, cancel });

            Controls.Add(header);
            Controls.Add(footer);
            ShowCurrentPage();
        }

        public event WizardCancelPageChangeEventHandler WizardPageChanging;
        public event CancelEventHandler FinishButtonClick;

        /// <summary>
        /// FooterStyle and HeaderStyle are never applied to the header or footer panels here,
        /// unlike DotNetBar, which paints those areas from these styles; LicenseKey is only stored.
        /// </summary>
        public ElementStyle FooterStyle { get; } = new ElementStyle();
        public ElementStyle HeaderStyle { get; } = new ElementStyle();
        public string LicenseKey { get; set; } = "";

        public WizardPageCollection WizardPages
        {
            get { return pages; }
        }

        public Size HeaderImageSize
        {
            get { return headerImage.Size; }
            set { headerImage.Size = value; PerformLayout(); }
        }

        public string FinishButtonText
        {
            get { return finish.Text; }
            set { finish.Text = value ?? ""; }
        }

        public int FinishButtonTabIndex
        {
            get { return finish.TabIndex; }
            set { finish.TabIndex = value; }
        }

        /// <summary>The page shown now.</summary>
        public WizardPage SelectedPage
        {
            get { return current; }
        }

        public void PerformBack()
        {
            int i = pages.IndexOf(current);
            if (i > 0) ChangePage(pages[i - 1]);
        }

        public void PerformNext()
        {
            int i = pages.IndexOf(current);
            if (i >= 0 && i < pages.Count - 1) ChangePage(pages[i + 1]);
        }

        public void PerformFinish()
        {
            if (current == null || !finish.Enabled) return;
            CancelEventArgs e = new CancelEventArgs();
            CancelEventHandler h = FinishButtonClick;
            if (h != null) h(this, e);
            if (!e.Cancel) current.RaiseFinishButtonClick(e);
        }

        /// <summary>
        /// No cancel event is raised here before DialogResult is set, while DotNetBar's Wizard
        /// raises CancelButtonClick for this button.
        /// </summary>
        public void PerformCancel()
        {
            Form form = FindForm();
            if (form == null) return;
            form.DialogResult = DialogResult.Cancel;
            if (!form.Modal) form.Close();
        }

        private void ChangePage(WizardPage page)
        {
            WizardCancelPageChangeEventArgs e = new WizardCancelPageChangeEventArgs(current, page);
            WizardCancelPageChangeEventHandler h = WizardPageChanging;
            if (h != null) h(this, e);
            if (e.Cancel) return;
            // Only WizardPageChanging is raised, because this stub has no WizardPageChanged event,
            // which DotNetBar raises once the page has switched.
            current = page;
            ShowCurrentPage();
        }

        internal void PageAdded(WizardPage page)
        {
            if (page.Parent != this) Controls.Add(page);
            if (current == null) current = page;
        }

        internal void ShowCurrentPage()
        {
            int i = pages.IndexOf(current);
            foreach (WizardPage page in pages) page.Visible = page == current;
            bool interior = current == null || current.InteriorPage;
            header.Visible = interior;
            title.Text = current == null ? "" : current.PageTitle;
            description.Text = current == null ? "" : current.PageDescription;
            headerImage.Image = current == null ? null : current.PageHeaderImage;
            back.Enabled = i > 0;
            next.Enabled = i >= 0 && i < pages.Count - 1;
            finish.Enabled = i >= 0 && i == pages.Count - 1;
            PerformLayout();
        }

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            int w = ClientSize.Width, h = ClientSize.Height;
            header.SetBounds(0, 0, w, HeaderHeight);
            headerImage.Location = new Point(Math.Max(0, w - headerImage.Width - 10), Math.Max(0, (HeaderHeight - headerImage.Height) / 2));
            title.Width = Math.Max(10, headerImage.Left - 20);
            description.Width = Math.Max(10, headerImage.Left - 30);
            footer.SetBounds(0, Math.Max(0, h - FooterHeight), w, FooterHeight);
            int x = w - 10;
            foreach (Button b in new[] { cancel, finish, next, back })
            {
                x -= b.Width;
                b.Location = new Point(x, (FooterHeight - b.Height) / 2);
                x -= b == finish ? 12 : 4;
            }
            if (current != null)
            {
                if (current.InteriorPage)
                    current.SetBounds(7, HeaderHeight + 6, Math.Max(0, w - 14), Math.Max(0, h - HeaderHeight - FooterHeight - 6));
                else
                    current.SetBounds(0, 0, w, Math.Max(0, h - FooterHeight));
            }
        }

        private static void SetButton(Button b, string name, string text)
        {
            b.Name = name;
            b.Text = text;
            b.Size = new Size(80, 24);
        }
    }
}

// Stand-in for the DevExpress containers: XtraEditors.GroupControl and SplitContainerControl,
// XtraTabbedMdi.XtraTabbedMdiManager (MDI children as tabs) and XtraBars.BarAndDockingController.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.LookAndFeel;

namespace DevExpress.XtraEditors
{
    /// <summary>A panel with its Text drawn in a caption bar above the child controls.</summary>
    public class GroupControl : Panel, ISupportInitialize
    {
        public GroupControl() { BorderStyle = BorderStyle.FixedSingle; ResizeRedraw = true; }

        /// <summary>
        /// This look-and-feel object is only stored, and the caption and border are painted with
        /// system colors; DevExpress paints the group with the skin that LookAndFeel selects.
        /// </summary>
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();

        int CaptionHeight => Font.Height + 6;

        public override Rectangle DisplayRectangle
        {
            get
            {
                var r = base.DisplayRectangle;
                return new Rectangle(r.X, r.Y + CaptionHeight, r.Width, Math.Max(0, r.Height - CaptionHeight));
            }
        }

        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); Invalidate(); }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var bar = new Rectangle(0, 0, ClientSize.Width, CaptionHeight);
            e.Graphics.FillRectangle(SystemBrushes.ControlDark, bar);
            using (var format = new StringFormat { LineAlignment = StringAlignment.Center })
                e.Graphics.DrawString(Text, Font, SystemBrushes.ControlLightLight, new Rectangle(4, 0, bar.Width - 4, bar.Height), format);
        }

        /// <summary>
        /// Both methods are empty in this stub, so initialization is not batched; the DevExpress
        /// controls use BeginInit and EndInit to hold back layout and updates until setup ends.
        /// </summary>
        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>Panel1 and Panel2 side by side (Horizontal) or one above the other, with a splitter between.</summary>
    public class SplitContainerControl : Control, ISupportInitialize
    {
        readonly Splitter splitter = new Splitter();
        bool horizontal = true;
        int splitterPosition = 100;

        public SplitContainerControl()
        {
            Panel1 = new SplitGroupPanel();
            Panel2 = new SplitGroupPanel { Dock = DockStyle.Fill };
            Controls.Add(Panel2);
            Controls.Add(splitter);
            Controls.Add(Panel1);
            splitter.SplitterMoved += (s, e) => splitterPosition = horizontal ? Panel1.Width : Panel1.Height;
            Arrange();
        }

        public SplitGroupPanel Panel1 { get; }
        public SplitGroupPanel Panel2 { get; }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();

        public bool Horizontal { get => horizontal; set { horizontal = value; Arrange(); } }
        public int SplitterPosition { get => splitterPosition; set { splitterPosition = value; Arrange(); } }

        void Arrange()
        {
            Panel1.Dock = horizontal ? DockStyle.Left : DockStyle.Top;
            splitter.Dock = Panel1.Dock;
            if (horizontal) Panel1.Width = splitterPosition; else Panel1.Height = splitterPosition;
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>One side of a SplitContainerControl; with ShowCaption its Text is drawn as a caption bar.</summary>
    public class SplitGroupPanel : Panel
    {
        bool showCaption;
        public SplitGroupPanel() { BorderStyle = BorderStyle.FixedSingle; ResizeRedraw = true; }

        public bool ShowCaption { get => showCaption; set { showCaption = value; PerformLayout(); Invalidate(); } }

        int CaptionHeight => showCaption ? Font.Height + 6 : 0;

        public override Rectangle DisplayRectangle
        {
            get
            {
                var r = base.DisplayRectangle;
                return new Rectangle(r.X, r.Y + CaptionHeight, r.Width, Math.Max(0, r.Height - CaptionHeight));
            }
        }

        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); Invalidate(); }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            if (!showCaption) return;
            var bar = new Rectangle(0, 0, ClientSize.Width, CaptionHeight);
            e.Graphics.FillRectangle(SystemBrushes.ControlDark, bar);
            using (var format = new StringFormat { LineAlignment = StringAlignment.Center })
                e.Graphics.DrawString(Text, Font, SystemBrushes.ControlLightLight, new Rectangle(4, 0, bar.Width - 4, bar.Height), format);
        }
    }
}

namespace DevExpress.XtraBars
{
    /// <summary>Shared look-and-feel of bars and docking; kept as settings only.</summary>
    public class BarAndDockingController : Component, ISupportInitialize
    {
        public BarAndDockingController(IContainer container) { container?.Add(this); }
        public UserLookAndFeel LookAndFeel { get; } = new UserLookAndFeel();
        public void BeginInit() { }
        public void EndInit() { }
    }
}

namespace DevExpress.XtraTabbedMdi
{
    /// <summary>One tab: an MDI child form.</summary>
    public class XtraMdiTabPage
    {
        internal XtraMdiTabPage(Form child) { MdiChild = child; }
        public Form MdiChild { get; }
    }

    public class XtraMdiTabPageCollection : IEnumerable<XtraMdiTabPage>
    {
        internal readonly List<XtraMdiTabPage> List = new List<XtraMdiTabPage>();
        public int Count => List.Count;
        public XtraMdiTabPage this[int index] => List[index];
        public IEnumerator<XtraMdiTabPage> GetEnumerator() => List.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => List.GetEnumerator();
    }

    /// <summary>
    /// Shows the MDI children of MdiParent maximized, with a strip of tabs above them: a tab per
    /// child, the active child's tab selected; clicking a tab activates its child, closing a child
    /// removes its tab. MouseDown is raised for mouse presses on the tab strip.
    /// </summary>
    public class XtraTabbedMdiManager : Component, ISupportInitialize
    {
        readonly TabControl strip = new TabControl { Dock = DockStyle.Top, Height = 24 };
        Form mdiParent;
        bool selecting;

        public XtraTabbedMdiManager(IContainer container)
        {
            container?.Add(this);
            strip.SelectedIndexChanged += (s, e) =>
            {
                if (selecting || strip.SelectedIndex < 0) return;
                Pages[strip.SelectedIndex].MdiChild.Activate();
            };
            strip.MouseDown += (s, e) =>
            {
                for (int i = 0; i < strip.TabCount; i++)
                    if (strip.GetTabRect(i).Contains(e.Location)) strip.SelectedIndex = i;
                MouseDown?.Invoke(this, e);
            };
        }

        public event MouseEventHandler MouseDown;

        /// <summary>
        /// Controller is stored but never read here, and the tab strip keeps the plain TabControl
        /// look; in DevExpress a BarAndDockingController assigned here styles the tabs.
        /// </summary>
        public object Controller { get; set; }
        public XtraMdiTabPageCollection Pages { get; } = new XtraMdiTabPageCollection();

        public XtraMdiTabPage SelectedPage
        {
            get
            {
                var child = mdiParent?.ActiveMdiChild;
                return Pages.FirstOrDefault(p => p.MdiChild == child) ?? (strip.SelectedIndex >= 0 ? Pages[strip.SelectedIndex] : null);
            }
        }

        public Form MdiParent
        {
            get => mdiParent;
            set
            {
                mdiParent = value;
                if (value == null) return;
                value.MdiChildActivate += (s, e) => Attach();
                value.Load += (s, e) => Attach();
            }
        }

        /// <summary>Puts the strip between the parent's top bars and its MDI client, and adds pages for new children.</summary>
        void Attach()
        {
            var client = mdiParent.Controls.OfType<MdiClient>().FirstOrDefault();
            if (client == null) return;
            if (strip.Parent == null)
            {
                mdiParent.Controls.Add(strip);
                mdiParent.Controls.SetChildIndex(strip, 0);
                mdiParent.Controls.SetChildIndex(client, 0);
            }
            foreach (var child in mdiParent.MdiChildren)
            {
                if (Pages.Any(p => p.MdiChild == child)) continue;
                Pages.List.Add(new XtraMdiTabPage(child));
                strip.TabPages.Add(new TabPage(child.Text));
                child.TextChanged += (s, e) => { int i = IndexOf(child); if (i >= 0) strip.TabPages[i].Text = child.Text; };
                child.FormClosed += (s, e) => Remove(child);
                // Mono lays out a maximized MDI child only once its Show has finished (set here, the first child stays at its normal size)
                mdiParent.BeginInvoke((Action)(() => { if (!child.IsDisposed) child.WindowState = FormWindowState.Maximized; }));
            }
            int active = IndexOf(mdiParent.ActiveMdiChild);
            if (active >= 0 && strip.SelectedIndex != active)
            {
                selecting = true;
                strip.SelectedIndex = active;
                selecting = false;
            }
        }

        int IndexOf(Form child) => Pages.List.FindIndex(p => p.MdiChild == child);

        void Remove(Form child)
        {
            int i = IndexOf(child);
            if (i < 0) return;
            Pages.List.RemoveAt(i);
            selecting = true;
            strip.TabPages.RemoveAt(i);
            selecting = false;
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}

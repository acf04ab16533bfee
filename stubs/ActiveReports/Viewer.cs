// Stand-in for the commercial ActiveReports viewer control and its toolbar (namespaces
// DataDynamics.ActiveReports.Viewer and DataDynamics.ActiveReports.Toolbar), written from how
// this project calls them: a UserControl with a ToolStrip and a page view.
//
// The toolbar starts with 24 built-in tools, addressed by index (separators at 1, 3, 5, 7, 11,
// 15, 19 and 22): 0 contents, 2 print, 4 copy, 6 find, 8 single page, 9 multiple pages,
// 10 continuous, 12 zoom out, 13 zoom in, 14 zoom, 16 previous page, 17 next page, 18 current
// page, 20 back, 21 forward, 23 annotations. Print, zoom and page moves work; the others only
// raise ToolClick. A built-in tool's Id is its index. Toolbar.Images starts with 14 blank images.

using System;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Drawing.Printing;
using System.Windows.Forms;
using DataDynamics.ActiveReports.Toolbar;
using Doc = DataDynamics.ActiveReports.Document;
using TB = DataDynamics.ActiveReports.Toolbar;

namespace DataDynamics.ActiveReports.Toolbar
{
    public enum ButtonStyle { Icon }

    /// <summary>A toolbar entry; Caption, ToolTip and Visible show on its ToolStrip item.</summary>
    public class Tool
    {
        internal readonly ToolStripItem Item;
        private string caption = "", toolTip = "";
        private bool visible = true;

        internal Tool(ToolStripItem item) { Item = item; }

        public int Id { get; set; }
        public string Caption { get { return caption; } set { caption = value; Item.Text = value; } }
        public string ToolTip { get { return toolTip; } set { toolTip = value; Item.ToolTipText = value; } }
        public bool Visible { get { return visible; } set { visible = value; Item.Visible = value; } }
    }

    public class Button : Tool
    {
        private ButtonStyle buttonStyle;

        public Button() : base(new ToolStripButton { DisplayStyle = ToolStripItemDisplayStyle.Text }) { }

        public object Tag { get; set; }
        public int ImageIndex { get { return Item.ImageIndex; } set { Item.ImageIndex = value; } }

        /// <summary>Icon: the image with the caption beside it (the stand-in's images are blank).</summary>
        public ButtonStyle ButtonStyle
        {
            get { return buttonStyle; }
            set { buttonStyle = value; Item.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText; }
        }
    }

    internal class Separator : Tool
    {
        public Separator() : base(new ToolStripSeparator()) { }
    }

    public class ToolCollection : Collection<Tool>
    {
        private readonly ToolStrip strip;
        internal ToolCollection(ToolStrip strip) { this.strip = strip; }

        protected override void InsertItem(int index, Tool item)
        {
            base.InsertItem(index, item);
            strip.Items.Insert(index, item.Item);
        }
    }

    public class Toolbar
    {
        internal readonly ToolStrip Strip = new ToolStrip { GripStyle = ToolStripGripStyle.Hidden, LayoutStyle = ToolStripLayoutStyle.Flow };

        internal Toolbar()
        {
            Tools = new ToolCollection(Strip);
            for (int i = 0; i < 14; i++) Images.Images.Add(new Bitmap(16, 16));
            Strip.ImageList = Images;
        }

        public ToolCollection Tools { get; }
        public ImageList Images { get; } = new ImageList();
        public Font Font { get { return Strip.Font; } set { Strip.Font = value; } }
    }

    public class ToolClickEventArgs : EventArgs
    {
        public ToolClickEventArgs(Tool tool) { Tool = tool; }
        public Tool Tool { get; }
    }

    public delegate void ToolClickEventHandler(object sender, ToolClickEventArgs e);
}

namespace DataDynamics.ActiveReports.Viewer
{
    public enum DisplayUnits { Inches }
    public enum ViewType { Page }

    public class ReportViewer
    {
        private readonly Viewer viewer;
        internal ReportViewer(Viewer viewer) { this.viewer = viewer; }

        /// <summary>The page shown, from 0.</summary>
        public int CurrentPage { get { return viewer.current; } set { viewer.ShowPage(value); } }
        /// <summary>
        /// DisplayUnits, ViewType and the two multiple-page counts are only stored and never read
        /// in this stub, so it shows one page at a time whatever they hold, whereas the
        /// ActiveReports viewer lays out its page view from them.
        /// </summary>
        public DisplayUnits DisplayUnits { get; set; }
        public int MultiplePageCols { get; set; }
        public int MultiplePageRows { get; set; }
        public ViewType ViewType { get; set; }
    }

    public class TableOfContents
    {
        public string Text { get; set; }
        public int Width { get; set; }
    }

    public class Viewer : UserControl
    {
        private static readonly string[] BuiltIn =
        {
            "Contents", "-", "Print", "-", "Copy", "-", "Find", "-", "Single page", "Multiple pages",
            "Continuous", "-", "Zoom out", "Zoom in", "Zoom", "-", "Previous page", "Next page",
            "Current page", "-", "Back", "Forward", "-", "Annotations"
        };

        private readonly Panel view = new Panel { Dock = DockStyle.Fill, AutoScroll = true, BackColor = SystemColors.AppWorkspace };
        private readonly Control pageBox = new PageBox();
        private readonly ToolStripLabel pageLabel = new ToolStripLabel();
        private Doc.Document document;
        internal int current;
        private float zoom = 1f;

        public Viewer()
        {
            ReportViewer = new ReportViewer(this);
            Toolbar = new TB.Toolbar();
            for (int i = 0; i < BuiltIn.Length; i++)
            {
                Tool t = BuiltIn[i] == "-" ? (Tool)new Separator() : new TB.Button { Caption = BuiltIn[i], ToolTip = BuiltIn[i] };
                t.Id = i;
                Toolbar.Tools.Add(t);
            }
            Toolbar.Strip.Items.Add(pageLabel);
            Toolbar.Strip.ItemClicked += Strip_ItemClicked;
            pageBox.Paint += (s, e) => DrawPage(e.Graphics);
            view.Controls.Add(pageBox);
            Controls.Add(view);
            Controls.Add(Toolbar.Strip);
        }

        public ReportViewer ReportViewer { get; }
        /// <summary>
        /// TableOfContents keeps Text and Width without showing any contents pane, and the Contents
        /// tool only raises ToolClick; the ActiveReports viewer shows a pane with the report's
        /// table of contents.
        /// </summary>
        public TableOfContents TableOfContents { get; } = new TableOfContents();
        public int TabTitleLength { get; set; }
        public TB.Toolbar Toolbar { get; }

        public event ToolClickEventHandler ToolClick;

        public Doc.Document Document
        {
            get { return document; }
            set { document = value; ShowPage(0); }
        }

        internal void ShowPage(int index)
        {
            int count = document?.Pages.Count ?? 0;
            current = Math.Max(0, Math.Min(index, count - 1));
            pageLabel.Text = count == 0 ? "" : (current + 1) + "/" + count;
            pageBox.Size = new Size((int)(ActiveReport3.PageWidth * 96 * zoom), (int)(ActiveReport3.PageHeight * 96 * zoom));
            pageBox.Location = new Point(10 + view.AutoScrollPosition.X, 10 + view.AutoScrollPosition.Y);
            pageBox.Invalidate();
        }

        private void DrawPage(Graphics g)
        {
            g.Clear(Color.White);
            if (document != null && current < document.Pages.Count) document.Pages[current].Draw(g, 96 * zoom);
        }

        private void Strip_ItemClicked(object sender, ToolStripItemClickedEventArgs e)
        {
            foreach (Tool t in Toolbar.Tools)
            {
                if (t.Item != e.ClickedItem) continue;
                switch (t.Id)
                {
                    case 2: Print(); break;
                    case 12: zoom = Math.Max(0.25f, zoom / 1.25f); ShowPage(current); break;
                    case 13: zoom = Math.Min(4f, zoom * 1.25f); ShowPage(current); break;
                    case 16: ShowPage(current - 1); break;
                    case 17: ShowPage(current + 1); break;
                }
                ToolClick?.Invoke(this, new ToolClickEventArgs(t));
                return;
            }
        }

        private void Print()
        {
            if (document == null || document.Pages.Count == 0) return;
            var doc = new PrintDocument { DocumentName = document.Name };
            int page = 0;
            doc.BeginPrint += (s, e) => page = 0;
            doc.PrintPage += (s, e) =>
            {
                // Page units are hundredths of an inch.
                document.Pages[page].Draw(e.Graphics, 100f);
                e.HasMorePages = ++page < document.Pages.Count;
            };
            using (var dlg = new PrintDialog { Document = doc, UseEXDialog = true })
                if (dlg.ShowDialog(FindForm()) == DialogResult.OK) doc.Print();
        }

        private class PageBox : Control
        {
            public PageBox()
            {
                SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint, true);
            }
        }
    }
}

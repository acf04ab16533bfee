// Stand-in for the commercial ActiveReports document model (namespace
// DataDynamics.ActiveReports.Document): the pages that ActiveReport3.Run() lays out, drawn by the
// Viewer and written by the exporters. Positions are in inches from the top left of the page.

using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;

namespace DataDynamics.ActiveReports.Document
{
    public class Document
    {
        public Document(string name) { Name = name; }

        public string Name { get; set; }
        public PageCollection Pages { get; } = new PageCollection();
    }

    public class PageCollection : Collection<Page> { }

    public class Page
    {
        internal readonly List<PageItem> Items = new List<PageItem>();

        /// <summary>The page's texts by line (same top), each line ordered left to right.</summary>
        internal List<List<PageItem>> TextLines()
        {
            return Items.Where(i => i.Text != null)
                        .GroupBy(i => (int)System.Math.Round(i.Bounds.Top * 100))
                        .OrderBy(g => g.Key)
                        .Select(g => g.OrderBy(i => i.Bounds.Left).ToList())
                        .ToList();
        }

        /// <summary>Draws the page with its top left corner at the origin, unitsPerInch page units to the inch.</summary>
        internal void Draw(Graphics g, float unitsPerInch)
        {
            GraphicsState state = g.Save();
            // Drawing works in hundredths of an inch; fonts are sized in the same world units.
            g.ScaleTransform(unitsPerInch / 100f, unitsPerInch / 100f);
            foreach (PageItem i in Items)
            {
                var rc = new RectangleF(i.Bounds.X * 100, i.Bounds.Y * 100, i.Bounds.Width * 100, i.Bounds.Height * 100);
                if (i.IsLine)
                    using (var pen = new Pen(Color.Black, 1f)) g.DrawLine(pen, rc.Left, rc.Top, rc.Right, rc.Bottom);
                else if (i.Image != null) g.DrawImage(i.Image, rc);
                else
                    using (var font = new Font(i.Font.FontFamily, i.Font.SizeInPoints * 100f / 72f, i.Font.Style, GraphicsUnit.World))
                    using (var sf = new StringFormat { Alignment = i.Alignment, LineAlignment = StringAlignment.Center })
                        g.DrawString(i.Text, font, Brushes.Black, rc, sf);
            }
            g.Restore(state);
        }
    }

    internal class PageItem
    {
        public RectangleF Bounds;
        public string Text;
        public Font Font;
        public StringAlignment Alignment;
        public bool IsLine;
        public Image Image;
    }
}

// Stand-in for DevExpress.XtraReports.UI: XtraReport with its bands and the XR elements the
// project's reports use, as a plain renderer. CreatePages raises BeforePrint, then lays out the
// report header, page header, group headers, the detail band once per row of the bound table,
// group footers and page footer; ShowPreview shows those pages in a preview window that prints
// them through a PrintDocument.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraPrinting;
using DevExpress.XtraPrinting.Localization;

namespace DevExpress.XtraReports.UI
{
    /// <summary>
    /// Lays reports out with its own code and draws them with GDI+ in place of DevExpress's
    /// printing engine. PaperKind, ReportUnit, ShowPreviewMarginLines and a picture's Sizing are
    /// stored but never read, unlike in DevExpress.
    /// </summary>
    public enum ReportUnit { TenthsOfAMillimeter }

    /// <summary>Whether an element takes a style from its parent (true) or uses its own (false).</summary>
    public class StyleUsing
    {
        /// <summary>
        /// Only UseBorders is read, and only for table cells. UseFont and the other flags have no
        /// effect here, unlike DevExpress, where an element inherits its parent's style while these
        /// are true.
        /// </summary>
        public bool UseFont { get; set; } = true;
        public bool UseForeColor { get; set; } = true;
        public bool UseBorders { get; set; } = true;
        public bool UseBorderColor { get; set; } = true;
    }

    /// <summary>Binds a property of an element (the project binds Text) to a "Table.Column" of a DataSet.</summary>
    public class XRBinding
    {
        internal readonly string PropertyName, DataMember, FormatString;
        internal readonly object DataSource;
        public XRBinding(string propertyName, object dataSource, string dataMember, string formatString)
        {
            PropertyName = propertyName; DataSource = dataSource; DataMember = dataMember ?? ""; FormatString = formatString ?? "";
        }

        internal string TableName => DataMember.Contains(".") ? DataMember.Substring(0, DataMember.LastIndexOf('.')) : "";
        internal string ColumnName => DataMember.Substring(DataMember.LastIndexOf('.') + 1);
    }

    public class XRBindingCollection : IEnumerable<XRBinding>
    {
        readonly List<XRBinding> list = new List<XRBinding>();
        public void AddRange(XRBinding[] bindings) => list.AddRange(bindings);
        public IEnumerator<XRBinding> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => list.GetEnumerator();
    }

    public abstract class XRControl
    {
        public string Name { get; set; }
        public Point Location { get; set; }
        public Size Size { get; set; }
        public int Left { get => Location.X; set => Location = new Point(value, Location.Y); }
        public int Width { get => Size.Width; set => Size = new Size(value, Size.Height); }
        public float Dpi { get; set; } = 100f;
        public virtual string Text { get; set; } = "";
        public Font Font { get; set; }
        public Color ForeColor { get; set; }
        public PaddingInfo Padding { get; set; }
        public TextAlignment TextAlignment { get; set; } = TextAlignment.MiddleLeft;
        public BorderSide Borders { get; set; }
        public Color BorderColor { get; set; }
        public bool Multiline { get; set; }
        public StyleUsing ParentStyleUsing { get; } = new StyleUsing();
        public XRBindingCollection DataBindings { get; } = new XRBindingCollection();
    }

    public class XRControlCollection : IEnumerable<XRControl>
    {
        readonly List<XRControl> list = new List<XRControl>();
        public void AddRange(XRControl[] controls) => list.AddRange(controls);
        public IEnumerator<XRControl> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => list.GetEnumerator();
    }

    public class XRLabel : XRControl { }
    public class XRTableCell : XRControl { }
    public class XRLine : XRControl { }

    public class XRPictureBox : XRControl
    {
        public Image Image { get; set; }
        public ImageSizeMode Sizing { get; set; }
    }

    public class XRTableRow : XRControl
    {
        public XRTableCellCollection Cells { get; } = new XRTableCellCollection();
    }

    public class XRTableCellCollection : IEnumerable<XRTableCell>
    {
        readonly List<XRTableCell> list = new List<XRTableCell>();
        public void AddRange(XRTableCell[] cells) => list.AddRange(cells);
        public IEnumerator<XRTableCell> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => list.GetEnumerator();
    }

    public class XRTable : XRControl, ISupportInitialize
    {
        public XRTableRowCollection Rows { get; } = new XRTableRowCollection();
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class XRTableRowCollection : IEnumerable<XRTableRow>
    {
        readonly List<XRTableRow> list = new List<XRTableRow>();
        public void AddRange(XRTableRow[] rows) => list.AddRange(rows);
        public IEnumerator<XRTableRow> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => list.GetEnumerator();
    }

    public abstract class Band
    {
        public string Name { get; set; }
        public int Height { get; set; }
        public float Dpi { get; set; } = 100f;
        public XRControlCollection Controls { get; } = new XRControlCollection();
    }

    public class DetailBand : Band { }
    public class GroupHeaderBand : Band { }
    public class GroupFooterBand : Band { }
    public class PageHeaderBand : Band { }
    public class PageFooterBand : Band { }
    public class ReportHeaderBand : Band { }

    public class BandCollection : IEnumerable<Band>
    {
        readonly List<Band> list = new List<Band>();
        public void AddRange(Band[] bands) => list.AddRange(bands);
        public IEnumerator<Band> GetEnumerator() => list.GetEnumerator();
        IEnumerator IEnumerable.GetEnumerator() => list.GetEnumerator();
    }

    /// <summary>One element placed on a page; Bounds are in hundredths of an inch from the page's top left.</summary>
    public sealed class ReportItem
    {
        public XRControl Control { get; internal set; }
        public string Text { get; internal set; }
        public Image Image { get; internal set; }
        public RectangleF Bounds { get; internal set; }
        internal Font Font;
        internal Color ForeColor, BorderColor;
        internal BorderSide Borders;
        internal RectangleF TextBounds;
    }

    /// <summary>A laid-out page of a report.</summary>
    public sealed class ReportPage
    {
        public int Number { get; internal set; }
        public List<ReportItem> Items { get; } = new List<ReportItem>();
    }

    public class XtraReport : Component, ISupportInitialize
    {
        static readonly Font DefaultFont = new Font("宋体", 9f);

        public BandCollection Bands { get; } = new BandCollection();
        public object DataSource { get; set; }
        public Margins Margins { get; set; } = new Margins(100, 100, 100, 100);
        public int PageHeight { get; set; } = 1100;
        public int PageWidth { get; set; } = 850;
        public PaperKind PaperKind { get; set; } = PaperKind.Letter;
        public float Dpi { get; set; } = 100f;
        public ReportUnit ReportUnit { get; set; }
        public bool ShowPreviewMarginLines { get; set; } = true;

        public event PrintEventHandler BeforePrint;

        public void BeginInit() { }
        public void EndInit() { }

        public void ShowPreview()
        {
            var pages = CreatePages();
            // The preview offers only printing, moving between pages and closing, unlike
            // DevExpress's preview with its zoom and export tools.
            new PreviewForm(pages, ToInch(PageWidth), ToInch(PageHeight)).Show();
        }

        float ToInch(float units) => units * 100f / Dpi;

        /// <summary>Raises BeforePrint, then lays the bands out on pages (what the preview shows and prints).</summary>
        public IList<ReportPage> CreatePages()
        {
            BeforePrint?.Invoke(this, new PrintEventArgs());
            var pages = new List<ReportPage>();
            var bands = Bands.ToList();
            var pageHeader = bands.OfType<PageHeaderBand>().FirstOrDefault();
            var pageFooter = bands.OfType<PageFooterBand>().FirstOrDefault();
            float bottom = PageHeight - Margins.Bottom - (pageFooter?.Height ?? 0);
            ReportPage page = null;
            float y = 0;
            bool bodyOnPage = false;

            void NewPage()
            {
                page = new ReportPage { Number = pages.Count + 1 };
                pages.Add(page);
                y = Margins.Top;
                bodyOnPage = false;
                if (pages.Count > 1 && pageHeader != null) Place(pageHeader, null, false);
            }

            void Place(Band band, DataRow row, bool body)
            {
                var items = new List<ReportItem>();
                float height = band.Height;
                foreach (var c in band.Controls) height = Math.Max(height, LayOut(c, row, items));
                if (body && bodyOnPage && y + height > bottom) NewPage();
                foreach (var item in items) Shift(item, ToInch(Margins.Left), ToInch(y));
                page.Items.AddRange(items);
                y += height;
                if (body) bodyOnPage = true;
            }

            NewPage();
            foreach (var b in bands.OfType<ReportHeaderBand>()) Place(b, null, false);
            if (pageHeader != null) Place(pageHeader, null, false);
            // Each group header and each group footer is placed once, around all detail rows. With
            // no group fields here, the rows are never split into groups as DevExpress can do.
            foreach (var b in bands.OfType<GroupHeaderBand>()) Place(b, null, true);
            foreach (var b in bands.OfType<DetailBand>())
            {
                var rows = DetailRows(b);
                if (rows == null) Place(b, null, true);
                else foreach (var r in rows) Place(b, r, true);
            }
            foreach (var b in bands.OfType<GroupFooterBand>()) Place(b, null, true);
            if (pageFooter != null)
                foreach (var p in pages)
                {
                    page = p; y = PageHeight - Margins.Bottom - pageFooter.Height;
                    Place(pageFooter, null, false);
                }
            return pages;
        }

        /// <summary>The rows the detail band repeats for: of the table its bindings name, else of the DataSource; null without a DataSource.</summary>
        List<DataRow> DetailRows(Band detail)
        {
            if (DataSource == null) return null;
            DataTable table = DataSource as DataTable ?? (DataSource as DataView)?.Table;
            if (DataSource is DataSet set)
            {
                // The stub has no DataMember, which DevExpress's XtraReport uses to pick a
                // DataSet's table. The table therefore comes from the first binding in the detail
                // band that names one, or else from the first table.
                string name = AllControls(detail.Controls).SelectMany(c => c.DataBindings).Select(x => x.TableName).FirstOrDefault(n => n != "");
                table = name != null && set.Tables.Contains(name) ? set.Tables[name] : set.Tables.Count > 0 ? set.Tables[0] : null;
            }
            return table == null ? new List<DataRow>() : table.Rows.Cast<DataRow>().Where(r => r.RowState != DataRowState.Deleted).ToList();
        }

        static IEnumerable<XRControl> AllControls(IEnumerable<XRControl> controls)
        {
            foreach (var c in controls)
            {
                yield return c;
                if (c is XRTable t)
                    foreach (var r in t.Rows) foreach (var cell in r.Cells) yield return cell;
            }
        }

        static void Shift(ReportItem item, float dx, float dy)
        {
            item.Bounds = new RectangleF(item.Bounds.X + dx, item.Bounds.Y + dy, item.Bounds.Width, item.Bounds.Height);
            item.TextBounds = new RectangleF(item.TextBounds.X + dx, item.TextBounds.Y + dy, item.TextBounds.Width, item.TextBounds.Height);
        }

        /// <summary>Adds the items of one element (in report units turned to 1/100 inch, relative to its band) and returns the height it needs in report units.</summary>
        float LayOut(XRControl c, DataRow row, List<ReportItem> items)
        {
            if (c is XRTable table)
            {
                float rowY = c.Location.Y;
                var rows = table.Rows.ToList();
                foreach (var r in rows)
                {
                    float rowHeight = r.Size.Height > 0 ? r.Size.Height : (float)c.Size.Height / rows.Count;
                    var cells = new List<ReportItem>();
                    float x = c.Location.X;
                    foreach (var cell in r.Cells)
                    {
                        var borders = cell.ParentStyleUsing.UseBorders ? table.Borders : cell.Borders;
                        rowHeight = Math.Max(rowHeight, Item(cell, row, new RectangleF(x, rowY, cell.Size.Width, rowHeight), borders, cells));
                        x += cell.Size.Width;
                    }
                    foreach (var cell in cells) cell.Bounds = new RectangleF(cell.Bounds.X, cell.Bounds.Y, cell.Bounds.Width, ToInch(rowHeight));
                    items.AddRange(cells);
                    rowY += rowHeight;
                }
                return rowY;
            }
            return Item(c, row, new RectangleF(c.Location, c.Size), c.Borders, items);
        }

        float Item(XRControl c, DataRow row, RectangleF r, BorderSide borders, List<ReportItem> items)
        {
            var item = new ReportItem
            {
                Control = c,
                Bounds = new RectangleF(ToInch(r.X), ToInch(r.Y), ToInch(r.Width), ToInch(r.Height)),
                Font = c.Font ?? DefaultFont,
                ForeColor = c.ForeColor.IsEmpty ? Color.Black : c.ForeColor,
                BorderColor = c.BorderColor.IsEmpty ? Color.Black : c.BorderColor,
                Borders = borders,
            };
            if (c is XRPictureBox picture) item.Image = picture.Image;
            else if (!(c is XRLine)) item.Text = BoundText(c, row);
            var p = c.Padding;
            float pd = p.Dpi > 0 ? 100f / p.Dpi : 0;
            item.TextBounds = new RectangleF(item.Bounds.X + p.Left * pd, item.Bounds.Y + p.Top * pd,
                Math.Max(1, item.Bounds.Width - (p.Left + p.Right) * pd), Math.Max(1, item.Bounds.Height - (p.Top + p.Bottom) * pd));
            items.Add(item);
            float needed = r.Height;
            if (c.Multiline && !string.IsNullOrEmpty(item.Text))
            {
                using (var bmp = new Bitmap(1, 1))
                {
                    bmp.SetResolution(100, 100);
                    using (var g = Graphics.FromImage(bmp))
                    {
                        var size = g.MeasureString(item.Text.TrimEnd('\r', '\n'), item.Font, (int)item.TextBounds.Width);
                        float grown = size.Height + (p.Top + p.Bottom) * pd;
                        if (grown > item.Bounds.Height)
                        {
                            item.Bounds = new RectangleF(item.Bounds.Location, new SizeF(item.Bounds.Width, grown));
                            item.TextBounds = new RectangleF(item.TextBounds.Location, new SizeF(item.TextBounds.Width, size.Height));
                            needed = grown * Dpi / 100f;
                        }
                    }
                }
            }
            return r.Y - (c is XRTableCell ? r.Y : 0) + needed;
        }

        static string BoundText(XRControl c, DataRow row)
        {
            var binding = c.DataBindings.FirstOrDefault(b => b.PropertyName == "Text");
            if (binding == null) return c.Text;
            DataRow source = row;
            if (source == null || source.Table.TableName != binding.TableName && binding.TableName != "")
            {
                var set = binding.DataSource as DataSet;
                var table = set != null && set.Tables.Contains(binding.TableName) ? set.Tables[binding.TableName] : null;
                source = table != null && table.Rows.Count > 0 ? table.Rows[0] : null;
            }
            if (source == null || !source.Table.Columns.Contains(binding.ColumnName)) return c.Text;
            object value = source[binding.ColumnName];
            if (value is DBNull) return "";
            return binding.FormatString == "" ? Convert.ToString(value) : string.Format(binding.FormatString, value);
        }

        internal static void Draw(Graphics g, ReportPage page)
        {
            foreach (var item in page.Items)
            {
                var b = item.Bounds;
                if (item.Control is XRLine)
                    using (var pen = new Pen(item.ForeColor)) g.DrawLine(pen, b.Left, b.Top + b.Height / 2, b.Right, b.Top + b.Height / 2);
                if (item.Image != null)
                {
                    float scale = Math.Min(b.Width / item.Image.Width, b.Height / item.Image.Height);
                    float w = item.Image.Width * scale, h = item.Image.Height * scale;
                    g.DrawImage(item.Image, b.X + (b.Width - w) / 2, b.Y + (b.Height - h) / 2, w, h);
                }
                if (!string.IsNullOrEmpty(item.Text))
                {
                    var align = ((XRControl)item.Control).TextAlignment;
                    using (var format = new StringFormat { LineAlignment = StringAlignment.Center })
                    using (var brush = new SolidBrush(item.ForeColor))
                    {
                        format.Alignment = align == TextAlignment.MiddleCenter ? StringAlignment.Center : align == TextAlignment.MiddleRight ? StringAlignment.Far : StringAlignment.Near;
                        if (!item.Control.Multiline) format.FormatFlags = StringFormatFlags.NoWrap;
                        g.DrawString(item.Text, item.Font, brush, item.TextBounds, format);
                    }
                }
                using (var pen = new Pen(item.BorderColor))
                {
                    if ((item.Borders & BorderSide.Left) != 0) g.DrawLine(pen, b.Left, b.Top, b.Left, b.Bottom);
                    if ((item.Borders & BorderSide.Top) != 0) g.DrawLine(pen, b.Left, b.Top, b.Right, b.Top);
                    if ((item.Borders & BorderSide.Right) != 0) g.DrawLine(pen, b.Right, b.Top, b.Right, b.Bottom);
                    if ((item.Borders & BorderSide.Bottom) != 0) g.DrawLine(pen, b.Left, b.Bottom, b.Right, b.Bottom);
                }
            }
        }
    }

    /// <summary>The preview window: one page at a time drawn on a bitmap (Mono's PrintPreviewControl needs an installed printer), printing through a PrintDocument.</summary>
    class PreviewForm : Form
    {
        readonly IList<ReportPage> pages;
        readonly int width, height;
        readonly PictureBox pageBox = new PictureBox { SizeMode = PictureBoxSizeMode.AutoSize, Location = new Point(20, 20) };
        readonly ToolStripLabel pageLabel = new ToolStripLabel();
        readonly PrintDocument document = new PrintDocument();
        int current;

        internal PreviewForm(IList<ReportPage> pages, float width, float height)
        {
            this.pages = pages;
            this.width = (int)Math.Round(width);
            this.height = (int)Math.Round(height);
            var texts = PreviewLocalizer.Active;
            string T(int id) => texts.GetLocalizedString((PreviewStringId)id);
            Text = T(5);
            Size = new Size(Math.Min(this.width + 80, 1100), Math.Min(this.height + 120, 800));
            int next = 0;
            document.DefaultPageSettings.PaperSize = new PaperSize("Custom", this.width, this.height);
            document.DefaultPageSettings.Margins = new Margins(0, 0, 0, 0);
            document.BeginPrint += (s, e) => next = 0;
            document.PrintPage += (s, e) =>
            {
                if (next < pages.Count) XtraReport.Draw(e.Graphics, pages[next]);
                next++;
                e.HasMorePages = next < pages.Count;
            };
            var bar = new ToolStrip();
            bar.Items.Add(T(11), null, (s, e) =>
            {
                using (var dialog = new PrintDialog { Document = document, UseEXDialog = true })
                    if (dialog.ShowDialog(this) == DialogResult.OK) document.Print();
            });
            bar.Items.Add(T(25), null, (s, e) => ShowPage(0));
            bar.Items.Add(T(27), null, (s, e) => ShowPage(current - 1));
            bar.Items.Add(pageLabel);
            bar.Items.Add(T(29), null, (s, e) => ShowPage(current + 1));
            bar.Items.Add(T(31), null, (s, e) => ShowPage(pages.Count - 1));
            bar.Items.Add(T(37), null, (s, e) => Close());
            var view = new Panel { Dock = DockStyle.Fill, AutoScroll = true, BackColor = SystemColors.AppWorkspace };
            view.Controls.Add(pageBox);
            Controls.Add(view);
            Controls.Add(bar);
            ShowPage(0);
        }

        void ShowPage(int index)
        {
            if (pages.Count == 0) return;
            current = Math.Max(0, Math.Min(pages.Count - 1, index));
            var bmp = new Bitmap(width, height);
            bmp.SetResolution(100, 100);
            using (var g = Graphics.FromImage(bmp))
            {
                g.Clear(Color.White);
                XtraReport.Draw(g, pages[current]);
            }
            pageBox.Image?.Dispose();
            pageBox.Image = bmp;
            pageLabel.Text = (current + 1) + " / " + pages.Count;
        }
    }
}

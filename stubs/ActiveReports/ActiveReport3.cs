// Stand-in for the commercial ActiveReports reporting library (namespace DataDynamics.ActiveReports),
// written from how this project calls it: a report base class whose Run() lays its sections out
// into a Document of pages. See Document.cs, Viewer.cs and Export.cs for the rest.
//
// How a report is built (the one way this stand-in supports):
//   public class RptX : DataDynamics.ActiveReports.ActiveReport3
//   {
//       private PageHeader pageHeader = new PageHeader();
//       private Detail detail = new Detail();
//       private PageFooter pageFooter = new PageFooter();
//       public RptX(IList<Model.X> rows)
//       {
//           Sections.Add(pageHeader); Sections.Add(detail); Sections.Add(pageFooter);
//           pageHeader.Height = 0.8F;                        // inches
//           pageHeader.Controls.Add(new Label { Text = "标题", Location = new PointF(0F, 0.1F),
//                                               Size = new SizeF(7.27F, 0.4F), Alignment = StringAlignment.Center });
//           detail.Height = 0.3F;
//           detail.Controls.Add(new TextBox { DataField = "WareName", Location = new PointF(0F, 0F), Size = new SizeF(2F, 0.3F) });
//           detail.Controls.Add(new TextBox { DataField = "Price", OutputFormat = "0.00", ... });
//           DataSource = rows;
//       }
//   }
// Units are inches; Location is relative to the section's top left corner inside the page
// margins (A4 portrait, 0.5 inch margins, so 7.27 inches of printable width).
// DataSource is a DataSet (its first table), DataTable, DataView or any IEnumerable of objects;
// the Detail section is laid out once per row (once if DataSource is null), and a TextBox with a
// DataField shows that column or property of the row, formatted with OutputFormat if given.
// The page header is laid out at the top of each page and the page footer at its bottom.

using System;
using System.Collections;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using Doc = DataDynamics.ActiveReports.Document;

namespace DataDynamics.ActiveReports
{
    public class ActiveReport3 : Component
    {
        internal const float PageWidth = 8.27f, PageHeight = 11.69f, Margin = 0.5f;

        public SectionCollection Sections { get; } = new SectionCollection();

        /// <summary>The rows of the Detail section (see the top of this file).</summary>
        public object DataSource { get; set; }

        /// <summary>The pages made by the last Run().</summary>
        public Doc.Document Document { get; private set; } = new Doc.Document("");

        /// <summary>Lays the sections out into a new Document of pages.</summary>
        public void Run()
        {
            var doc = new Doc.Document(GetType().Name);
            Section header = Find<PageHeader>(), detail = Find<Detail>(), footer = Find<PageFooter>();
            float footerHeight = footer?.Height ?? 0f;
            float bottom = PageHeight - Margin - footerHeight;
            Doc.Page page = NewPage(doc, header);
            float y = HeaderBottom(header);
            foreach (object row in Rows())
            {
                if (detail == null) break;
                if (y + detail.Height > bottom && y > HeaderBottom(header))
                {
                    footer?.LayOut(page, bottom, null);
                    page = NewPage(doc, header);
                    y = HeaderBottom(header);
                }
                detail.LayOut(page, y, row);
                y += detail.Height;
            }
            footer?.LayOut(page, bottom, null);
            Document = doc;
        }

        private static Doc.Page NewPage(Doc.Document doc, Section header)
        {
            var page = new Doc.Page();
            doc.Pages.Add(page);
            header?.LayOut(page, Margin, null);
            return page;
        }

        private static float HeaderBottom(Section header) => Margin + (header?.Height ?? 0f);

        private T Find<T>() where T : Section
        {
            foreach (Section s in Sections) if (s is T t) return t;
            return null;
        }

        private IEnumerable Rows()
        {
            object source = DataSource;
            if (source is DataSet ds) source = ds.Tables.Count > 0 ? ds.Tables[0] : null;
            if (source is DataTable dt) source = dt.Rows;
            if (source is IEnumerable rows && !(source is string)) return rows;
            return new object[] { null };
        }
    }

    public class SectionCollection : Collection<Section> { }

    public abstract class Section
    {
        /// <summary>Height in inches.</summary>
        public float Height { get; set; }
        public ControlCollection Controls { get; } = new ControlCollection();

        internal void LayOut(Doc.Page page, float top, object row)
        {
            foreach (ARControl c in Controls)
                c.LayOut(page, new RectangleF(ActiveReport3.Margin + c.Location.X, top + c.Location.Y, c.Size.Width, c.Size.Height), row);
        }
    }

    public class PageHeader : Section { }
    public class Detail : Section { }
    public class PageFooter : Section { }

    public class ControlCollection : Collection<ARControl>
    {
        public void AddRange(ARControl[] controls)
        {
            foreach (ARControl c in controls) Add(c);
        }
    }

    /// <summary>Base of the report controls; Location and Size are in inches.</summary>
    public abstract class ARControl
    {
        public string Name { get; set; }
        public PointF Location { get; set; }
        public SizeF Size { get; set; }
        internal abstract void LayOut(Doc.Page page, RectangleF bounds, object row);
    }

    public class Label : ARControl
    {
        public string Text { get; set; } = "";
        public Font Font { get; set; } = new Font("宋体", 9f);
        public StringAlignment Alignment { get; set; }

        internal virtual string TextFor(object row) => Text;

        internal override void LayOut(Doc.Page page, RectangleF bounds, object row)
        {
            page.Items.Add(new Doc.PageItem { Bounds = bounds, Text = TextFor(row) ?? "", Font = Font, Alignment = Alignment });
        }
    }

    /// <summary>A Label whose text comes from the DataField of the current row when one is set.</summary>
    public class TextBox : Label
    {
        public string DataField { get; set; } = "";
        public string OutputFormat { get; set; } = "";

        internal override string TextFor(object row)
        {
            if (string.IsNullOrEmpty(DataField) || row == null) return Text;
            object v;
            if (row is DataRow dr) v = dr[DataField];
            else if (row is DataRowView drv) v = drv[DataField];
            else v = TypeDescriptor.GetProperties(row)[DataField].GetValue(row);
            if (v is IFormattable f && OutputFormat != "") return f.ToString(OutputFormat, null);
            return Convert.ToString(v);
        }
    }

    /// <summary>A line from Location to Location + Size.</summary>
    public class Line : ARControl
    {
        internal override void LayOut(Doc.Page page, RectangleF bounds, object row)
        {
            page.Items.Add(new Doc.PageItem { Bounds = bounds, IsLine = true });
        }
    }

    public class Picture : ARControl
    {
        public Image Image { get; set; }

        internal override void LayOut(Doc.Page page, RectangleF bounds, object row)
        {
            if (Image != null) page.Items.Add(new Doc.PageItem { Bounds = bounds, Image = Image });
        }
    }
}

// Stand-in for the commercial ActiveReports exporters (namespaces
// DataDynamics.ActiveReports.Export.Pdf, .Rtf and .Xls), written from how this project calls
// them. Each writes the document's text, page by page and line by line, in the plainest valid
// form of its format: PDF 1.4 with the Adobe song font (STSong-Light, UCS-2 text, not embedded)
// placed where the report put it; RTF with one paragraph per line; SpreadsheetML 2003 XML (which
// Excel opens under .xls names) with one row per line and one cell per text.

using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Text;
using System.Xml;
using DataDynamics.ActiveReports.Document;

namespace DataDynamics.ActiveReports.Export.Pdf
{
    public class PdfOptions
    {
        public string Author { get; set; } = "";
    }

    public class PdfExport
    {
        public PdfOptions Options { get; } = new PdfOptions();

        /// <summary>
        /// Only the page texts from TextLines reach the file, so Line and Picture items and font
        /// faces are dropped, and every text is set in STSong-Light or Helvetica; ActiveReports'
        /// own PdfExport also draws a report's lines and images.
        /// </summary>
        public void Export(Document.Document document, string filePath)
        {
            float pageW = ActiveReport3.PageWidth * 72, pageH = ActiveReport3.PageHeight * 72;
            var objects = new List<string>
            {
                "<< /Type /Catalog /Pages 2 0 R >>",
                null, // page tree, filled in below
                "<< /Type /Font /Subtype /Type0 /BaseFont /STSong-Light /Encoding /UniGB-UCS2-H /DescendantFonts [4 0 R] >>",
                "<< /Type /Font /Subtype /CIDFontType0 /BaseFont /STSong-Light /CIDSystemInfo << /Registry (Adobe) /Ordering (GB1) /Supplement 2 >> /FontDescriptor 5 0 R /DW 1000 >>",
                "<< /Type /FontDescriptor /FontName /STSong-Light /Flags 6 /FontBBox [-25 -254 1000 880] /ItalicAngle 0 /Ascent 880 /Descent -120 /CapHeight 880 /StemV 93 >>",
                "<< /Producer " + Hex("ActiveReports stand-in") + " /Author " + Hex(Options.Author ?? "") + " >>",
                "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>"
            };
            var kids = new StringBuilder();
            foreach (Page page in document.Pages)
            {
                var content = new StringBuilder();
                foreach (List<PageItemText> line in Lines(page))
                    foreach (PageItemText t in line)
                    {
                        float size = t.Size;
                        float x = (t.X + t.Shift) * 72, y = pageH - t.Y * 72 - size;
                        content.Append(string.Format(CultureInfo.InvariantCulture, "BT {0:0.##} {1:0.##} Td {2}ET\n", x, y, Runs(t.Text, size)));
                    }
                objects.Add("<< /Length " + Encoding.ASCII.GetByteCount(content.ToString()) + " >>\nstream\n" + content + "endstream");
                objects.Add(string.Format(CultureInfo.InvariantCulture,
                    "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {0:0.##} {1:0.##}] /Resources << /Font << /F1 3 0 R /F2 7 0 R >> >> /Contents {2} 0 R >>",
                    pageW, pageH, objects.Count));
                kids.Append(objects.Count).Append(" 0 R ");
            }
            objects[1] = "<< /Type /Pages /Kids [" + kids + "] /Count " + document.Pages.Count + " >>";

            using (var stream = new FileStream(filePath, FileMode.Create))
            {
                var offsets = new List<long>();
                Write(stream, "%PDF-1.4\n");
                for (int i = 0; i < objects.Count; i++)
                {
                    offsets.Add(stream.Position);
                    Write(stream, (i + 1) + " 0 obj\n" + objects[i] + "\nendobj\n");
                }
                long xref = stream.Position;
                var sb = new StringBuilder("xref\n0 " + (objects.Count + 1) + "\n0000000000 65535 f \n");
                foreach (long o in offsets) sb.Append(o.ToString("0000000000")).Append(" 00000 n \n");
                sb.Append("trailer\n<< /Size " + (objects.Count + 1) + " /Root 1 0 R /Info 6 0 R >>\nstartxref\n" + xref + "\n%%EOF\n");
                Write(stream, sb.ToString());
            }
        }

        private static void Write(Stream s, string text)
        {
            byte[] b = Encoding.ASCII.GetBytes(text);
            s.Write(b, 0, b.Length);
        }

        // ASCII runs in Helvetica (F2), the rest in the song font (F1); the text position moves on by itself.
        private static string Runs(string text, float size)
        {
            var sb = new StringBuilder();
            int i = 0;
            while (i < text.Length)
            {
                bool ascii = text[i] >= 32 && text[i] < 127;
                int j = i;
                while (j < text.Length && (text[j] >= 32 && text[j] < 127) == ascii) j++;
                string run = text.Substring(i, j - i);
                sb.Append(string.Format(CultureInfo.InvariantCulture, "/F{0} {1:0.##} Tf ", ascii ? 2 : 1, size));
                sb.Append(ascii ? "(" + run.Replace("\\", "\\\\").Replace("(", "\\(").Replace(")", "\\)") + ")" : HexText(run)).Append(" Tj ");
                i = j;
            }
            return sb.ToString();
        }

        // Text in the UCS-2 encoding of the font, as a hex string.
        private static string HexText(string text)
        {
            var sb = new StringBuilder("<");
            foreach (char c in text) sb.Append(((int)c).ToString("X4"));
            return sb.Append(">").ToString();
        }

        // Document information strings in UTF-16 with a byte order mark.
        private static string Hex(string text) => "<FEFF" + HexText(text).Substring(1);

        internal class PageItemText
        {
            public float X, Y, Size, Shift;
            public string Text;
        }

        private static IEnumerable<List<PageItemText>> Lines(Page page)
        {
            foreach (var line in page.TextLines())
            {
                var list = new List<PageItemText>();
                foreach (var i in line)
                {
                    float size = i.Font.SizeInPoints;
                    // Vertically centred in the control's box, as the viewer draws it.
                    float top = i.Bounds.Top + Math.Max(0, (i.Bounds.Height - size / 72f) / 2);
                    // Centred and right-aligned texts are placed by an estimate of their width.
                    float width = 0;
                    foreach (char c in i.Text) width += (c < 127 ? 0.55f : 1f) * size / 72f;
                    float room = Math.Max(0, i.Bounds.Width - width);
                    float shift = i.Alignment == System.Drawing.StringAlignment.Center ? room / 2 : i.Alignment == System.Drawing.StringAlignment.Far ? room : 0;
                    list.Add(new PageItemText { X = i.Bounds.Left, Y = top, Size = size, Text = i.Text, Shift = shift });
                }
                yield return list;
            }
        }
    }
}

namespace DataDynamics.ActiveReports.Export.Rtf
{
    public class RtfExport
    {
        /// <summary>Accepted and ignored: only text is written.</summary>
        public bool EnableShapes { get; set; }

        public void Export(Document.Document document, string filePath)
        {
            var sb = new StringBuilder(@"{\rtf1\ansi\ansicpg936\deff0{\fonttbl{\f0\fnil\fcharset134 SimSun;}}\f0\fs20" + "\n");
            for (int p = 0; p < document.Pages.Count; p++)
            {
                if (p > 0) sb.Append(@"\page" + "\n");
                foreach (var line in document.Pages[p].TextLines())
                {
                    for (int i = 0; i < line.Count; i++)
                    {
                        if (i > 0) sb.Append(@"\tab ");
                        foreach (char c in line[i].Text)
                        {
                            if (c == '\\' || c == '{' || c == '}') sb.Append('\\').Append(c);
                            else if (c == '\n') sb.Append(@"\line ");
                            else if (c == '\r') { }
                            else if (c < 128) sb.Append(c);
                            else sb.Append(@"\u").Append((short)c).Append('?');
                        }
                    }
                    sb.Append(@"\par" + "\n");
                }
            }
            sb.Append("}\n");
            File.WriteAllText(filePath, sb.ToString(), Encoding.ASCII);
        }
    }
}

namespace DataDynamics.ActiveReports.Export.Xls
{
    public class XlsExport
    {
        // Layout options of the original: accepted; MultiSheet puts each page on its own sheet.
        public bool DisplayGridLines { get; set; }
        /// <summary>
        /// DisplayGridLines, MinColumnWidth, MinRowHeight, RemoveVerticalSpace, Tweak and
        /// UseCellMerging are never read by Export below, so in this stub they leave the output
        /// unchanged, while in ActiveReports they tune the exported sheet's layout.
        /// </summary>
        public float MinColumnWidth { get; set; }
        public float MinRowHeight { get; set; }
        public bool MultiSheet { get; set; }
        public bool RemoveVerticalSpace { get; set; }
        public int Tweak { get; set; }
        public bool UseCellMerging { get; set; }

        public void Export(Document.Document document, string filePath)
        {
            const string ns = "urn:schemas-microsoft-com:office:spreadsheet";
            var settings = new XmlWriterSettings { Indent = true, Encoding = new UTF8Encoding(false) };
            using (XmlWriter w = XmlWriter.Create(filePath, settings))
            {
                w.WriteStartDocument();
                w.WriteProcessingInstruction("mso-application", "progid=\"Excel.Sheet\"");
                w.WriteStartElement("", "Workbook", ns);
                w.WriteAttributeString("xmlns", "ss", null, ns);
                for (int p = 0; p < document.Pages.Count; p++)
                {
                    if (p == 0 || MultiSheet)
                    {
                        if (p > 0) { w.WriteEndElement(); w.WriteEndElement(); }
                        w.WriteStartElement("", "Worksheet", ns);
                        w.WriteAttributeString("ss", "Name", ns, "Sheet" + (p + 1));
                        w.WriteStartElement("", "Table", ns);
                    }
                    foreach (var line in document.Pages[p].TextLines())
                    {
                        w.WriteStartElement("", "Row", ns);
                        foreach (var item in line)
                        {
                            w.WriteStartElement("", "Cell", ns);
                            w.WriteStartElement("", "Data", ns);
                            w.WriteAttributeString("ss", "Type", ns, "String");
                            w.WriteString(item.Text);
                            w.WriteEndElement();
                            w.WriteEndElement();
                        }
                        w.WriteEndElement();
                    }
                }
                if (document.Pages.Count > 0) { w.WriteEndElement(); w.WriteEndElement(); }
                else
                {
                    // A workbook needs a sheet, even an empty one.
                    w.WriteStartElement("", "Worksheet", ns);
                    w.WriteAttributeString("ss", "Name", ns, "Sheet1");
                    w.WriteEndElement();
                }
                w.WriteEndElement();
                w.WriteEndDocument();
            }
        }
    }
}

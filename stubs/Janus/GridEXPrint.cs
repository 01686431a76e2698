// Stand-in for the Janus GridEX print document and exporter (a commercial library that can't be
// had here): prints a grid's rows under its page headers, and writes them as an Excel XML
// spreadsheet.
using System;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Xml;

namespace Janus.Windows.GridEX
{
    /// <summary>
    /// Prints and exports the grid's visible columns and its rows. Printing lays the columns out in
    /// equal widths between the margins, below the three page headers and a caption line. It keeps
    /// nextRow across pages, and OnBeginPrint resets it to 0, so each page goes on from the row
    /// where the last one stopped. FitColumns, ExpandFarColumn and CardColumnsPerPage are stored
    /// but never read, and so are the exporter's IncludeChildTables and IncludeCollapsedRows. The
    /// exporter marks numeric values as Number cells and all other values as String.
    /// </summary>
    public enum FitColumnsMode { NoFit, SizingColumns }

    /// <summary>
    /// Prints the visible columns of a grid, a line a row, the selected rows only when the
    /// print range is Selection, with the three page headers at the top of every page.
    /// </summary>
    public class GridEXPrintDocument : PrintDocument
    {
        int nextRow;

        public GridEX GridEX { get; set; }
        public string PageHeaderLeft { get; set; } = "";
        public string PageHeaderCenter { get; set; } = "";
        public string PageHeaderRight { get; set; } = "";
        public FitColumnsMode FitColumns { get; set; }
        public bool ExpandFarColumn { get; set; }
        public int CardColumnsPerPage { get; set; } = 1;

        GridEXRow[] PrintedRows()
        {
            if (GridEX == null) return new GridEXRow[0];
            if (PrinterSettings.PrintRange == PrintRange.Selection) return GridEX.SelectedItems.Select(i => i.GetRow()).ToArray();
            return GridEX.GetRows();
        }

        protected override void OnBeginPrint(PrintEventArgs e)
        {
            nextRow = 0;
            base.OnBeginPrint(e);
        }

        protected override void OnPrintPage(PrintPageEventArgs e)
        {
            base.OnPrintPage(e);
            Rectangle area = e.MarginBounds;
            using (var font = new Font(FontFamily.GenericSansSerif, 9))
            {
                float line = font.GetHeight(e.Graphics) + 2, y = area.Top;
                e.Graphics.DrawString(PageHeaderLeft, font, Brushes.Black, area.Left, y);
                var centre = new StringFormat { Alignment = StringAlignment.Center };
                e.Graphics.DrawString(PageHeaderCenter, font, Brushes.Black, area.Left + area.Width / 2f, y, centre);
                var right = new StringFormat { Alignment = StringAlignment.Far };
                e.Graphics.DrawString(PageHeaderRight, font, Brushes.Black, area.Right, y, right);
                y += 2 * line;

                GridEXColumn[] columns = GridEX == null ? new GridEXColumn[0] : GridEX.RootTable.Columns.Where(c => c.Visible).ToArray();
                float width = columns.Length == 0 ? 0 : area.Width / (float)columns.Length;
                for (int i = 0; i < columns.Length; i++)
                    e.Graphics.DrawString(columns[i].Caption, font, Brushes.Black, area.Left + i * width, y);
                y += line;

                GridEXRow[] rows = PrintedRows();
                for (; nextRow < rows.Length && y + line <= area.Bottom; nextRow++, y += line)
                {
                    GridEXCellCollection cells = rows[nextRow].Cells;
                    for (int i = 0; i < columns.Length; i++)
                        e.Graphics.DrawString(cells[columns[i].Key].Text, font, Brushes.Black,
                            new RectangleF(area.Left + i * width, y, width, line));
                }
                e.HasMorePages = nextRow < rows.Length;
            }
        }
    }
}

namespace Janus.Windows.GridEX.Export
{
    /// <summary>Writes a grid's visible columns and rows to a stream as an Excel XML spreadsheet.</summary>
    public class GridEXExporter
    {
        const string Spreadsheet = "urn:schemas-microsoft-com:office:spreadsheet";

        public GridEX GridEX { get; set; }
        public bool IncludeChildTables { get; set; }
        public bool IncludeCollapsedRows { get; set; }
        public bool IncludeHeaders { get; set; }
        public bool IncludeExcelProcessingInstruction { get; set; }

        public void Export(Stream stream)
        {
            GridEXColumn[] columns = GridEX.RootTable.Columns.Where(c => c.Visible).ToArray();
            using (XmlWriter xml = XmlWriter.Create(stream, new XmlWriterSettings { Indent = true, CloseOutput = false }))
            {
                xml.WriteStartDocument();
                if (IncludeExcelProcessingInstruction) xml.WriteProcessingInstruction("mso-application", "progid=\"Excel.Sheet\"");
                xml.WriteStartElement("Workbook", Spreadsheet);
                xml.WriteAttributeString("xmlns", "ss", null, Spreadsheet);
                xml.WriteStartElement("Worksheet", Spreadsheet);
                xml.WriteAttributeString("Name", Spreadsheet, "Sheet1");
                xml.WriteStartElement("Table", Spreadsheet);
                if (IncludeHeaders) WriteRow(xml, columns.Select(c => (object)c.Caption));
                foreach (GridEXRow row in GridEX.GetRows())
                {
                    GridEXCellCollection cells = row.Cells;
                    WriteRow(xml, columns.Select(c => c.ValueList != null ? cells[c.Key].Text : cells[c.Key].Value));
                }
                xml.WriteEndDocument();
            }
        }

        static void WriteRow(XmlWriter xml, System.Collections.Generic.IEnumerable<object> values)
        {
            xml.WriteStartElement("Row", Spreadsheet);
            foreach (object value in values)
            {
                bool number = value is sbyte || value is byte || value is short || value is int || value is long
                    || value is float || value is double || value is decimal;
                xml.WriteStartElement("Cell", Spreadsheet);
                xml.WriteStartElement("Data", Spreadsheet);
                xml.WriteAttributeString("Type", Spreadsheet, number ? "Number" : "String");
                xml.WriteString(Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture));
                xml.WriteEndElement();
                xml.WriteEndElement();
            }
            xml.WriteEndElement();
        }
    }
}

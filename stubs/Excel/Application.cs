// Stand-in for Microsoft Excel (a host program that can't be had here), started late-bound by its
// ProgId "Excel.Application": it keeps the cells of the workbooks as the late-bound calls set
// them, and when it is made visible it shows each sheet not shown before by writing its cells,
// address and value, to standard output.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Excel
{
    [ComVisible(true)]
    [ProgId("Excel.Application")]
    public class Application
    {
        bool visible;

        public Workbooks Workbooks { get; } = new Workbooks();
        public bool UserControl { get; set; }

        public bool Visible
        {
            get { return visible; }
            set
            {
                visible = value;
                if (!value) return;
                foreach (Workbook book in Workbooks.Where(b => !b.Shown))
                {
                    book.Shown = true;
                    foreach (Worksheet sheet in book.Worksheets) sheet.Show();
                }
            }
        }
    }

    public class Workbooks : List<Workbook>
    {
        public Workbook Add()
        {
            var book = new Workbook();
            base.Add(book);
            return book;
        }
    }

    public class Workbook
    {
        internal bool Shown;
        public Sheets Worksheets { get; } = new Sheets { new Worksheet("Sheet1") };
    }

    public class Sheets : List<Worksheet>
    {
        /// <summary>A sheet by its 1-based position.</summary>
        [IndexerName("Item")]
        public new Worksheet this[int index] { get { return base[index - 1]; } }
    }

    public class Cell
    {
        public object Value;
        public string NumberFormat;
        public int? Color;
        /// <summary>The far corner of the merged area that this cell starts, or null.</summary>
        public string MergedTo;
    }

    public class Worksheet
    {
        internal readonly SortedDictionary<string, Cell> Cells = new SortedDictionary<string, Cell>(new AddressOrder());

        public Worksheet(string name) { Name = name; }
        public string Name { get; }

        /// <summary>The cell at cell1, or the area from cell1 to cell2.</summary>
        [IndexerName("Range")]
        public Range this[object cell1, object cell2 = null]
        {
            get { return new Range(this, Convert.ToString(cell1), cell2 as string); }
        }

        internal Cell At(string address)
        {
            Cell cell;
            if (!Cells.TryGetValue(address, out cell)) Cells[address] = cell = new Cell();
            return cell;
        }

        internal void Show()
        {
            Console.WriteLine("[{0}]", Name);
            foreach (KeyValuePair<string, Cell> c in Cells)
            {
                string line = c.Key + (c.Value.MergedTo != null ? ":" + c.Value.MergedTo : "") + " = "
                    + Convert.ToString(c.Value.Value, CultureInfo.InvariantCulture);
                if (c.Value.NumberFormat != null) line += " (format " + c.Value.NumberFormat + ")";
                if (c.Value.Color != null) line += " (fill " + ColorHex(c.Value.Color.Value) + ")";
                Console.WriteLine(line);
            }
        }

        /// <summary>A BGR colour number as RRGGBB.</summary>
        static string ColorHex(int bgr)
        {
            return string.Format("{0:X2}{1:X2}{2:X2}", bgr & 0xFF, (bgr >> 8) & 0xFF, (bgr >> 16) & 0xFF);
        }

        /// <summary>Row by row, then column by column: A2 before B2 before A10.</summary>
        class AddressOrder : IComparer<string>
        {
            public int Compare(string a, string b)
            {
                int rowA = int.Parse(new string(a.SkipWhile(char.IsLetter).ToArray()));
                int rowB = int.Parse(new string(b.SkipWhile(char.IsLetter).ToArray()));
                if (rowA != rowB) return rowA.CompareTo(rowB);
                string colA = new string(a.TakeWhile(char.IsLetter).ToArray()), colB = new string(b.TakeWhile(char.IsLetter).ToArray());
                return colA.Length != colB.Length ? colA.Length.CompareTo(colB.Length) : string.CompareOrdinal(colA, colB);
            }
        }
    }

    /// <summary>
    /// A cell, or an area given by its first and last cell. Its value and formats are kept on the
    /// first cell, as Excel keeps those of a merged area.
    /// </summary>
    public class Range
    {
        readonly Worksheet sheet;
        readonly string first, last;

        internal Range(Worksheet sheet, string first, string last) { this.sheet = sheet; this.first = first; this.last = last; }

        public object Value { get { return sheet.At(first).Value; } set { sheet.At(first).Value = value; } }
        public string NumberFormat { get { return sheet.At(first).NumberFormat; } set { sheet.At(first).NumberFormat = value; } }
        public bool MergeCells
        {
            get { return sheet.At(first).MergedTo != null; }
            set { sheet.At(first).MergedTo = value ? last : null; }
        }
        public Interior Interior { get { return new Interior(sheet.At(first)); } }
        public Range EntireColumn { get { return this; } }

        /// <summary>Column widths are not kept: there is nothing to fit.</summary>
        public void AutoFit() { }
    }

    public class Interior
    {
        readonly Cell cell;
        internal Interior(Cell cell) { this.cell = cell; }
        public int Color { get { return cell.Color ?? 0xFFFFFF; } set { cell.Color = value; } }
    }
}

/*
 * Tests for the Janus GridEX helpers cover ExcelExporter, PrintGrid, GridSetting, SafeGridValue,
 * GridRecordNavigator and SetGridColButtonMode. The Grids class provides shared fixtures: an
 * Orders table, and a grid shown on a form whose columns are set up with value lists, captions, an
 * image column and a hidden column. It also has a way to close that form and a row selection made
 * the way a user makes it. Export tests capture console output and compare it line by line; each
 * line names a cell, its text, its number format and any fill. File exports are read back from
 * disk, and every test that shows a grid closes its form at the end.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using Janus.Windows.GridEX;
using Xunit;

namespace TELNORO.Common.Util.Tests
{
    static class Grids
    {
        /// <summary>
        /// Three orders cover the export cases: a note with a carriage return, a DBNull note, a
        /// State of 9 that no value-list entry covers, and a Bitmap in every row for the image
        /// column.
        /// </summary>
        public static DataTable Orders()
        {
            var table = new DataTable();
            table.Columns.Add("Code");
            foreach (string number in new[] { "Contract", "Sub", "State" }) table.Columns.Add(number, typeof(int));
            table.Columns.Add("Photo", typeof(Bitmap));
            table.Columns.Add("Qty", typeof(int));
            table.Columns.Add("Note");
            table.Columns.Add("Key");
            table.Rows.Add("A1", 1, 0, 1, new Bitmap(1, 1), 5, "first\rline", "k1");
            table.Rows.Add("B2", 0, 1, 2, new Bitmap(1, 1), 7, DBNull.Value, "k2");
            table.Rows.Add("C3", 1, 1, 9, new Bitmap(1, 1), 9, "red", "k3");
            return table;
        }

        /// <summary>
        /// valuesAndTexts alternates value and text, so its length must be even and each
        /// odd-indexed entry must be a string.
        /// </summary>
        static void ValueList(GridEXColumn column, string caption, params object[] valuesAndTexts)
        {
            column.Caption = caption;
            column.HasValueList = true;
            for (int i = 0; i < valuesAndTexts.Length; i += 2)
                column.ValueList.Add(new GridEXValueListItem { Value = valuesAndTexts[i], Text = (string)valuesAndTexts[i + 1] });
        }

        /// <summary>A grid on a shown form, set up as a designer sets its columns.</summary>
        public static GridEX Shown(object dataSource)
        {
            // Columns come from the data source; with a null source the collection is empty and
            // the column setup below is skipped.
            var grid = new GridEX { DataSource = dataSource, Dock = DockStyle.Fill };
            GridEXColumnCollection columns = grid.RootTable.Columns;
            if (columns.Count > 0)
            {
                // Contract and Sub map 1 and 0 to Yes and No, and State maps 1 and 2 to Open and
                // Closed; Sub's caption differs from its key, which shows that exports print
                // captions.
                ValueList(columns["Contract"], "Contract", 1, "Yes", 0, "No");
                ValueList(columns["Sub"], "Mtrl Substitute", 1, "Yes", 0, "No");
                ValueList(columns["State"], "State", 1, "Open", 2, "Closed");
                // The console exports below leave out both the image column Photo and the hidden
                // Key.
                columns["Photo"].ColumnType = ColumnType.Image;
                columns["Key"].Visible = false;
            }
            // The form is left open here; Close later finds it through FindForm.
            Ui.Show(grid);
            return grid;
        }

        public static void Close(GridEX grid) { grid.FindForm().Close(); }

        /// <summary>Selects rows as the user does.</summary>
        public static void Select(GridEX grid, params int[] rows)
        {
            // Selection goes through the grid's single DataGridView child, and any earlier
            // selection is cleared first, so calling this with no rows leaves nothing selected.
            DataGridView view = grid.Controls.OfType<DataGridView>().Single();
            view.ClearSelection();
            foreach (int row in rows) view.Rows[row].Selected = true;
        }
    }

    public class ExcelExporterTests
    {
        /// <summary>What Excel shows once the export makes it visible.</summary>
        static string[] Excel(Action export)
        {
            // Console.Out is swapped to capture the export's output, and the finally block
            // restores it even when the export throws, as in the empty-grid tests.
            TextWriter console = Console.Out;
            var shown = new StringWriter();
            Console.SetOut(shown);
            try { export(); }
            finally { Console.SetOut(console); }
            // Blank lines are dropped, so the array holds only the sheet line and the cell lines.
            return shown.ToString().Split(new[] { Environment.NewLine }, StringSplitOptions.RemoveEmptyEntries);
        }

        [Fact]
        public void DataTableToExcelAsText()
        {
            var table = new DataTable();
            table.Columns.Add("Name");
            table.Columns.Add("Qty", typeof(int));
            table.Rows.Add("red", 2);
            table.Rows.Add("blue", 3);
            // Every cell gets the text format "@"; row 1 holds the column names, and the records
            // follow from row 2 in columns A and B.
            Assert.Equal(new[] { "[Sheet1]", "A1 = Name (format @)", "B1 = Qty (format @)", "A2 = red (format @)", "B2 = 2 (format @)",
                                 "A3 = blue (format @)", "B3 = 3 (format @)" },
                Excel(() => new ExcelExporter().ExportToExcel(table)));
            // With a colour map, a cell whose text is a key ("red") is written with empty text and
            // filled with the colour's RGB in hex, FF0000 for Red; the other cells don't change.
            Assert.Equal(new[] { "[Sheet1]", "A1 = Name (format @)", "B1 = Qty (format @)", "A2 =  (format @) (fill FF0000)", "B2 = 2 (format @)",
                                 "A3 = blue (format @)", "B3 = 3 (format @)" },
                Excel(() => new ExcelExporter().ExportToExcel(table, new Dictionary<string, Color> { { "red", Color.Red } })));
        }

        [Fact]
        public void GridToExcelWithValueListTexts()
        {
            Ui.Run(() =>
            {
                GridEX grid = Grids.Shown(Grids.Orders());
                var exporter = new ExcelExporter();
                // The grid export prints captions, skips Key and Photo, and replaces values with
                // value-list texts (1 becomes Yes). State's unlisted 9 stays as 9, the carriage
                // return is removed to give "firstline", and the DBNull note is written empty.
                Assert.Equal(new[] { "[Sheet1]",
                    "A1 = Code (format @)", "B1 = Contract (format @)", "C1 = Mtrl Substitute (format @)", "D1 = State (format @)", "E1 = Qty (format @)", "F1 = Note (format @)",
                    "A2 = A1 (format @)", "B2 = Yes (format @)", "C2 = No (format @)", "D2 = Open (format @)", "E2 = 5 (format @)", "F2 = firstline (format @)",
                    "A3 = B2 (format @)", "B3 = No (format @)", "C3 = Yes (format @)", "D3 = Closed (format @)", "E3 = 7 (format @)", "F3 =  (format @)",
                    "A4 = C3 (format @)", "B4 = Yes (format @)", "C4 = Yes (format @)", "D4 = 9 (format @)", "E4 = 9 (format @)", "F4 = red (format @)" },
                    Excel(() => exporter.ExportToExcel(grid)));
                // "red" fills F4, the third record's note. "Yes" appears only as a value-list
                // text, and B2 comes out with no fill.
                string[] coloured = Excel(() => exporter.ExportToExcel(grid, new Dictionary<string, Color> { { "red", Color.Red }, { "Yes", Color.Blue } }));
                Assert.Contains("F4 =  (format @) (fill FF0000)", coloured);
                Assert.Contains("B2 = Yes (format @)", coloured);
                Grids.Close(grid);
            });
        }

        [Fact]
        public void GridWithColumnSetsMergesColumnA()
        {
            Ui.Run(() =>
            {
                GridEX grid = Grids.Shown(Grids.Orders());
                // Three column sets, the middle one hidden, are exported with a colour map and the
                // extra argument 2.
                grid.RootTable.ColumnSets.Add(new GridEXColumnSet { Caption = "Order" });
                grid.RootTable.ColumnSets.Add(new GridEXColumnSet { Caption = "Hidden", Visible = false });
                grid.RootTable.ColumnSets.Add(new GridEXColumnSet { Caption = "Amounts" });
                string[] shown = Excel(() => new ExcelExporter().ExportToExcel(grid, new Dictionary<string, Color> { { "red", Color.Red } }, 2));
                // The header row holds only the captions of the visible sets. The first record's
                // Code fills the merged range A2:A6, and its other fields start in column B;
                // columns E and H are never written.
                Assert.Equal(new[] { "[Sheet1]", "A1 = Order (format @)", "B1 = Amounts (format @)",
                    "A2:A6 = A1 (format @)", "B2 = Yes (format @)", "C2 = No (format @)", "D2 = Open (format @)", "F2 = 5 (format @)", "G2 = firstline (format @)",
                    "A3 = B2 (format @)" }, shown.Take(10));
                Assert.Contains("G4 =  (format @) (fill FF0000)", shown);
                Assert.DoesNotContain(shown, line => line.StartsWith("E") || line.StartsWith("H"));
                // After that first merge, the merged ranges in column A hold 3, 2 and 1, each five
                // rows tall.
                Assert.Equal(new[] { "A7:A11 = 3", "A12:A16 = 2", "A17:A21 = 1" }, shown.Where(line => line.Contains(":A")).Skip(1));
                Grids.Close(grid);
            });
        }

        [Fact]
        public void SelectedItemsToExcelWithContractColumnsAsOneOrZero()
        {
            Ui.Run(() =>
            {
                GridEX grid = Grids.Shown(Grids.Orders());
                // Rows 0 and 2 are selected, the orders A1 and C3.
                Grids.Select(grid, 0, 2);
                // Exporting selected items treats the Yes/No columns Contract and Sub differently:
                // their captions gain "(1 = YES, 0 = NO)" and their cells hold the number with a
                // leading apostrophe, while State keeps its value-list texts.
                Assert.Equal(new[] { "[Sheet1]",
                    "A1 = Code (format @)", "B1 = Contract(1 = YES, 0 = NO) (format @)", "C1 = Mtrl Substitute(1 = YES, 0 = NO) (format @)",
                    "D1 = State (format @)", "E1 = Qty (format @)", "F1 = Note (format @)",
                    "A2 = A1 (format @)", "B2 = '1 (format @)", "C2 = '0 (format @)", "D2 = Open (format @)", "E2 = 5 (format @)", "F2 = firstline (format @)",
                    "A3 = C3 (format @)", "B3 = '1 (format @)", "C3 = '1 (format @)", "D3 = 9 (format @)", "E3 = 9 (format @)", "F3 = red (format @)" },
                    Excel(() => new ExcelExporter().ExportToExcel(grid.SelectedItems)));
                // The caption change is made on the grid column itself and is still there after
                // the export.
                Assert.Equal("Contract(1 = YES, 0 = NO)", grid.RootTable.Columns["Contract"].Caption);
                Grids.Select(grid);
                // With the selection cleared, exporting the selected items throws an exception
                // containing "No record is selected!".
                Assert.Contains("No record is selected!", Assert.Throws<Exception>(() => new ExcelExporter().ExportToExcel(grid.SelectedItems)).Message);
                Grids.Close(grid);
            });
        }

        [Fact]
        public void EmptyGridIsNotExported()
        {
            Ui.Run(() =>
            {
                // Clearing the rows keeps the columns, so Shown still sets them up.
                DataTable table = Grids.Orders();
                table.Rows.Clear();
                GridEX grid = Grids.Shown(table);
                var exporter = new ExcelExporter();
                // All three grid overloads refuse a grid with no rows, with the same message.
                Assert.Contains("No record is selected!", Assert.Throws<Exception>(() => exporter.ExportToExcel(grid)).Message);
                Assert.Contains("No record is selected!", Assert.Throws<Exception>(() => exporter.ExportToExcel(grid, new Dictionary<string, Color>())).Message);
                Assert.Contains("No record is selected!", Assert.Throws<Exception>(() => exporter.ExportToExcel(grid, new Dictionary<string, Color>(), 1)).Message);
                Grids.Close(grid);
            });
        }

        [Fact]
        public void GridToAnExcelXmlFileThatIsOpened()
        {
            Ui.Run(() =>
            {
                GridEX grid = Grids.Shown(Grids.Orders());
                // Listing the temp directory first lets the test find the one new .xml file by
                // difference; Single fails if no new file or several appear.
                string[] before = Directory.GetFiles(Path.GetTempPath(), "*.xml");
                try { new ExcelExporter().ExportGridToExcel(grid); }
                // Mono hands a file that is not a program to no opener (../README.md).
                catch (Win32Exception) when (Type.GetType("Mono.Runtime") != null) { }
                string file = Directory.GetFiles(Path.GetTempPath(), "*.xml").Except(before).Single();
                var doc = new XmlDocument();
                doc.Load(file);
                File.Delete(file);
                // The file is SpreadsheetML, with rows and cells in the office spreadsheet
                // namespace; each row's cell data is joined with "|" for comparison.
                Assert.Contains("mso-application", doc.OuterXml);
                var ns = new XmlNamespaceManager(doc.NameTable);
                ns.AddNamespace("ss", "urn:schemas-microsoft-com:office:spreadsheet");
                string[] rows = doc.SelectNodes("//ss:Row", ns).Cast<XmlNode>()
                    .Select(r => string.Join("|", r.SelectNodes("ss:Cell/ss:Data", ns).Cast<XmlNode>().Select(d => d.InnerText))).ToArray();
                // Unlike the console exports, the XML includes Photo but still leaves out Key. The
                // Bitmap cell holds the type name and the DBNull note is empty, and the four rows
                // are the header plus three records.
                Assert.Equal("Code|Contract|Mtrl Substitute|State|Photo|Qty|Note", rows[0]);
                Assert.Equal("B2|No|Yes|Closed|System.Drawing.Bitmap|7|", rows[2]);
                Assert.Equal(4, rows.Length);
                Grids.Close(grid);
            });
        }

        [Fact]
        public void DataTableToAnHtmlTableFile()
        {
            var table = new DataTable();
            table.Columns.Add("Name");
            table.Columns.Add("Id", typeof(long));
            table.Rows.Add("a<b", 12L);
            // The test uses its own folder under temp, and a file already holding "old" shows that
            // the export replaces the file instead of appending to it.
            string directory = Path.Combine(Path.GetTempPath(), "excel-file-test");
            Directory.CreateDirectory(directory);
            string target = Path.Combine(directory, "out.xls");
            File.WriteAllText(target, "old");
            var exporter = new ExcelExporter();
            exporter.ExportToExcelFileOnly(table, target);
            // By default there is no border and header cells are bold. Text is HTML-escaped, so
            // a<b becomes a&lt;b, and numeric cells are right-aligned; TrimEnd allows for a
            // trailing newline.
            Assert.Equal("<Table border=0><TR><TD><B>Name</B></TD><TD><B>Id</B></TD></TR><TR><TD>a&lt;b</TD><TD align=right>12</TD></TR></Table>",
                File.ReadAllText(target).TrimEnd());

            // Turning the border on and the bold off gives border=1 and plain header cells;
            // convertToExcelFile returns the folder and file name joined as given.
            exporter.ShowExcelTableBorder = true;
            exporter.ExcelHeaderBold = false;
            Assert.Equal(directory + @"\plain.xls", exporter.convertToExcelFile(table, directory + @"\", "plain.xls"));
            Assert.StartsWith("<Table border=1><TR><TD>Name</TD>", File.ReadAllText(Path.Combine(directory, "plain.xls")));

            // A target folder that doesn't exist makes the export throw with a message naming that
            // folder.
            string missing = Path.Combine(directory, "none");
            Assert.Equal("Directory " + missing + " not found!",
                Assert.Throws<Exception>(() => exporter.ExportToExcelFileOnly(table, Path.Combine(missing, "out.xls"))).Message);
        }
    }

    public class PrintGridTests
    {
        [Fact]
        public void PreviewOfTheSelectionUnderATitle()
        {
            Ui.Run(() =>
            {
                GridEX grid = Grids.Shown(Grids.Orders());
                Grids.Select(grid, 1);
                var print = new PrintGrid();
                // Landscape and then Portrait: the later call wins, so the preview below is not
                // landscape.
                print.Landscape();
                print.Portrait();
                print.PageHeaderLeft("Left");
                print.PageHeaderRight("Right");
                GridEXPrintDocument document = null;
                // When the preview dialog is shown, the test keeps its document and closes the
                // dialog so the test can go on.
                Ui.WhenShown<PrintPreviewDialog>(dialog => { document = (GridEXPrintDocument)dialog.Document; dialog.Close(); });
                print.Printselectedrecord(grid, "Orders");
                // The document prints this grid with the title as the centre header, keeps the
                // left and right headers set earlier, limits the range to the selection and sizes
                // the columns to fit.
                Assert.Same(grid, document.GridEX);
                Assert.Equal("Orders", document.PageHeaderCenter);
                Assert.Equal("Left", document.PageHeaderLeft);
                Assert.Equal("Right", document.PageHeaderRight);
                Assert.Equal(PrintRange.Selection, document.PrinterSettings.PrintRange);
                Assert.Equal(FitColumnsMode.SizingColumns, document.FitColumns);
                Assert.False(document.DefaultPageSettings.Landscape);
                Grids.Close(grid);
            });
        }

        [Fact]
        public void PrintShowsThePreviewOnceAGridIsSet()
        {
            Ui.Run(() =>
            {
                GridEX grid = Grids.Shown(Grids.Orders()), other = Grids.Shown(Grids.Orders());
                var print = new PrintGrid();
                var shown = new List<GridEXPrintDocument>();
                Action<PrintPreviewDialog> close = dialog => { shown.Add((GridEXPrintDocument)dialog.Document); dialog.Close(); };
                Ui.WhenShown(close);
                // Before a grid is set, Print shows no preview.
                print.Print();
                Assert.Empty(shown);
                print.gridEX(grid);
                print.Landscape();
                print.PageHeaderCenter("Stock");
                // Once gridEX has set a grid, Print previews it with the orientation and centre
                // header chosen beforehand.
                print.Print();
                Assert.Single(shown);
                Assert.True(shown[0].DefaultPageSettings.Landscape);
                Assert.Equal("Stock", shown[0].PageHeaderCenter);
                Ui.WhenShown(close);
                // On a PrintGrid that already has a grid, Printselectedrecord still previews that
                // first grid and not other.
                print.Printselectedrecord(other, "Other");
                Assert.Same(grid, shown[1].GridEX);
                Grids.Close(grid);
                Grids.Close(other);
            });
        }
    }

    public class GridHelperTests
    {
        [Fact]
        public void RowSelectionAndHighlight()
        {
            Ui.Run(() =>
            {
                // A null source gives a grid with no rows; the helpers leave its selection colour
                // Green and its Row at -1.
                GridEX empty = Grids.Shown(null);
                empty.SelectedFormatStyle.BackColor = Color.Green;
                GridSetting.HighlightSelectRowColor(empty);
                Assert.Equal(Color.Green, empty.SelectedFormatStyle.BackColor);
                GridSetting.SetDefaultRowSelected(empty, 0);
                Assert.Equal(-1, empty.Row);
                Grids.Close(empty);

                GridEX grid = Grids.Shown(Grids.Orders());
                // With data, the selection colours become the system highlight colours.
                GridSetting.HighlightSelectRowColor(grid);
                Assert.Equal(SystemColors.Highlight, grid.SelectedFormatStyle.BackColor);
                Assert.Equal(SystemColors.HighlightText, grid.SelectedFormatStyle.ForeColor);
                // SetSelectedRow finds the row whose Code is B2 (index 1) and makes it the current
                // row and the only selected item; safeStr reads the named column of the current
                // row.
                GridSetting.SetSelectedRow(grid, "Code", "B2");
                Assert.Equal(1, grid.Row);
                Assert.Equal("B2", SafeGridValue.safeStr(grid, "Code"));
                Assert.Equal(1, grid.SelectedItems.Single().GetRow().RowIndex);
                // SetDefaultRowSelected moves to the given index, here row 2, whose Note is "red".
                GridSetting.SetDefaultRowSelected(grid, 2);
                Assert.Equal(2, grid.Row);
                Assert.Equal("red", SafeGridValue.safeStr(grid, "Note"));
                Grids.Close(grid);
                // On the grid with no rows, safeStr returns an empty string.
                Assert.Equal("", SafeGridValue.safeStr(empty, "Code"));
            });
        }

        [Fact]
        public void RecordNavigatorShowsTheTotalWhileFiltered()
        {
            Ui.Run(() =>
            {
                GridEX none = Grids.Shown(null);
                // The item-of-count text is read from BuiltInTexts; with a null source it starts
                // with a total of 0.
                Assert.Equal("Total Records: 0      Record:|Of", new GridRecordNavigator().setRecNavigator(none).BuiltInTexts[GridEXBuiltInText.ItemOfCountFormat]);
                Grids.Close(none);

                // A filter on the DataView alone (Contract = 1 keeps A1 and C3) adds no total to
                // the text.
                var view = new DataView(Grids.Orders()) { RowFilter = "Contract = 1" };
                GridEX grid = Grids.Shown(view);
                Assert.Equal("Record:|Of", new GridRecordNavigator().setRecNavigator(grid).BuiltInTexts[GridEXBuiltInText.ItemOfCountFormat]);
                // Once the grid has its own FilterApplied, the total appears: 2, the rows the view
                // passes.
                grid.RootTable.FilterApplied = new Janus.Data.FilterCondition("Contract", ConditionOperator.Equal, 1);
                Assert.Equal("Total Records: 2      Record:|Of", new GridRecordNavigator().setRecNavigator(grid).BuiltInTexts[GridEXBuiltInText.ItemOfCountFormat]);
                // With the table as source and a filter that every row passes (no Code is empty),
                // the total is 3, the table's row count.
                grid.DataSource = view.Table;
                grid.RootTable.FilterApplied = new Janus.Data.FilterCondition("Code", ConditionOperator.NotEqual, "");
                Assert.Equal("Total Records: 3      Record:|Of", new GridRecordNavigator().setRecNavigator(grid).BuiltInTexts[GridEXBuiltInText.ItemOfCountFormat]);
                Grids.Close(grid);
            });
        }

        [Fact]
        public void ButtonDisplayModes()
        {
            Ui.Run(() =>
            {
                GridEX grid = Grids.Shown(Grids.Orders());
                GridEXColumnCollection columns = grid.RootTable.Columns;
                // Only Code and State are given button styles.
                columns["Code"].ButtonStyle = ButtonStyle.Ellipsis;
                columns["State"].ButtonStyle = ButtonStyle.ComboBox;
                // setColbuttondisplaymode changes only the columns with a button style.
                // setAllColbuttondisplaymode changes every column. setSpecColbuttondisplaymode
                // changes only the named column, so Qty alone shows Always.
                SetGridColButtonMode.setColbuttondisplaymode(grid, CellButtonDisplayMode.OnEdit);
                Assert.Equal(new[] { "Code", "State" }, columns.Where(c => c.ButtonDisplayMode == CellButtonDisplayMode.OnEdit).Select(c => c.Key));
                SetGridColButtonMode.setAllColbuttondisplaymode(grid, CellButtonDisplayMode.CurrentRow);
                Assert.All(columns, c => Assert.Equal(CellButtonDisplayMode.CurrentRow, c.ButtonDisplayMode));
                SetGridColButtonMode.setSpecColbuttondisplaymode(grid, "Qty", CellButtonDisplayMode.Always);
                Assert.Equal(new[] { "Qty" }, columns.Where(c => c.ButtonDisplayMode == CellButtonDisplayMode.Always).Select(c => c.Key));
                Grids.Close(grid);

                // A grid with no rows yet.
                grid = Grids.Shown(Grids.Orders().Clone());
                // DataTable.Clone copies the columns without the rows, so the helper is checked on
                // a grid that has none.
                grid.RootTable.Columns["Code"].ButtonStyle = ButtonStyle.Ellipsis;
                SetGridColButtonMode.setColbuttondisplaymode(grid, CellButtonDisplayMode.OnEdit);
                Assert.Equal(CellButtonDisplayMode.OnEdit, grid.RootTable.Columns["Code"].ButtonDisplayMode);
                Grids.Close(grid);
            });
        }
    }
}

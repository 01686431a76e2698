// Stand-in for Crystal Reports (a report renderer that can't be had here): ReportDocument loads
// nothing but checks that the report file is there and keeps its data source; the viewer shows
// that data on screen, each column's name beside its value, a block for each row.
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Windows.Forms;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class LoadSaveReportException : Exception
    {
        public LoadSaveReportException(string message) : base(message) { }
    }

    public class ReportDocument
    {
        public string FileName { get; private set; }
        public DataTable DataSource { get; private set; }

        public void Load(string filename)
        {
            if (!File.Exists(filename)) throw new LoadSaveReportException("Load report failed.");
            FileName = filename;
        }

        public void SetDataSource(DataTable dataTable) { DataSource = dataTable; }
    }
}

namespace CrystalDecisions.Windows.Forms
{
    using CrystalDecisions.CrystalReports.Engine;

    public enum ToolPanelViewType { None, GroupTree, ParameterPanel }

    public class CrystalReportViewer : UserControl
    {
        readonly TextBox page = new TextBox { Multiline = true, ReadOnly = true, Dock = DockStyle.Fill, ScrollBars = ScrollBars.Vertical };
        object reportSource;

        public CrystalReportViewer() { Controls.Add(page); }

        public int ActiveViewIndex { get; set; }
        public ToolPanelViewType ToolPanelView { get; set; }

        public object ReportSource
        {
            get { return reportSource; }
            set
            {
                reportSource = value;
                DataTable table = (value as ReportDocument)?.DataSource;
                page.Text = table == null ? "" : string.Join(Environment.NewLine + Environment.NewLine,
                    table.Rows.Cast<DataRow>().Select(row => string.Join(Environment.NewLine,
                        table.Columns.Cast<DataColumn>().Select(c => c.ColumnName + ": " + row[c]))));
            }
        }
    }
}

/*
 * Exports tabular data to Excel in two ways: by driving a late-bound Excel.Application COM
 * instance cell by cell, or by writing a file that is opened afterwards. The constructor starts
 * one Excel instance and builds a number-to-letter table for cell addresses. Every COM export adds
 * a new workbook to that same instance, fills its first sheet through the private Cell helpers and
 * AutofitCell, then makes Excel visible and hands it to the user. The DataTable, GridEX and
 * selected-row overloads mainly differ in where headers and cell values come from.
 * ExportToExcelFileOnly and convertToExcelFile instead write an HTML table to a file, and
 * ExportGridToExcel has the Janus GridEXExporter write a temporary XML file that the shell opens.
 */
#region 참조
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text;
using System.Windows.Forms;
using Janus.Data;
using Janus.Windows.GridEX;
using Janus.Windows.GridEX.Export;
#endregion

namespace TELNORO.Common.Util
{
    /// <summary>
    /// 엑셀 처리 객체
    /// </summary>
    public class ExcelExporter
    {
        #region 변수 선언
        /// <summary>
        /// The one Excel.Application for this exporter. Each COM export adds a workbook to it, so
        /// repeated exports collect as several workbooks in the same Excel instance.
        /// </summary>
        private object objApp=null;
        string mDecimalSeparator =CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator;
        /// <summary>
        /// Captured once, at construction, from the current culture. Both Cell helpers use it as
        /// the Excel NumberFormat for DateTime values.
        /// </summary>
        string mDateFormat = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern;

        /// <summary>
        /// Maps the ints 1 to 26 to the letters A to Z. The address builders in Cell and
        /// AutofitCell join at most two of these letters, which covers columns 1 through 702 (A
        /// through ZZ).
        /// </summary>
        System.Collections.Hashtable mHTable;

        /// <summary>
        /// Read only by convertToExcelFile, where true writes border=1 instead of border=0 on the
        /// HTML table. The COM exports do not use it.
        /// </summary>
        private bool _ShowExcelTableBorder = false; //Ms-Excel 테이블 테두리 표시여부
        /// <summary>
        /// Also read only by convertToExcelFile, where it wraps each header name in bold tags. The
        /// COM-written headers do not use it.
        /// </summary>
        private bool _ExcelHeaderBold = true; //엑셀로 내보낼때, 헤드라인 - 글자굵기 Bold처리 여부
		#endregion


        /// <summary>
        /// 생성자. 엑셀 설치 여부 확인
        /// </summary>
        public ExcelExporter()
        {
            try
            {
                // Starts Excel by its ProgID through late binding. Every later call on objApp, and
                // on the objects it returns, is made by name through InvokeMember.
                objApp = Microsoft.VisualBasic.Interaction.CreateObject("Excel.Application", "");
                // The letter table is filled inside the same try. Any failure in this block
                // therefore surfaces as the ApplicationException below.
                mHTable = new Hashtable();
                this.mHTable.Add(1, "A");
                this.mHTable.Add(2, "B");
                this.mHTable.Add(3, "C");
                this.mHTable.Add(4, "D");
                this.mHTable.Add(5, "E");
                this.mHTable.Add(6, "F");
                this.mHTable.Add(7, "G");
                this.mHTable.Add(8, "H");
                this.mHTable.Add(9, "I");
                this.mHTable.Add(10, "J");
                this.mHTable.Add(11, "K");
                this.mHTable.Add(12, "L");
                this.mHTable.Add(13, "M");
                this.mHTable.Add(14, "N");
                this.mHTable.Add(15, "O");
                this.mHTable.Add(16, "P");
                this.mHTable.Add(17, "Q");
                this.mHTable.Add(18, "R");
                this.mHTable.Add(19, "S");
                this.mHTable.Add(20, "T");
                this.mHTable.Add(21, "U");
                this.mHTable.Add(22, "V");
                this.mHTable.Add(23, "W");
                this.mHTable.Add(24, "X");
                this.mHTable.Add(25, "Y");
                this.mHTable.Add(26, "Z");
            }
            catch (Exception)
            {
                // Whatever failed is replaced by this fixed message. The caught exception is not
                // kept as InnerException, so callers do not see the underlying COM error.
                throw new ApplicationException("Unable to open Excel!\r\nPlease check if you have Excel installed in your computer.");
            }
          
        }

        #region 속성

        ///<summary>
        ///엑셀에 테이블 보더 표시
        ///</summary>
        ///<returns></returns>
        public bool ShowExcelTableBorder
        {
            get
            {
                return _ShowExcelTableBorder;
            }
            set
            {
                _ShowExcelTableBorder = value;
            }
        }

        ///<summary>
        ///엑셀로 저장시 해더 그리드에 보여지는 항목의 글자 굵기 Bold 처리여부(기본값True)
        ///</summary>
        ///<returns></returns>
        public bool ExcelHeaderBold
        {
            get
            {
                return _ExcelHeaderBold;
            }
            set
            {
                _ExcelHeaderBold = value;
            }
        }

        #endregion
       #region 함수

        /// <summary>
        /// DataTable 데이터를 사용자가 지정한 Excel 파일로 생성한다.= 엑셀 실행 안함.
        /// </summary>
        /// <param name="dTable">엑셀로 생성할 DataTable</param>
        /// <param name="target">생성될 Excel 파일의 경로</param>
        public void ExportToExcelFileOnly(DataTable dTable, string target)
        {
            //해당 경로에 Directory 존재 하지 않으면 Exception
            if (!Directory.Exists(Path.GetDirectoryName(target)))
            {
                // This path writes HTML through convertToExcelFile and never touches objApp. The
                // target's directory must already exist. A target given as a bare file name has no
                // directory part, so it also fails this check.
                throw new Exception(string.Format("Directory {0} not found!", Path.GetDirectoryName(target)));
            }

            //해당 경로에 이미 생성된 Excel 파일 있으면 Delete
            if (File.Exists(target))
            {
                // An existing file at the target is removed before the new one is written. If the
                // file is read-only or open elsewhere, File.Delete throws and nothing is written.
                File.Delete(target);
            }

            //해당 경로에 Excel 파일 생성.
            convertToExcelFile(dTable, Path.GetDirectoryName(target), Path.GetFileName(target));
        }

        // 그리드(DataTable)전체를 엑셀로 변환한다.
        public void ExportToExcel(DataTable dTable)
        {
            // Delegates to ExcelLoadData with no colour map, so every cell goes through the plain
            // Cell overload.
            ExcelLoadData(dTable, null);
        }

        // 그리드(DataTable)전체를 엑셀로 변환한다. Cell별 색상을 지정한다.
        public void ExportToExcel(DataTable dTable, Dictionary<string, Color> colorList)
        {
            // A non-null colorList routes each data cell through the colouring Cell overload. A
            // cell whose text is a key in the map is filled with that colour and left without a
            // value.
            ExcelLoadData(dTable, colorList);
        }


        /// <summary>
        /// Exports only the selected rows of a Janus grid to a new workbook in the shared Excel
        /// instance. Headers come from the table of the first selected item. The header loop and
        /// the cell loop both skip hidden, caption-less and image columns, so each value stays
        /// under its header. Two captions are rewritten on the grid's own columns, and the cells in
        /// those columns are written as the text 1 or 0.
        /// </summary>
        public void ExportToExcel(GridEXSelectedItemCollection grdEXCollection)
        {
            string strErrorComment = "";
            try
            {
                // ExcelApp Setting 및 Open
                CultureInfo oCultureInfo = new CultureInfo("en-US");
                // Workbooks.Add creates a fresh workbook on each call. Worksheets.Item(1) below
                // takes its first sheet, because Excel's COM collections start at 1.
                object wkbook = objApp.GetType().InvokeMember("Workbooks", BindingFlags.GetProperty, null, objApp, null, oCultureInfo);
                object workbook = wkbook.GetType().InvokeMember("Add", BindingFlags.InvokeMethod, null, wkbook, null, oCultureInfo);
                object oSheets = workbook.GetType().InvokeMember("Worksheets", BindingFlags.GetProperty, null, workbook, null, oCultureInfo);

                object[] oAttrib = new object[1] { 1 };
                object oSheet = oSheets.GetType().InvokeMember("Item", BindingFlags.GetProperty, null, oSheets, oAttrib, oCultureInfo);

                // Excel rows and columns start at 1. Row 1 holds the headers, and data begins at
                // row 2.
                int row = 1, col = 1;
                int RowCount = grdEXCollection.Count;

                if (RowCount <= 0)
                {
                    // Thrown inside the try, so callers receive it wrapped by the catch below,
                    // with the full exception text as the message.
                    throw new Exception("No record is selected!");
                }

                //Column명 쓰기
                foreach (GridEXColumn col2 in  grdEXCollection[0].Table.Columns)
                {
                    // The rename is made on the grid's own GridEXColumn objects, so it stays on
                    // the grid after the export. A second call finds the new caption and leaves it
                    // as it is. The data loop below keys its 1/0 handling on the renamed captions.
                    if (col2.Caption.ToString() == "Contract")
                    {
                        col2.Caption = "Contract(1 = YES, 0 = NO)";
                    }
                    else if (col2.Caption.ToString() == "Mtrl Substitute")
                    {
                        col2.Caption = "Mtrl Substitute(1 = YES, 0 = NO)";
                    }

                    // Image columns are skipped, as in the data loop below.
                    if (col2.Visible && col2.Caption.Length != 0 && col2.ColumnType != Janus.Windows.GridEX.ColumnType.Image)
                    {
                        // Each header takes the next free column, so skipped columns leave no gaps
                        // in row 1.
                        Cell(row, col, col2.Caption, oSheet);
                        col++;
                    }
                }

                row = 2;

                foreach (GridEXSelectedItem item in grdEXCollection)
                {
                    GridEXRow gridRow = item.GetRow();

                    // col restarts at 1 for each row so that the cells line up with the headers
                    // written above.
                    col = 1;
                    foreach (GridEXCell gridCell in gridRow.Cells)
                    {
                        // This test must stay identical to the header test. Otherwise the values
                        // shift away from their headers.
                        if (gridCell.Column.Visible && gridCell.Column.Caption.Length != 0 && gridCell.Column.ColumnType != Janus.Windows.GridEX.ColumnType.Image)
                        {
                            // A column with a ValueList stores a key and displays that key's
                            // entry. The branches below decide which text is exported.
                            if (gridCell.Column.ValueList != null)
                            {
                                // The renamed flag columns write '1 when the value's text is
                                // exactly "1", and '0 for anything else, including null. The
                                // leading apostrophe makes Excel keep the digit as text.
                                if (gridCell.Column.Caption.ToString() == "Contract(1 = YES, 0 = NO)")
                                {
                                    if (Convert.ToString(gridCell.Value) == "1")
                                    {
                                        Cell(row, col, "'1", oSheet);
                                    }
                                    else
                                    {
                                        Cell(row, col, "'0", oSheet);
                                    }
                                }
                                else if (gridCell.Column.Caption.ToString() == "Mtrl Substitute(1 = YES, 0 = NO)")
                                {
                                    if (Convert.ToString(gridCell.Value) == "1")
                                    {
                                        Cell(row, col, "'1", oSheet);
                                    }
                                    else
                                    {
                                        Cell(row, col, "'0", oSheet);
                                    }
                                }
                                else if (gridCell.Column.ValueList[gridCell.Value] != null)
                                {
                                    // A value found in the ValueList is exported as that entry's
                                    // display Text rather than the stored key.
                                    Cell(row, col, gridCell.Column.ValueList[gridCell.Value].Text, oSheet);
                                }
                                else if (gridCell.Value == null)
                                {
                                    Cell(row, col, "", oSheet);
                                }
                                else
                                {
                                    // A value missing from the ValueList falls back to its own
                                    // text, with carriage returns removed.
                                    Cell(row, col, gridCell.Value.ToString().Replace("\r", ""), oSheet);
                                }
                                col++;
                            }
                            else
                            {
                                if (gridCell.Value == null)
                                {
                                    Cell(row, col, "", oSheet);
                                }
                                else
                                {
                                    // Plain columns export the cell's formatted Text. The GridEX
                                    // overloads export Value.ToString() instead.
                                    Cell(row, col, gridCell.Text, oSheet);
                                }
                                col++;
                            }
                        }
                        
                    }
                    // The next selected item goes one row further down, whatever its position in
                    // the grid.
                    row++;
                }

                // 열 집합에 대해 열 자동맞춤을 하는 경우
                row = 1;
                col = 1;

                {
                    //헤드라인만 열 자동맞춤
                    foreach (GridEXColumn col3 in grdEXCollection[0].Table.Columns)
                    {
                        if (col3.Visible && col3.Caption.Length != 0)
                        {
                            // AutoFit acts on the EntireColumn. So although only header cells are
                            // addressed, each column is fitted to all rows already written.
                            AutofitCell(row, col, oSheet);
                            col++;
                        }
                    }


                    //엑셀 실행
                    oAttrib = new object[1] { true };
                    // Excel stays hidden until every cell is written. Setting Visible last means
                    // the user only sees the finished sheet.
                    objApp.GetType().InvokeMember("Visible", BindingFlags.SetProperty, null, objApp, oAttrib, oCultureInfo);

                    // Return control of Excel to the user.
                    oAttrib = new object[1] { true };
                    objApp.GetType().InvokeMember("UserControl", BindingFlags.SetProperty, null, objApp, oAttrib, oCultureInfo);
                }
            }
            catch (Exception ex)
            {
                // The new exception's message is the caught exception's full ToString text, stack
                // trace included. The original is not attached as InnerException, so callers can
                // read it only from the message.
                throw new Exception(ex + strErrorComment);
            }
        }

        // 그리드(GridEX)전체를 엑셀로 변환한다.
        public void ExportGridToExcel(GridEX grdEx)
        {
             // Uses Janus' own exporter instead of the COM instance. objApp is not touched here.
             GridEXExporter gridExporter = new GridEXExporter();
             // GetTempFileName creates an empty .tmp file and returns its name. Appending .xml
             // makes a second, different path, and the export is written there.
             string fullPath = string.Format("{0}.xml",Path.GetTempFileName());

             Stream excelFile = new FileStream(fullPath, FileMode.Create);

            gridExporter.GridEX = grdEx;
            gridExporter.IncludeChildTables = true;
            gridExporter.IncludeCollapsedRows = true;
            gridExporter.IncludeHeaders = true;
            gridExporter.IncludeExcelProcessingInstruction =true;
            gridExporter.Export(excelFile);
            // The stream is closed before the file is opened. This flushes the data and releases
            // this process's handle on the file.
            excelFile.Close();
            // Process.Start opens the file with whatever program the shell associates with .xml
            // files.
            System.Diagnostics.Process.Start(fullPath);

        }

        // 그리드(GridEX)전체를 엑셀로 변환한다.
        public void ExportToExcel(GridEX grdEx)
        {
            // Same flow as the selected-items export, but over all rows from GetRows, with headers
            // taken from RootTable.Columns and no caption rewriting.
            string strErrorComment = "";
            try
            {
                // ExcelApp Setting 및 Open
                CultureInfo oCultureInfo = new CultureInfo("en-US");
                object wkbook = objApp.GetType().InvokeMember("Workbooks", BindingFlags.GetProperty, null, objApp, null, oCultureInfo);
                object workbook = wkbook.GetType().InvokeMember("Add", BindingFlags.InvokeMethod, null, wkbook, null, oCultureInfo);
                object oSheets = workbook.GetType().InvokeMember("Worksheets", BindingFlags.GetProperty, null, workbook, null, oCultureInfo);

                object[] oAttrib = new object[1] { 1 };
                object oSheet = oSheets.GetType().InvokeMember("Item", BindingFlags.GetProperty, null, oSheets, oAttrib, oCultureInfo);

                int row = 1, col = 1;
                // A RowCount of zero stops the export before any header is written.
                int RowCount = grdEx.RowCount;

                if (RowCount <= 0)
                {
                    throw new Exception("No record is selected!");
                }

                //Column명 쓰기
                foreach (GridEXColumn col2 in grdEx.RootTable.Columns)
                {
                    // Hidden, caption-less and image columns are skipped. The cell loop uses the
                    // same test so that the columns stay aligned.
                    if (col2.Visible && col2.Caption.Length != 0 && col2.ColumnType != Janus.Windows.GridEX.ColumnType.Image)
                    {
                        Cell(row, col, col2.Caption, oSheet);
                        col++;
                    }
                }

                // Data rows start directly under the header row.
                row = 2;

                foreach (GridEXRow item in grdEx.GetRows())
                {
                    col = 1;

                    foreach (GridEXCell gridCell in item.Cells)
                    {
                        if (gridCell.Column.Visible && gridCell.Column.Caption.Length != 0 && gridCell.Column.ColumnType != Janus.Windows.GridEX.ColumnType.Image)
                        {
                            if (gridCell.Column.ValueList != null)
                            {

                                // A stored value that has a ValueList entry is written as that
                                // entry's display Text.
                                if (gridCell.Column.ValueList[gridCell.Value] != null)
                                {
                                    Cell(row, col, gridCell.Column.ValueList[gridCell.Value].Text, oSheet);
                                }
                                else if (gridCell.Value == null)
                                {
                                    Cell(row, col, "", oSheet);
                                }
                                else
                                {
                                    Cell(row, col, gridCell.Value.ToString().Replace("\r", ""), oSheet);
                                }
                                col++;
                            }
                            else
                            {
                                if (gridCell.Value == null)
                                {
                                    Cell(row, col, "", oSheet);
                                }
                                else
                                {
                                    // Plain cells export Value.ToString() with carriage returns
                                    // removed, so the grid's display formatting is not applied. A
                                    // DateTime, for example, is written as its ToString text.
                                    Cell(row, col, gridCell.Value.ToString().Replace("\r", ""), oSheet);
                                }
                                col++;
                            }
                        }
                    }

                    // Each grid row takes exactly one sheet row.
                    row++;

                }


                // 열 집합에 대해 열 자동맞춤을 하는 경우
                row = 1;
                col = 1;

                {
                    foreach (GridEXColumn col3 in grdEx.RootTable.Columns)
                    {
                        if (col3.Visible && col3.Caption.Length != 0)
                        {
                            // Only captioned, visible columns are autofitted. Each fit covers the
                            // whole column's written content.
                            AutofitCell(row, col, oSheet);
                            col++;
                        }
                    }


                    //엑셀 실행
                    oAttrib = new object[1] { true };
                    objApp.GetType().InvokeMember("Visible", BindingFlags.SetProperty, null, objApp, oAttrib, oCultureInfo);

                    // Return control of Excel to the user.
                    oAttrib = new object[1] { true };
                    objApp.GetType().InvokeMember("UserControl", BindingFlags.SetProperty, null, objApp, oAttrib, oCultureInfo);


                }


            }
            catch (Exception ex)
            {
                throw new Exception(ex +  strErrorComment);
            }
        }


        // 그리드(GridEX)전체를 엑셀로 변환한다. Cell별 색상을 지정한다.
        public void ExportToExcel(GridEX grdEx, Dictionary<string, Color> colorList, int columnSetCount)
        {
            // Writes one header per visible, captioned column set instead of per column. It then
            // lays out fixed merged blocks in column A before writing the grid rows. The colouring
            // Cell overload is used for plain columns, and no autofit is done.
            string strErrorComment = "";
            try
            {

                // ExcelApp Setting 및 Open
                CultureInfo oCultureInfo = new CultureInfo("en-US");
                object wkbook = objApp.GetType().InvokeMember("Workbooks", BindingFlags.GetProperty, null, objApp, null, oCultureInfo);
                object workbook = wkbook.GetType().InvokeMember("Add", BindingFlags.InvokeMethod, null, wkbook, null, oCultureInfo);
                object oSheets = workbook.GetType().InvokeMember("Worksheets", BindingFlags.GetProperty, null, workbook, null, oCultureInfo);

                object[] oAttrib = new object[1] { 1 };
                object oSheet = oSheets.GetType().InvokeMember("Item", BindingFlags.GetProperty, null, oSheets, oAttrib, oCultureInfo);

                int row = 1, col = 1;
                int RowCount = grdEx.RowCount;

                if (RowCount <= 0)
                {
                    throw new Exception("No record is selected!");
                }

                //Column명 쓰기

                foreach (GridEXColumnSet cSet in grdEx.RootTable.ColumnSets)
                {
                    // Column-set captions fill row 1 from column A, one cell per set.
                    if (cSet.Visible && cSet.Caption.Length != 0)
                    {
                        Cell(row, col, cSet.Caption, oSheet);
                        col++;
                    }
                }

                // Rows below the header are filled first with the merged blocks, then with the
                // grid data.
                row = 2;

                // When Range gets two corner addresses, it returns the block between them, here A2
                // to A6.
                oAttrib = new object[2] { "A2", "A6" };

                {
                    //CC_Code_Nm셀 셀 병합 표현하기
                    object obj3 = oSheet.GetType().InvokeMember("Range", BindingFlags.GetProperty, null, oSheet, oAttrib, oCultureInfo);
                    oAttrib = new object[1] { true };
                    // MergeCells joins the five cells into one. Setting Value on the merged range
                    // then shows one number for the whole block.
                    obj3.GetType().InvokeMember("MergeCells", BindingFlags.SetProperty, null, obj3, oAttrib, oCultureInfo);
                    //병합 셀 값 지정
                    oAttrib[0] = 4;
                    // The one-element array from the MergeCells call is reused to carry the value.
                    // Going down, the five-row blocks are labelled 4, 3, 2 and 1, ending at row
                    // 21.
                    obj3.GetType().InvokeMember("Value", BindingFlags.SetProperty, null, obj3, oAttrib, oCultureInfo);

                    //CC_Code_Nm셀 셀 병합 표현하기
                    oAttrib = new object[2] { "A7", "A11" };
                    obj3 = oSheet.GetType().InvokeMember("Range", BindingFlags.GetProperty, null, oSheet, oAttrib, oCultureInfo);
                    oAttrib = new object[1] { true };
                    obj3.GetType().InvokeMember("MergeCells", BindingFlags.SetProperty, null, obj3, oAttrib, oCultureInfo);
                    //병합 셀 값 지정
                    oAttrib[0] = 3;
                    obj3.GetType().InvokeMember("Value", BindingFlags.SetProperty, null, obj3, oAttrib, oCultureInfo);

                    //CC_Code_Nm셀 셀 병합 표현하기
                    oAttrib = new object[2] { "A12", "A16" };
                    obj3 = oSheet.GetType().InvokeMember("Range", BindingFlags.GetProperty, null, oSheet, oAttrib, oCultureInfo);
                    oAttrib = new object[1] { true };
                    obj3.GetType().InvokeMember("MergeCells", BindingFlags.SetProperty, null, obj3, oAttrib, oCultureInfo);
                    //병합 셀 값 지정
                    oAttrib[0] = 2;
                    obj3.GetType().InvokeMember("Value", BindingFlags.SetProperty, null, obj3, oAttrib, oCultureInfo);

                    //CC_Code_Nm셀 셀 병합 표현하기
                    oAttrib = new object[2] { "A17", "A21" };
                    obj3 = oSheet.GetType().InvokeMember("Range", BindingFlags.GetProperty, null, oSheet, oAttrib, oCultureInfo);
                    oAttrib = new object[1] { true };
                    obj3.GetType().InvokeMember("MergeCells", BindingFlags.SetProperty, null, obj3, oAttrib, oCultureInfo);
                    //병합 셀 값 지정
                    oAttrib[0] = 1;
                    obj3.GetType().InvokeMember("Value", BindingFlags.SetProperty, null, obj3, oAttrib, oCultureInfo);

                    // Grid rows are written from row 2 and column A, the same cells that the
                    // merged blocks occupy.
                    foreach (GridEXRow item in grdEx.GetRows())
                    {
                        col = 1;

                        foreach (GridEXCell gridCell in item.Cells)
                        {
                            // This test has no image-column check, unlike the other grid exports.
                            if (gridCell.Column.Visible && gridCell.Column.Caption.Length != 0)
                            {
                                if (gridCell.Column.ValueList != null)
                                {
                                    if (gridCell.Column.ValueList[gridCell.Value] != null)
                                    {
                                        Cell(row, col, gridCell.Column.ValueList[gridCell.Value].Text, oSheet);
                                    }
                                    else if (gridCell.Value == null)
                                    {
                                        Cell(row, col, "", oSheet);
                                    }
                                    else
                                    {
                                        Cell(row, col, gridCell.Value.ToString().Replace("\r", ""), oSheet);
                                    }
                                    col++;
                                }
                                else
                                {
                                    if (gridCell.Value == null)
                                    {
                                        Cell(row, col, "", oSheet);
                                    }
                                    else
                                    {
                                        // Only plain columns use the colouring overload. A value
                                        // matching a key in colorList fills its cell with the
                                        // colour and leaves the cell empty.
                                        Cell(row, col, gridCell.Value.ToString().Replace("\r", ""), oSheet, colorList);
                                    }
                                    col++;
                                }
                            }
                        }

                        row++;

                    }

                    //엑셀 실행
                    oAttrib = new object[1] { true };
                    // Excel is shown and handed to the user once the sheet is filled.
                    objApp.GetType().InvokeMember("Visible", BindingFlags.SetProperty, null, objApp, oAttrib, oCultureInfo);

                    // Return control of Excel to the user.
                    oAttrib = new object[1] { true };
                    objApp.GetType().InvokeMember("UserControl", BindingFlags.SetProperty, null, objApp, oAttrib, oCultureInfo);

                    //엑셀 실행
                    oAttrib = new object[1] { true };
                    objApp.GetType().InvokeMember("Visible", BindingFlags.SetProperty, null, objApp, oAttrib, oCultureInfo);

                    // Return control of Excel to the user.
                    oAttrib = new object[1] { true };
                    objApp.GetType().InvokeMember("UserControl", BindingFlags.SetProperty, null, objApp, oAttrib, oCultureInfo);
                }
            
            }
            catch (Exception ex)
            {
                throw new Exception(ex + strErrorComment);
            }
        }

        // 그리드(GridEX)전체를 엑셀로 변환한다. Cell별 색상을 지정한다.
        public void ExportToExcel(GridEX grdEx, Dictionary<string, Color> colorList)
        {
            // Whole-grid export like ExportToExcel(GridEX), except that plain-column values go
            // through the colouring Cell overload.
            string strErrorComment = "";
            try
            {
                // ExcelApp Setting 및 Open
                CultureInfo oCultureInfo = new CultureInfo("en-US");
                object wkbook = objApp.GetType().InvokeMember("Workbooks", BindingFlags.GetProperty, null, objApp, null, oCultureInfo);
                object workbook = wkbook.GetType().InvokeMember("Add", BindingFlags.InvokeMethod, null, wkbook, null, oCultureInfo);
                object oSheets = workbook.GetType().InvokeMember("Worksheets", BindingFlags.GetProperty, null, workbook, null, oCultureInfo);

                object[] oAttrib = new object[1] { 1 };
                object oSheet = oSheets.GetType().InvokeMember("Item", BindingFlags.GetProperty, null, oSheets, oAttrib, oCultureInfo);

                int row = 1, col = 1;
                int RowCount = grdEx.RowCount;

                if (RowCount <= 0)
                {
                    // Thrown before any header is written, then wrapped by the catch below.
                    throw new Exception("No record is selected!");
                }

                //Column명 쓰기
                foreach (GridEXColumn col2 in grdEx.RootTable.Columns)
                {
                    if (col2.Visible && col2.Caption.Length != 0 && col2.ColumnType != Janus.Windows.GridEX.ColumnType.Image)
                    {
                        Cell(row, col, col2.Caption, oSheet);
                        col++;
                    }
                }

                row = 2;

                foreach (GridEXRow item in grdEx.GetRows())
                {
                    col = 1;

                    foreach (GridEXCell gridCell in item.Cells)
                    {
                        if (gridCell.Column.Visible && gridCell.Column.Caption.Length != 0 && gridCell.Column.ColumnType != Janus.Windows.GridEX.ColumnType.Image)
                        {
                            if (gridCell.Column.ValueList != null)
                            {
                                if (gridCell.Column.ValueList[gridCell.Value] != null)
                                {
                                    Cell(row, col, gridCell.Column.ValueList[gridCell.Value].Text, oSheet);
                                }
                                else if (gridCell.Value == null)
                                {
                                    Cell(row, col, "", oSheet);
                                }
                                else
                                {
                                    Cell(row, col, gridCell.Value.ToString().Replace("\r", ""), oSheet);
                                }
                                col++;
                            }
                            else
                            {
                                if (gridCell.Value == null)
                                {
                                    Cell(row, col, "", oSheet);
                                }
                                else
                                {
                                    // For example, if colorList maps "NG" to Color.Red, a cell
                                    // whose text is "NG" gets a red fill and no value. Other texts
                                    // are written normally.
                                    Cell(row, col, gridCell.Value.ToString().Replace("\r", ""), oSheet, colorList);
                                }
                                col++;
                            }
                        }
                    }

                    row++;

                }

                // 열 집합에 대해 열 자동맞춤을 하는 경우
                row = 1;
                col = 1;

                {
                    foreach (GridEXColumn col3 in grdEx.RootTable.Columns)
                    {
                        if (col3.Visible && col3.Caption.Length != 0)
                        {
                            // Each autofit covers the whole column, including the coloured rows
                            // written above.
                            AutofitCell(row, col, oSheet);
                            col++;
                        }
                    }


                    //엑셀 실행
                    oAttrib = new object[1] { true };
                    objApp.GetType().InvokeMember("Visible", BindingFlags.SetProperty, null, objApp, oAttrib, oCultureInfo);

                    // Return control of Excel to the user.
                    oAttrib = new object[1] { true };
                    objApp.GetType().InvokeMember("UserControl", BindingFlags.SetProperty, null, objApp, oAttrib, oCultureInfo);


                }
            }
            catch (Exception ex)
            {
                throw new Exception(ex + strErrorComment);
            }
        }
       
        #endregion

        
       


        //DataTable 데이터를 사용자가 지정한 Excel 파일로 생성한다.
        /// <param name="oDataTable">Excel 파일로 생성할 DataTable</param>
        /// <returns>Excel Name</returns>
        public string convertToExcelFile(DataTable oDataTable, string directoryPath, string fileName)
        {
            // Joins directoryPath and fileName with exactly one backslash: "D:\Out" with "a.xls"
            // and "D:\Out\" with "a.xls" both give "D:\Out\a.xls". The method then writes the
            // table as HTML markup and returns that path.
            string strF_L_Name = "";

            if (directoryPath.EndsWith(@"\"))
            {
                strF_L_Name = directoryPath + fileName;
            }
            else
            {
                strF_L_Name = directoryPath + @"\" + fileName;
            }

            //파일 스트림을 조작하는 StreamWriter 클래스 생성하고, 생성자로 생성될 파일 경로를 넘겨준다.
            StreamWriter sw = File.CreateText(strF_L_Name);

            //StringBuilder 클래스 생성. DataTable에 저장된 데이터를 테이블 형식 (HTML) 형태의 문자열에 일시 저장하기 위해 사용.
            StringBuilder sb = new StringBuilder();


            //HTML 형식 테이블 만들기(ex. <Table border="0">)
            int tableborder = 0; //table border 표시 여부

            if (_ShowExcelTableBorder)
            {
                tableborder = 1;
            }

            //헤드라인 - 글자굵기(bold) 여부
            string boldtagopen = "";
            string boldtagclose = "";

            if (_ExcelHeaderBold == true)
            {
                boldtagopen = "<B>";
                boldtagclose = "</B>";
            }


            // The output is an HTML table and not a real workbook; Excel opens it by reading the
            // markup. Column names and cell values are HTML-encoded.
            sb.Append("<Table border=" + tableborder + ">");
            //헤더 만들기 (ex. <TD>Column1</TD>)
            sb.Append("<TR>");

            // Example output: with an Int64 column Id, a string column Name and one row (5,
            // "A&B"), the header row holds Id and Name in bold. The data row holds 5
            // right-aligned, and A&B encoded as A&amp;B.
            foreach (DataColumn dc in oDataTable.Columns)
            {
                // Header cells use DataColumn.ColumnName, not Caption, in the table's column
                // order.
                sb.Append("<TD>" + boldtagopen + System.Net.WebUtility.HtmlEncode(dc.ColumnName) + boldtagclose + "</TD>");
            }

            sb.Append("</TR>");

            //데이터 셀들 만들기(ex. <TD>Data</TD>)
            foreach (DataRow oRow in oDataTable.Rows)
            {
                //HTML 형식 테이블 만드는 단계 시작(<TR>)
                sb.Append("<TR>");

                //HTML 형식 테이블 만들기(ex. <Table border="0">)하는 단계에서 <TD>Column1</TD> 만들어 주기
                foreach (DataColumn dc in oDataTable.Columns)
                {
                    // Only Int64 values are right-aligned; Int32, decimal and all other types keep
                    // the default alignment. Convert.ToString turns DBNull into an empty string,
                    // so null cells become empty table cells.
                    if (oRow[dc.ColumnName] is Int64)
                    {
                        sb.Append("<TD align=right>" + System.Net.WebUtility.HtmlEncode(Convert.ToString(oRow[dc.ColumnName])) + "</TD>");
                    }
                    else
                    {
                        sb.Append("<TD>" + System.Net.WebUtility.HtmlEncode(Convert.ToString(oRow[dc.ColumnName])) + "</TD>");
                    }
                }

                //HTML 형식 테이블 만드는 단계 끝(</TR>)
                sb.Append("</TR>");

            }

            //HTML 형식 테이블 만드는 단계 끝(</Table>)
            sb.Append("</Table>");

            //StreamWriter 클래스의 WriteLine method에 DataTable 데이터를 저장하는 StringBuilder 클래스의 ToString method 값을 넘겨주어 엑셀 파일 생성
            sw.WriteLine(sb.ToString());
            // Close flushes the whole string to disk. The single WriteLine also ends the file with
            // a line break.
            sw.Close();

            // Returns the joined path that was actually written.
            return strF_L_Name;
        }



        /// <summary>
        /// Shared body of both DataTable overloads. It fills row 1 with the column names and the
        /// rows below with each value's ToString, then shows Excel. Every value reaches Cell as a
        /// string, so DBNull becomes an empty cell.
        /// </summary>
        private void ExcelLoadData( DataTable dTable, Dictionary<string, Color> colorList)
        {
            
            try
            {
                // ExcelApp Setting 및 Open
                CultureInfo oCultureInfo = new CultureInfo("en-US");

                // Each call adds a new workbook to the shared Excel instance and writes into its
                // first sheet.
                object wkbooks = objApp.GetType().InvokeMember("Workbooks", BindingFlags.GetProperty, null, objApp, null, oCultureInfo);
                object workbook = wkbooks.GetType().InvokeMember("Add", BindingFlags.InvokeMethod, null, wkbooks, null, oCultureInfo);
                object oSheets = workbook.GetType().InvokeMember("Worksheets", BindingFlags.GetProperty, null, workbook, null, oCultureInfo);
                object[] oAttrib = new object[1] { 1 };
                object oSheet = oSheets.GetType().InvokeMember("Item", BindingFlags.GetProperty, null, oSheets, oAttrib, oCultureInfo);

                //셀에 컬럼명 저장
                int row = 1, col = 1;

                foreach (DataColumn dcCol in dTable.Columns)
                {
                    Cell(row, col, dcCol.ColumnName, oSheet);
                    // AutoFit runs right after each header is written, before any data exists. The
                    // columns are therefore sized to their header text only.
                    AutofitCell(row, col, oSheet);
                    col++;
                }

                // Data begins under the header row.
                row = 2;

                foreach (DataRow drRow in dTable.Rows)
                {
                    col = 1;

                    // i only counts the columns. The value is read with col - 1 because Excel
                    // columns start at 1 and DataRow indexes start at 0, so Excel column 1 shows
                    // drRow[0].
                    for (int i = 0, j = dTable.Columns.Count; i < j; i++)
                    {
                        // colorList is checked here because the colouring Cell overload calls
                        // ContainsKey on it without a null check.
                        if (colorList == null)
                        {
                            Cell(row, col, drRow[col - 1].ToString(), oSheet);
                        }
                        else
                        {
                            Cell(row, col, drRow[col - 1].ToString(), oSheet, colorList);
                        }

                        col++;
                    }
                    // One sheet row per DataRow, in the table's row order.
                    row++;
                }

                //엑셀 파일 실행
                oAttrib = new object[1] { true };
                objApp.GetType().InvokeMember("Visible", BindingFlags.SetProperty, null, objApp, oAttrib, oCultureInfo);

                // Return control of Excel to the user.
                oAttrib = new object[1] { true };
                objApp.GetType().InvokeMember("UserControl", BindingFlags.SetProperty, null, objApp, oAttrib, oCultureInfo);

           
            }
            catch (Exception ex)
            {
                // Rethrown with the caught exception's full text as the message. The original is
                // not attached as InnerException.
                throw new Exception(ex.ToString());
            }

        }
        /// <summary>
        /// 셀데이터를 a1,bb1 형식으로 지정한다.(위치지정)
        /// </summary>
        /// <param name="Row">행</param>
        /// <param name="Col">열</param>
        /// <param name="Value">값</param>
        /// <param name="oSheet">시트</param>
        /// <param name="colorList">색상</param>
        private void Cell(int Row, int Col, object Value, object oSheet, Dictionary<string, Color> colorList)
        {
            // Writes one value to the A1-style cell at Row and Col, and colours it when its text
            // is a key in colorList. colorList and Value must both be non-null, since both are
            // dereferenced without checks. Unlike the four-argument overload, Int16, Int32, Int64
            // and Decimal always get the 0.00 format here.
            object obj;
            object[] oAttrib;
            // en-US is passed as the culture of every late-bound call on the sheet and range
            // objects.
            CultureInfo oCultureInfo = new CultureInfo("en-US");
            int tpCol;

            //셀 위치를 a1,bb1 형식으로 넣기 위한 변수
            string tpCell = "";
            int tpUnderCell_3 = 0;
            int tpUnderCell_2;

            tpCol = Col;

            if (tpCol > 26)
            {
                // First letter index is (Col-1)/26. Col 28 gives 27/26 = 1, which is A.
                // Subtracting 1 first keeps an exact multiple of 26 in the lower letter: Col 52
                // gives 51/26 = 1, not 2.
                tpUnderCell_2 = (tpCol - 1) / 26;

                // Second letter index is Col minus 26 times the first. Col 28 gives 28-26 = 2 (B),
                // so AB. Col 52 gives 26 (Z), so AZ. Col 53 gives 2 and 1, so BA.
                tpUnderCell_3 = tpCol - (tpUnderCell_2 * 26);

                tpCell = tpCell + this.mHTable[tpUnderCell_2].ToString();
                tpCell = tpCell + this.mHTable[tpUnderCell_3].ToString();
            }
            else
            {
                tpCell = tpCell + this.mHTable[tpCol].ToString();
            }

            // Missing.Value fills Range's optional second corner, so the range is the single cell,
            // for example AB7.
            oAttrib = new object[2] { tpCell + Row.ToString(), Missing.Value };
            obj = oSheet.GetType().InvokeMember("Range", BindingFlags.GetProperty, null, oSheet, oAttrib, oCultureInfo);

            // The number format is chosen from the value's runtime type and set before the value
            // is written, so Excel reads the value under that format.
            if (Type.GetTypeCode(Value.GetType()) == TypeCode.Int16 ||
                Type.GetTypeCode(Value.GetType()) == TypeCode.Int32 ||
                Type.GetTypeCode(Value.GetType()) == TypeCode.Int64 ||
                Type.GetTypeCode(Value.GetType()) == TypeCode.Decimal
                )
            {
                oAttrib = new object[1] { "0.00" };
                obj.GetType().InvokeMember(
                    "NumberFormat",
                    BindingFlags.SetProperty,
                    null,
                    obj,
                    oAttrib,
                    oCultureInfo
                    );
            }
            else if (Type.GetTypeCode(Value.GetType()) == TypeCode.Double)
            {
                oAttrib = new object[1] { "0.00" };
                obj.GetType().InvokeMember(
                    "NumberFormat",
                    BindingFlags.SetProperty,
                    null,
                    obj,
                    oAttrib,
                    oCultureInfo
                    );
            }
            else if (Type.GetTypeCode(Value.GetType()) == TypeCode.DateTime)
            {
                // DateTime values take the culture's short date pattern captured at construction.
                oAttrib = new object[1] { this.mDateFormat };
                obj.GetType().InvokeMember(
                    "NumberFormat",
                    BindingFlags.SetProperty,
                    null,
                    obj,
                    oAttrib,
                    oCultureInfo
                    );
            }
            else
            {
                // A Bitmap, or text made from one, reads as its type name. Such a cell returns
                // before any value is written, so it stays empty.
                if (Value.ToString() == "System.Drawing.Bitmap")
                {
                    return;
                }
                
                oAttrib = new object[1] { "@" };
                // Text gets the @ text format and loses its carriage returns. Excel keeps it as
                // typed, and CR LF line ends become single line feeds within the cell.
                Value = Value.ToString().Replace("\r", "");
                obj.GetType().InvokeMember(
                    "NumberFormat",
                    BindingFlags.SetProperty,
                    null,
                    obj,
                    oAttrib,
                    oCultureInfo
                    );
            }




            //셀 색상
            object oColor = obj.GetType().InvokeMember(
                    "Interior",
                    BindingFlags.GetProperty,
                    null,
                    obj,
                    null,
                    oCultureInfo
                    );
            // The lookup uses the value's text after the carriage-return removal above, so keys
            // must match that text.
            if (colorList.ContainsKey(Value.ToString()))
            {
                // ToWin32 gives the COLORREF integer, with red in the low byte, which is the
                // layout Excel's Interior.Color takes.
                oAttrib = new object[1] { System.Drawing.ColorTranslator.ToWin32(colorList[Value.ToString()]) };
                oColor.GetType().InvokeMember(
                    "Color",
                    BindingFlags.SetProperty,
                    null,
                    oColor,
                    oAttrib,
                    oCultureInfo
                    );

                // Returning here skips the Value write below, so a matched cell shows only its
                // fill colour.
                return;
            }

            oAttrib = new object[1] { Value };
            obj.GetType().InvokeMember(
                "Value",
                BindingFlags.SetProperty,
                null,
                obj,
                oAttrib,
                oCultureInfo
                );
        }

        /// <summary>
        /// 셀데이터를 a1,bb1 형식으로 지정한다.(위치지정)
        /// </summary>
        /// <param name="Row">행</param>
        /// <param name="Col">열</param>
        /// <param name="Value">값</param>
        /// <param name="oSheet">시트</param>
        private void Cell(int Row, int Col, object Value, object oSheet)
        {
            // Same addressing and type-based formatting as the colouring overload, without the
            // colour step. Value must not be null, since its type is read before anything is
            // written.
            object obj;
            object[] oAttrib;
            CultureInfo oCultureInfo = new CultureInfo("en-US");
            int tpCol;

            //셀 위치를 a1,bb1 형식으로 넣기 위한 변수
            string tpCell = "";
            int tpUnderCell_3 = 0;
            int tpUnderCell_2;

            tpCol = Col;

            if (tpCol > 26)
            {
                tpUnderCell_2 = (tpCol - 1) / 26;

                tpUnderCell_3 = tpCol - (tpUnderCell_2 * 26);

                tpCell = tpCell + this.mHTable[tpUnderCell_2].ToString();
                tpCell = tpCell + this.mHTable[tpUnderCell_3].ToString();
            }
            else
            {
                tpCell = tpCell + this.mHTable[tpCol].ToString();
            }

            oAttrib = new object[2] { tpCell + Row.ToString(), Missing.Value };
            obj = oSheet.GetType().InvokeMember("Range", BindingFlags.GetProperty, null, oSheet, oAttrib, oCultureInfo);

            if (Type.GetTypeCode(Value.GetType()) == TypeCode.Int16 ||
                Type.GetTypeCode(Value.GetType()) == TypeCode.Int32 ||
                Type.GetTypeCode(Value.GetType()) == TypeCode.Int64 ||
                Type.GetTypeCode(Value.GetType()) == TypeCode.Decimal
                )
            {
                oAttrib = new object[1];
                // For Int16, Int32, Int64 and Decimal, the format follows the value's text. 12.5m
                // prints with a dot at index 2 and gets 0.00, while 7 has no dot and gets 0.
                if (Value.ToString().IndexOf(".") > 0)
                {
                    oAttrib[0] = "0.00";
                }
                else
                {
                    oAttrib[0] = "0";
                }
                
                obj.GetType().InvokeMember(
                    "NumberFormat",
                    BindingFlags.SetProperty,
                    null,
                    obj,
                    oAttrib,
                    oCultureInfo
                    );
            }
            else if (Type.GetTypeCode(Value.GetType()) == TypeCode.Double)
            {
                // Doubles always get two decimals, whatever their text.
                oAttrib = new object[1] { "0.00" };
                obj.GetType().InvokeMember(
                    "NumberFormat",
                    BindingFlags.SetProperty,
                    null,
                    obj,
                    oAttrib,
                    oCultureInfo
                    );
            }
            else if (Type.GetTypeCode(Value.GetType()) == TypeCode.DateTime)
            {
                // DateTime cells use the short date pattern captured at construction, not en-US.
                oAttrib = new object[1] { this.mDateFormat };
                obj.GetType().InvokeMember(
                    "NumberFormat",
                    BindingFlags.SetProperty,
                    null,
                    obj,
                    oAttrib,
                    oCultureInfo
                    );
            }
            else
            {
                if (Value.ToString() == "System.Drawing.Bitmap")
                {
                    return;
                }
                
                // The @ format keeps text as typed: "007" keeps its leading zeros.
                oAttrib = new object[1] { "@" };
                Value = Value.ToString().Replace("\r", "");
                obj.GetType().InvokeMember(
                    "NumberFormat",
                    BindingFlags.SetProperty,
                    null,
                    obj,
                    oAttrib,
                    oCultureInfo
                    );
            }

            // Written last, after NumberFormat, so Excel interprets the value under the format
            // that was just set.
            oAttrib = new object[1] { Value };
            obj.GetType().InvokeMember(
                "Value",
                BindingFlags.SetProperty,
                null,
                obj,
                oAttrib,
                oCultureInfo
                );
        }

        /// <summary>
        /// 셀 열 자동맞춤
        /// </summary>
        /// <param name="Row">행</param>
        /// <param name="Col">열</param>
        /// <param name="oSheet">시트</param>
        private void AutofitCell(int Row, int Col, object oSheet)
        {
            // Fits the width of the whole column that holds the given cell to whatever is written
            // in it at call time. Row only picks a cell in that column. The column letters are
            // built exactly as in Cell, from 1 through 702.
            object obj, objForAutofit;
            object[] oAttrib;
            CultureInfo oCultureInfo = new CultureInfo("en-US");
            int tpCol;

            //셀 위치를 a1,bb1 형식으로 넣기 위한 변수
            string tpCell = "";
            int tpUnderCell_3 = 0;
            int tpUnderCell_2;

            tpCol = Col;

            if (tpCol > 26)
            {
                // Same two-letter split as in Cell: Col 30 gives (29)/26 = 1 and 30-26 = 4, so AD.
                tpUnderCell_2 = (tpCol - 1) / 26;

                tpUnderCell_3 = tpCol - (tpUnderCell_2 * 26);

                tpCell = tpCell + this.mHTable[tpUnderCell_2].ToString();
                tpCell = tpCell + this.mHTable[tpUnderCell_3].ToString();
            }
            else
            {
                tpCell = tpCell + this.mHTable[tpCol].ToString();
            }

            oAttrib = new object[2] { tpCell + Row.ToString(), Missing.Value };
            obj = oSheet.GetType().InvokeMember("Range", BindingFlags.GetProperty, null, oSheet, oAttrib, oCultureInfo);


            //문자열 자동길이 맞추기.
            objForAutofit = obj.GetType().InvokeMember("EntireColumn", BindingFlags.GetProperty, null, obj, null, oCultureInfo);
            // AutoFit measures only what is already in the column. Content written after this call
            // does not refit it.
            objForAutofit.GetType().InvokeMember("AutoFit", BindingFlags.InvokeMethod, null, objForAutofit, null, oCultureInfo);

        }
    }
}

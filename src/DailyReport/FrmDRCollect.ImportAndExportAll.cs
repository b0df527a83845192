/*
 * Loads previous-year values from an Excel sheet into the daily report grid dg1, exports the
 * report and four schedule grids into one workbook, and stores month-to-date totals in the
 * database. The import checks the header row, copies item code, 当日 and 备注 columns into an
 * in-memory table, then matches each dg1 row by ItemCode2. The export writes each grid to its own
 * sheet of one file and then reopens it through Excel interop to delete columns, add the memo row,
 * draw borders and freeze the top row. The save replaces all COST_DailyReport_ValueTotalized rows
 * for m_dDate. The form fields m_dDate, m_iType and checkBox1 drive all three paths.
 */
using System;
using Excel = Microsoft.Office.Interop.Excel;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using System.Windows.Forms;
using System.Collections;
using System.Reflection;
using ZhiBanCommon;
using TELLEVAN;
using TELLEVAN.Windows.Forms;
using C1.Win.C1FlexGrid;

namespace DailyReport.DailyReport
{
    public partial class FrmDRCollect : ZhiBanCommon.Form
    {
        /// <summary>
        /// Reads the first sheet of a chosen workbook, whose row 1 must hold the headers 项目, 项目编号,
        /// 单位, 当日 and 备注 in columns 1, 3, 4, 5 and 6, and fills the 当日 and 备注 cells of matching dg1
        /// rows. On success it sets m_isLastYearImport to 1 and makes dg1 read-only. An empty sheet
        /// or any exception disables btnCollect; the success path leaves btnCollect as it was.
        /// </summary>
        private void btnImportLastYear_Click(object sender, System.EventArgs e)
        {
            // The COM references are declared outside the try so the finally block can close and
            // release them on every exit path.
            Excel.Application myExcel = null;
            Excel.Workbook myWorkbook = null;
            Excel.Worksheet mySheetRead = null;
           
            DataTable dtImport = new DataTable();
            string cItemName = "";
            string cItemCode = "";
            string cUnitName = "";
            // Each of these strings first holds the header text being checked and is later reset
            // and reused for each data row.
            string iActual = "0";
            string cMemo = "";
            int R = 1;      //标题行位置
            int j = 2;      //起始行位置
            msg = GetMsg("msg_FrmDRCollect_ImportLastYearMsg");
            // GetMsg results are compared case-insensitively with "not found", and the built-in
            // text is used in that case; the same fallback pattern repeats for every message
            // below.
            if (msg.ToLower() == "not found") msg = "当前列标题格式不正确，项目、项目编码、单位、当日、备注！";
            string strMsgFormat = msg;
            int iCount = 0;
            try
            {
                OpenFileDialog ofdImport = new OpenFileDialog();
                msg = GetMsg("msg_FrmDRCollect_ImportLastYearTitle");
                if (msg.ToLower() == "not found") msg = "导入上年同期";
                ofdImport.Title = msg;
                ofdImport.Filter = "Excel文件(*.xlsx)|*.xlsx|Excel文件(*.xls)|*.xls";
                // Cancelling returns before Excel is started; the finally block then does nothing
                // because the workbook is still null.
                if (ofdImport.ShowDialog() != DialogResult.OK) return;
                myExcel = new Excel.Application();
                string fileName = ofdImport.FileName;
                if (fileName == null || fileName == "") return;
                myExcel.DisplayAlerts = false;
                myWorkbook = myExcel.Workbooks.Open(fileName, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing,
                    Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing);
                // Worksheet indexes are 1-based, so this is the first sheet in the workbook.
                mySheetRead = (Excel.Worksheet)myWorkbook.Worksheets[1];
                //检查Excel格式
                if (((Excel.Range)mySheetRead.Cells[R, 1]).Value2 != null) cItemName = ((Excel.Range)mySheetRead.Cells[R, 1]).Value2.ToString();
                if (cItemName != "项目")
                {
                    MessageBox.Show(strMsgFormat);
                    return;
                }
                if (((Excel.Range)mySheetRead.Cells[R, 3]).Value2 != null) cItemCode = ((Excel.Range)mySheetRead.Cells[R, 3]).Value2.ToString();
                if (cItemCode != "项目编号")
                {
                    MessageBox.Show(strMsgFormat);
                    return;
                }
                if (((Excel.Range)mySheetRead.Cells[R, 4]).Value2 != null) cUnitName = ((Excel.Range)mySheetRead.Cells[R, 4]).Value2.ToString();
                if (cUnitName != "单位")
                {
                    MessageBox.Show(strMsgFormat);
                    return;
                }
                if (((Excel.Range)mySheetRead.Cells[R, 5]).Value2 != null) iActual = ((Excel.Range)mySheetRead.Cells[R, 5]).Value2.ToString();
                if (iActual != "当日")
                {
                    MessageBox.Show(strMsgFormat);
                    return;
                }
                if (((Excel.Range)mySheetRead.Cells[R, 6]).Value2 != null) cMemo = ((Excel.Range)mySheetRead.Cells[R, 6]).Value2.ToString();
                if (cMemo != "备注")
                {
                    MessageBox.Show(strMsgFormat);
                    return;
                }
                // The import table keeps only the three columns used for matching and copying, all
                // stored as strings.
                dtImport.Columns.Add("项目编号");
                dtImport.Columns.Add("当日");
                dtImport.Columns.Add("备注");
                // Row 1 holds the required headers, so the used range begins at row 1 and its row
                // count is the last used row. Every row from 2 on is added, even one with a blank
                // code, so iCount equals that row count minus one.
                for (j = 2; j <= mySheetRead.UsedRange.Rows.Count; j++)
                {
                    // Blank cells fall back to an empty code, a value of "0" and an empty memo,
                    // because the values from the previous row must not carry over.
                    cItemCode = "";
                    iActual = "0";
                    cMemo = "";
                    if (((Excel.Range)mySheetRead.Cells[j, 3]).Value2 != null) cItemCode = ((Excel.Range)mySheetRead.Cells[j, 3]).Value2.ToString();
                    if (((Excel.Range)mySheetRead.Cells[j, 5]).Value2 != null) iActual = ((Excel.Range)mySheetRead.Cells[j, 5]).Value2.ToString();
                    if (((Excel.Range)mySheetRead.Cells[j, 6]).Value2 != null) cMemo = ((Excel.Range)mySheetRead.Cells[j, 6]).Value2.ToString();
                    DataRow dr = dtImport.NewRow();
                    dr["项目编号"] = cItemCode;
                    dr["当日"] = iActual;
                    dr["备注"] = cMemo;
                    dtImport.Rows.Add(dr);
                    iCount++;
                }
                //判断导入的文件是否为空
                if (iCount == 0)
                {
                    msg = GetMsg("msg_FrmDRCollect_ImportLastYearNoData");
                    if (msg.ToLower() == "not found") msg = "导入的上年同期表没有数据！";
                    MessageBox.Show(msg);
                    btnCollect.Enabled = false;
                }
                else
                {
                    DataRow[] drs;
                    int iCnt = 0;
                    string strCode = "";
                    int iDecimalDigit = 0;
                    // Grid row 0 is skipped, and the data starts at row 1.
                    for (int i = 1; i < dg1.Rows.Count; i++)
                    {
                        strCode = dg1.Rows[i]["ItemCode2"].ToString();
                        iDecimalDigit = Converter.ParseToInt32(dg1.Rows[i]["iDecimalDigit2"]);
                        // When several sheet rows share a code, only the first match, drs[0], is
                        // copied.
                        drs = dtImport.Select("项目编号='" + strCode + "'");
                        iCnt = drs.Length;
                        if (iCnt > 0)
                        {
                            // The value is formatted with iDecimalDigit places and group
                            // separators. For example, 1234.5 with 2 digits gives "1,234.50",
                            // which the trim below turns into "1,234.5".
                            dg1.Rows[i]["当日"] = string.Format("{0:N" + iDecimalDigit + "}", Converter.ParseToDecimal(drs[0]["当日"]));
                            // Trimming only when digits are greater than 0 matters: with 0 digits,
                            // 1230 formats as "1,230", and trimming '0' would wrongly leave
                            // "1,23".
                            if (iDecimalDigit > 0)
                            {
                                dg1.Rows[i]["当日"] = dg1.Rows[i]["当日"].ToString().TrimEnd('0').TrimEnd('.');
                            }
                            dg1.Rows[i]["备注"] = drs[0]["备注"].ToString();
                        }
                    }
                    // The flag records that previous-year data was loaded, and the grid is locked
                    // so the imported values can't be edited.
                    m_isLastYearImport = 1;
                    dg1.AllowEditing = false;
                    ResetColumnNames(ref dg1);
                }
            }
            catch (Exception ex)
            {
                msg = GetMsg("msg_FrmDRCollect_ImportLastYearError");
                if (msg.ToLower() == "not found") msg = "导入上年同期时出现错误！";
                MessageBox.Show(msg + ex.Message.ToString());
                btnCollect.Enabled = false;
            }
            finally
            {
                // Cleanup closes the workbook, closes any other open workbooks, quits Excel and
                // releases each COM wrapper before the references are cleared.
                if (myWorkbook != null && mySheetRead != null)
                {
                    myWorkbook.Close(null, null, null);
                    myExcel.Application.Workbooks.Close();
                    myExcel.Quit();
                    if (System.Runtime.InteropServices.Marshal.IsComObject(myExcel)) System.Runtime.InteropServices.Marshal.ReleaseComObject(myExcel);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(myWorkbook)) System.Runtime.InteropServices.Marshal.ReleaseComObject(myWorkbook);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(mySheetRead)) System.Runtime.InteropServices.Marshal.ReleaseComObject(mySheetRead);
                    myExcel = null;
                    myWorkbook = null;
                    mySheetRead = null;
                    // 强制执行垃圾回收
                    GC.Collect();
                    GC.Collect();
                }
            }
        }

        /// <summary>
        /// Column captions on both grids are reapplied after the base reset.
        /// </summary>
        public override void ResetText()
        {
            base.ResetText();
            //dg1栏目重新设定
            ResetColumnNames(ref dg1);
            ResetColumnNames(ref dg);
        }
        /// <summary>
        /// Toggling the checkbox reloads the data; the same checkbox also supplies the 1/0 flag
        /// passed to the schedule exports and saved as iExchanged.
        /// </summary>
        private void checkBox1_CheckedChanged(object sender, EventArgs e)
        {
            this.showdata();  
        }
        private void contextMenuStrip1_Opening(object sender, CancelEventArgs e)
        {
            // With no data row selected (row 0 or below), the handler returns and leaves the menu
            // item's visibility as it was last set.
            int iRow = dg1.Row;
            if (iRow <= 0) return;
            string cItemCode = dg1.Rows[iRow]["ItemCode2"].ToString();
            // The detail menu item is shown only for the row whose ItemCode2 is "D157".
            if (cItemCode == "D157")
            {
                查看明细ToolStripMenuItem.Visible = true;
            }
            else
            {
                查看明细ToolStripMenuItem.Visible = false;
            }
        }

        private void 查看明细ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Opens a modal detail dialog for the current dg1 row, passing the report date,
            // m_iType_Real and the row's item code and name.
            FrmDRItemDetail objFrmDRItemDetail = new FrmDRItemDetail();
            objFrmDRItemDetail.m_dDate = Convert.ToDateTime(m_dDate);
            objFrmDRItemDetail.m_iType = m_iType_Real;
            objFrmDRItemDetail.m_cItemCode = dg1.Rows[dg1.Row]["ItemCode2"].ToString();
            objFrmDRItemDetail.m_cItemName = dg1.Rows[dg1.Row]["项目"].ToString();
            objFrmDRItemDetail.ShowDialog();
        }

        private void dg1_Click(object sender, EventArgs e)
        {
            
        }

        /// <summary>
        /// Builds the default file name from the name of department '001' followed by m_dDate in
        /// yyyyMMdd form, exports, then saves the month-to-date values.
        /// </summary>
        private void btnExportALL_Click(object sender, EventArgs e)
        {
            string cFileName = ""; //导出文件名
            string cDeptName = "";//部门
            #region 获取导出文件名
            string strSql = "select cDeptName from dbo.sb_Department where cDeptCode ='001'";
            cDeptName = Common.Data.GetOneResult(strSql);
            string strFileTime = "";
            // Types 0 and 1 produce the same name; any other m_iType leaves cFileName empty.
            if(this.m_iType == 0){ 
               strFileTime = this.m_dDate.ToString("yyyyMMdd");
               cFileName = cDeptName+ strFileTime;
            }
            else if (this.m_iType == 1)
            {
                strFileTime = this.m_dDate.ToString("yyyyMMdd");
                cFileName = cDeptName + strFileTime;
            }
            #endregion
            ExportToExcel(cFileName);
            
            // saveTotalizedValue runs after ExportToExcel returns and shows its own success or
            // error message.
            saveTotalizedValue();
        }
        //导出全部信息
        private void ExportAll_XlsString(string cFileName)
        {
            #region 获取电费附表信息
            FrmScheduleElectricityFees frm = new FrmScheduleElectricityFees();
            frm.m_date = this.m_dDate;
            frm.m_operate = 2;
            MyC1FlexGrid objC1Flex = new MyC1FlexGrid();
            // Each schedule query gets the report date as a string and the checkbox flag as 1 or
            // 0.
            objC1Flex = frm.GetExportList(m_dDate.ToString(), (this.checkBox1.Checked == true ? 1 : 0));
            #endregion
            #region 获取材料附表信息
            FrmScheduleMaterial objFrmMaterial = new FrmScheduleMaterial();
            objFrmMaterial.m_date = this.m_dDate;
            objFrmMaterial.m_operate = 2;
            MyC1FlexGrid objC1Flex1 = new MyC1FlexGrid();
            objC1Flex1 = objFrmMaterial.GetExportList1(m_dDate.ToString(), (this.checkBox1.Checked == true ? 1 : 0));
            #endregion
            #region 获取材料附表上年同期信息
            MyC1FlexGrid objC1Flex2 = new MyC1FlexGrid();
            objC1Flex2 = objFrmMaterial.GetExportList2(m_dDate.ToString(), (this.checkBox1.Checked == true ? 1 : 0));
            #endregion
            #region 获取人员附表信息
            FrmScheduleArtificial objFrmArtificial = new FrmScheduleArtificial();
            objFrmArtificial.m_date = this.m_dDate;
            objFrmArtificial.m_operate = 2;
            MyC1FlexGrid objC1Flex3 = new MyC1FlexGrid();
            objC1Flex3 = objFrmArtificial.GetExportList(m_dDate.ToString(), (this.checkBox1.Checked == true ? 1 : 0));
            #endregion
            #region 导出日报表及四个附表合并EXCEL
            Excel.Application myExcel = null;
            Excel.Workbook myWorkbook = null;
            Excel.Worksheet mySheetRead = null;
            Excel.Worksheet mySheetRead1 = null;
            Excel.Worksheet mySheetRead2 = null;
            Excel.Worksheet mySheetRead3 = null;
            Excel.Worksheet mySheetRead4 = null;
            try
            {
                SaveFileDialog saveDialog = new SaveFileDialog();
                saveDialog.AddExtension = true;
                saveDialog.CheckPathExists = true;
                saveDialog.Filter = "Excel文件(*.xls)|*.xls";
                saveDialog.DefaultExt = ".xlsx";
                saveDialog.FileName = cFileName + ".xls";
                if (saveDialog.ShowDialog() != DialogResult.OK)
                {
                    return;
                }
                string sheetName = "日报表";
                if (m_iType == 1) sheetName = "日报调整表";
                // The five SaveExcel calls write to the same path in this order, and the
                // formatting below depends on that by reading sheets 1 to 5 by index.
                dg1.SaveExcel(saveDialog.FileName, sheetName, FileFlags.IncludeFixedCells 
                    | FileFlags.AsDisplayed | FileFlags.VisibleOnly | FileFlags.SaveMergedRanges | FileFlags.NoFreezing);
                objC1Flex.SaveExcel(saveDialog.FileName, "电费附表", FileFlags.IncludeFixedCells 
                    | FileFlags.AsDisplayed | FileFlags.VisibleOnly | FileFlags.SaveMergedRanges | FileFlags.NoFreezing);
                objC1Flex1.SaveExcel(saveDialog.FileName, "材料附表", FileFlags.IncludeFixedCells 
                    | FileFlags.AsDisplayed | FileFlags.VisibleOnly | FileFlags.SaveMergedRanges | FileFlags.NoFreezing);
                objC1Flex2.SaveExcel(saveDialog.FileName, "材料附表上年同期表", FileFlags.IncludeFixedCells 
                    | FileFlags.AsDisplayed | FileFlags.VisibleOnly | FileFlags.SaveMergedRanges | FileFlags.NoFreezing);
                objC1Flex3.SaveExcel(saveDialog.FileName, "人员附表", FileFlags.IncludeFixedCells 
                    | FileFlags.AsDisplayed | FileFlags.VisibleOnly | FileFlags.SaveMergedRanges | FileFlags.NoFreezing);
                #region 打开Excel合并表并格式化
                myExcel = new Excel.Application();
                myExcel.DisplayAlerts = false;
                myWorkbook = myExcel.Workbooks.Open(saveDialog.FileName, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing,
                    Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing);
                mySheetRead = (Excel.Worksheet)myWorkbook.Worksheets[1];
                // Column 4 is deleted before column 1 on purpose: deleting column 1 first would
                // shift the original column 4 to column 3, and the wrong column would be removed.
                Excel.Range oDel_Range = (Excel.Range)mySheetRead.Columns[4, Type.Missing];
                oDel_Range.EntireColumn.Delete( Excel.XlDeleteShiftDirection.xlShiftUp);
                oDel_Range = (Excel.Range)mySheetRead.Columns[1, Type.Missing];
                oDel_Range.EntireColumn.Delete( Excel.XlDeleteShiftDirection.xlShiftUp);
                //第一个表增加最后一行备注
                int iRow = dg1.Rows.Count;
                iRow = iRow + 1;
                // Line breaks in the memo are replaced with the "&#10;" text before it is written
                // to the cell.
                mySheetRead.Cells[iRow, 1] = this.txtMemo.Text.Replace("\n","&#10;");
                if (this.m_iType == 1)
                {
                    oDel_Range = mySheetRead.get_Range("A" + iRow, "I" + iRow);
                }
                else
                {
                    oDel_Range = mySheetRead.get_Range("A" + iRow, "G" + iRow);
                }
                oDel_Range.MergeCells = true;
                oDel_Range.VerticalAlignment = Excel.XlVAlign.xlVAlignCenter;

                if (this.m_iType == 1)
                {
                    oDel_Range = mySheetRead.get_Range("A1:I" + iRow);
                }
                else
                {
                    oDel_Range = mySheetRead.get_Range("A1:G" + iRow);
                }
                // Every cell gets a thin border and the whole block gets a thick outline. Row
                // height is set to 18 first and the memo row is then raised to 100; in the reverse
                // order, the 100 would be overwritten.
                oDel_Range.Borders.LineStyle = 1;
                oDel_Range.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic, System.Drawing.Color.Black.ToArgb());
                oDel_Range.RowHeight = 18;//注意设置列宽与行高的关系
                if (this.m_iType == 1)
                {
                    mySheetRead.get_Range("A" + iRow, "I" + iRow).RowHeight = 100;
                }
                else
                {
                    mySheetRead.get_Range("A" + iRow, "G" + iRow).RowHeight = 100;
                }
                #endregion
                #region 电费附表信息
                // Each schedule sheet drops only its first column; the bordered width is fixed per
                // sheet (G, K, C and D) and its height comes from the source grid's row count.
                mySheetRead1 = (Excel.Worksheet)myWorkbook.Worksheets[2];
                oDel_Range = (Excel.Range)mySheetRead1.Columns[1, Type.Missing];
                oDel_Range.EntireColumn.Delete(Excel.XlDeleteShiftDirection.xlShiftUp);
                int iRow1 = objC1Flex.Rows.Count;
                oDel_Range = mySheetRead1.get_Range("A1:G" + iRow1, Type.Missing);
                oDel_Range.Borders.LineStyle = 1;
                oDel_Range.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic, System.Drawing.Color.Black.ToArgb());
                oDel_Range.RowHeight = 18;//注意设置列宽与行高的关系
                #endregion
                #region 材料附表信息
                mySheetRead2 = (Excel.Worksheet)myWorkbook.Worksheets[3];
                oDel_Range = (Excel.Range)mySheetRead2.Columns[1, Type.Missing];
                oDel_Range.EntireColumn.Delete(Excel.XlDeleteShiftDirection.xlShiftUp);
                int iRow2 = objC1Flex1.Rows.Count;
                oDel_Range = mySheetRead2.get_Range("A1:K" + iRow2, Type.Missing);
                oDel_Range.Borders.LineStyle = 1;
                oDel_Range.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic, System.Drawing.Color.Black.ToArgb());
                oDel_Range.RowHeight = 18;//注意设置列宽与行高的关系
                #endregion
                #region 材料附表上年同期表信息
                mySheetRead3 = (Excel.Worksheet)myWorkbook.Worksheets[4];
                oDel_Range = (Excel.Range)mySheetRead3.Columns[1, Type.Missing];
                oDel_Range.EntireColumn.Delete(Excel.XlDeleteShiftDirection.xlShiftUp);
                iRow2 = objC1Flex2.Rows.Count;
                oDel_Range = mySheetRead3.get_Range("A1:C" + iRow2, Type.Missing);
                oDel_Range.Borders.LineStyle = 1;
                oDel_Range.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic, System.Drawing.Color.Black.ToArgb());
                oDel_Range.RowHeight = 18;//注意设置列宽与行高的关系
                #endregion
                #region 人员附表信息
                mySheetRead4 = (Excel.Worksheet)myWorkbook.Worksheets[5];
                oDel_Range = (Excel.Range)mySheetRead4.Columns[1, Type.Missing];
                oDel_Range.EntireColumn.Delete(Excel.XlDeleteShiftDirection.xlShiftUp);
                iRow2 = objC1Flex3.Rows.Count;
                oDel_Range = mySheetRead4.get_Range("A1:D" + iRow2, Type.Missing);
                oDel_Range.Borders.LineStyle = 1;
                oDel_Range.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic, System.Drawing.Color.Black.ToArgb());
                oDel_Range.RowHeight = 18;//注意设置列宽与行高的关系
                #endregion
                #region 冻结窗格
                // Freezing acts on the active window, so only the sheet active after opening gets
                // its first row frozen; unfreezing and setting the split first place the freeze
                // just below row 1.
                myExcel.ActiveWindow.FreezePanes = false; //取消冻结
                myExcel.ActiveWindow.SplitColumn = 0; //拆分列清0
                myExcel.ActiveWindow.SplitRow = 1; //拆分第一行
                myExcel.ActiveWindow.FreezePanes = true;//冻结窗格
                #endregion
                // The workbook is saved in place at the path chosen in the dialog.
                myWorkbook.Save();
                MessageBox.Show("导出成功");
            }
            catch (Exception ex)
            {
                MessageBox.Show("导出时出现错误。" + ex.Message.ToString());
            }
            finally
            {
                if (myWorkbook != null && mySheetRead != null && mySheetRead1 != null && mySheetRead2 != null && mySheetRead3 != null && mySheetRead4 != null)
                {
                    // The release order matches the import cleanup: close, quit, release the
                    // application, the workbook and each sheet, clear references, then collect.
                    myWorkbook.Close(null, null, null);
                    myExcel.Application.Workbooks.Close();
                    myExcel.Quit();
                    if (System.Runtime.InteropServices.Marshal.IsComObject(myExcel)) System.Runtime.InteropServices.Marshal.ReleaseComObject(myExcel);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(myWorkbook)) System.Runtime.InteropServices.Marshal.ReleaseComObject(myWorkbook);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(mySheetRead)) System.Runtime.InteropServices.Marshal.ReleaseComObject(mySheetRead);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(mySheetRead1)) System.Runtime.InteropServices.Marshal.ReleaseComObject(mySheetRead1);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(mySheetRead2)) System.Runtime.InteropServices.Marshal.ReleaseComObject(mySheetRead2);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(mySheetRead3)) System.Runtime.InteropServices.Marshal.ReleaseComObject(mySheetRead3);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(mySheetRead4)) System.Runtime.InteropServices.Marshal.ReleaseComObject(mySheetRead4);
                    myExcel = null;
                    myWorkbook = null;
                    mySheetRead = null; mySheetRead1 = null; mySheetRead2 = null; mySheetRead3 = null; mySheetRead4 = null; 
                    // 强制执行垃圾回收
                    GC.Collect();
                    GC.Collect();
                }
            }
            #endregion
        }
       
        //保存当月累计数据
        private void saveTotalizedValue()
        {
            ArrayList sqlList = new ArrayList();
            int iExchanged = this.checkBox1.Checked == true ? 1 : 0;
            string sqlstr = "";
            sqlstr = "select count(*) from COST_DailyReport_ValueTotalized where [DailyDate] ='"+this.m_dDate+"'";
            // The count check adds the DELETE only when rows exist; otherwise the batch holds
            // inserts only.
            int count = Common.ParseToInt32(Common.Data.GetOneResult(sqlstr));
            if (count > 0) {
                sqlstr = "DELETE FROM COST_DailyReport_ValueTotalized WHERE [DailyDate]='" + this.m_dDate+"'";
                sqlList.Add(sqlstr);
            }
            // The grid's bound DataTable is read directly; its rows start at index 0 with no
            // header row, unlike the dg1.Rows loop in the import.
            DataTable dt = (DataTable)dg1.DataSource;        
            string cItemCode = "";
            decimal iVMonth = 0;
            for(int i = 0; i<dt.Rows.Count; i++){
                cItemCode = dt.Rows[i]["ItemCode2"].ToString();
                // 去除百分号
                iVMonth = dt.Rows[i]["当月累计"].ToString().Contains("%") ? Common.ParseStringToDecimal(dt.Rows[i]["当月累计"].ToString().Replace("%", "")) / 100 : Common.ParseStringToDecimal(dt.Rows[i]["当月累计"].ToString());
                // The invariant culture keeps a dot as the decimal separator in the SQL text.
                // Single quotes in the item code are doubled, and the creation time comes from the
                // database server's getdate().
                sqlstr = "INSERT into COST_DailyReport_ValueTotalized([DailyDate],[cItemCode],[iVMonth],[iExchanged],[dCreateDate]) values('" + this.m_dDate + "','" + cItemCode.Replace("'", "''") + "'," + iVMonth.ToString(System.Globalization.CultureInfo.InvariantCulture) + "," + iExchanged + ",getdate())";
                sqlList.Add(sqlstr);
            }
            try
            {
                // A failure is reported in a message box and not rethrown, so the export path that
                // called this method continues normally.
                Common.Data.ExecuteNonQueryMulti(sqlList);
                MessageBox.Show("当月累计值保存成功。");
            }
            catch (Exception ex)
            {
                MessageBox.Show("当月累计值保存时出现错误。" + ex.Message.ToString());
            }
        }

        /// <summary>
        /// Disposes the designer components container before the base form is disposed, and only
        /// when called with disposing true.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}

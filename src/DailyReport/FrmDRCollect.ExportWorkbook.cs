/*
 * Builds an Excel workbook or a tab-separated text file from the daily report grid and its
 * subsidiary schedules, and opens the schedule forms from button clicks. The export first copies
 * the main grid into a fresh DataTable whose layout depends on m_iType, then asks the electricity,
 * material and staffing schedule forms for their grids and copies each into its own typed table.
 * Only after all five tables are built does it ask for a save path, start Excel, write one
 * worksheet per table in a fixed order, save as .xls and tear Excel down in the finally block. The
 * thread culture is saved before the dialog and restored in that finally block, whether the export
 * succeeds, fails or is cancelled.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows.Forms;
using TELLEVAN.Forms;
using C1.Win.C1FlexGrid;
using C1.Win.C1FlexGrid.Util;
using Excel = Microsoft.Office.Interop.Excel;
using Microsoft.JScript;
using ZhiBanConfig.Common;
using ZhiBanCommon;

namespace DailyReport.DailyReport
{
    /// <summary>
    /// 汇总时的日报
    /// </summary>
    public partial class FrmDRCollect : ZhiBanCommon.Form
    {
        #region 导出
        /// <summary>
        /// Every table is built before the save dialog is shown, so data loading runs even if the
        /// user then cancels. cFileName is only the suggested name; the file is written wherever
        /// the dialog points.
        /// </summary>
        private void ExportToExcel(string cFileName)
        {
            // Each COM reference is kept in its own variable so the finally block can release it
            // individually.
            Excel.Application objApp = null;
            Excel.Workbook objBook = null;
            Excel.Worksheet objSheet = null;
            Excel.Worksheet objSheet1 = null;
            Excel.Worksheet objSheet2 = null;
            Excel.Worksheet objSheet3 = null;
            Excel.Worksheet objSheet4 = null;
            Excel.Range objRange = null;
            object missing = System.Reflection.Missing.Value;
            DataTable objDt = null;
            DataColumn dc = null;
            DataTable dtAll = new DataTable();

            // dg1 must be bound to a DataTable for this cast to succeed; its rows are copied,
            // never modified.
            objDt = (DataTable)dg1.DataSource;
            // m_iType 1 selects the adjustment layout of nine columns (A to I); any other value
            // selects the eight-column daily layout (A to H). The same test later picks the sheet
            // name and the merge and border ranges, so the column counts here and the letters
            // below must stay in step.
            if (m_iType == 1)
            {
                dc = new DataColumn("一级项目", System.Type.GetType("System.String"));
                dtAll.Columns.Add(dc);
                dc = new DataColumn("二级项目", System.Type.GetType("System.String"));
                dtAll.Columns.Add(dc);
                dc = new DataColumn("当月累计(调整前)", System.Type.GetType("System.Decimal"));
                dtAll.Columns.Add(dc);
                dc = new DataColumn("当月累计(调整后)", System.Type.GetType("System.Decimal"));//3
                dtAll.Columns.Add(dc);
                dc = new DataColumn("当月调整金额", System.Type.GetType("System.Decimal"));//4
                dtAll.Columns.Add(dc);
                dc = new DataColumn("本财年累计(调整前)", System.Type.GetType("System.Decimal"));
                dtAll.Columns.Add(dc);
                dc = new DataColumn("本财年累计(调整后)", System.Type.GetType("System.Decimal"));//6
                dtAll.Columns.Add(dc);
                dc = new DataColumn("本财年调整金额", System.Type.GetType("System.Decimal"));//7
                dtAll.Columns.Add(dc);
                dc = new DataColumn("备注", System.Type.GetType("System.String"));//8
                dtAll.Columns.Add(dc);

                // Each value that displays with a percent sign is turned back into a fraction:
                // "12.5%" loses the sign, parses to 12.5 and is divided by 100, giving 0.125.
                // Values without the sign are copied unchanged.
                foreach (DataRow dr in objDt.Rows)
                {
                    DataRow r = dtAll.NewRow();
                    r["一级项目"] = dr["一级项目"];
                    // The source column holding the item name is written out under the
                    // second-level item heading.
                    r["二级项目"] = dr["项目"];
                    r["当月累计(调整前)"] = dr["当月累计(调整前)"].ToString().Contains("%") ? Common.ParseStringToDecimal(dr["当月累计(调整前)"].ToString().Replace("%", "")) / 100 : dr["当月累计(调整前)"];
                    r["当月累计(调整后)"] = dr["当月累计(调整后)"].ToString().Contains("%") ? Common.ParseStringToDecimal(dr["当月累计(调整后)"].ToString().Replace("%", "")) / 100 : dr["当月累计(调整后)"];
                    // The adjustment amount for the month is read by position, index 5, rather
                    // than by name, so reordering the source grid's columns changes which value
                    // lands here.
                    r["当月调整金额"] = dr[5].ToString().Contains("%") ? Common.ParseStringToDecimal(dr[5].ToString().Replace("%", "")) / 100 : dr[5];
                    r["本财年累计(调整前)"] = dr["本财年累计(调整前)"].ToString().Contains("%") ? Common.ParseStringToDecimal(dr["本财年累计(调整前)"].ToString().Replace("%", "")) / 100 : dr["本财年累计(调整前)"];
                    r["本财年累计(调整后)"] = dr["本财年累计(调整后)"].ToString().Contains("%") ? Common.ParseStringToDecimal(dr["本财年累计(调整后)"].ToString().Replace("%", "")) / 100 : dr["本财年累计(调整后)"];
                    // Same positional read as above, index 8, for the fiscal-year adjustment
                    // amount.
                    r["本财年调整金额"] = dr[8].ToString().Contains("%") ? Common.ParseStringToDecimal(dr[8].ToString().Replace("%", "")) / 100 : dr[8];
                    r["备注"] = dr["备注"];
                    dtAll.Rows.Add(r);
                }
            }
            else
            {
                dc = new DataColumn("一级项目", System.Type.GetType("System.String"));
                dtAll.Columns.Add(dc);
                dc = new DataColumn("二级项目", System.Type.GetType("System.String"));
                dtAll.Columns.Add(dc);
                dc = new DataColumn("当日", System.Type.GetType("System.Decimal"));
                dtAll.Columns.Add(dc);
                dc = new DataColumn("本自然周", System.Type.GetType("System.Decimal"));
                dtAll.Columns.Add(dc);
                dc = new DataColumn("当月累计", System.Type.GetType("System.Decimal"));
                dtAll.Columns.Add(dc);
                dc = new DataColumn("上月累计", System.Type.GetType("System.Decimal"));
                dtAll.Columns.Add(dc);
                dc = new DataColumn("本财年累计", System.Type.GetType("System.Decimal"));
                dtAll.Columns.Add(dc);
                dc = new DataColumn("上年同期年累计", System.Type.GetType("System.Decimal"));
                dtAll.Columns.Add(dc);

                // Daily layout: same percent-to-fraction rule as the adjustment branch, applied to
                // the six numeric period columns, and no memo column.
                foreach (DataRow dr in objDt.Rows)
                {
                    DataRow r = dtAll.NewRow();
                    r["一级项目"] = dr["一级项目"];
                    r["二级项目"] = dr["项目"];
                    r["当日"] = dr["当日"].ToString().Contains("%") ? Common.ParseStringToDecimal(dr["当日"].ToString().Replace("%", "")) / 100 : dr["当日"];
                    r["本自然周"] = dr["本自然周"].ToString().Contains("%") ? Common.ParseStringToDecimal(dr["本自然周"].ToString().Replace("%", "")) / 100 : dr["本自然周"];
                    r["当月累计"] = dr["当月累计"].ToString().Contains("%") ? Common.ParseStringToDecimal(dr["当月累计"].ToString().Replace("%", "")) / 100 : dr["当月累计"];
                    r["上月累计"] = dr["上月累计"].ToString().Contains("%") ? Common.ParseStringToDecimal(dr["上月累计"].ToString().Replace("%", "")) / 100 : dr["上月累计"];
                    r["本财年累计"] = dr["本财年累计"].ToString().Contains("%") ? Common.ParseStringToDecimal(dr["本财年累计"].ToString().Replace("%", "")) / 100 : dr["本财年累计"];
                    r["上年同期年累计"] = dr["上年同期年累计"].ToString().Contains("%") ? Common.ParseStringToDecimal(dr["上年同期年累计"].ToString().Replace("%", "")) / 100 : dr["上年同期年累计"];
                    dtAll.Rows.Add(r);
                }
            }

            #region 电费附表
            // The schedule form is created only to call its export method; it is never shown.
            // m_operate 2 matches the mode the view buttons below use.
            FrmScheduleElectricityFees form1 = new FrmScheduleElectricityFees();
            form1.m_date = m_dDate;
            form1.m_operate = 2;//编辑
            MyC1FlexGrid dg2 = new MyC1FlexGrid();
            // The checkbox state is passed through as 1 or 0, so the schedules are fetched with
            // the same option the main report uses.
            dg2 = form1.GetExportList(m_dDate.ToString(), checkBox1.Checked ? 1 : 0);
            DataTable dtAll1 = new DataTable();

            DataTable objDt1 = (DataTable)dg2.DataSource;
            dc = new DataColumn("部门", System.Type.GetType("System.String"));
            dtAll1.Columns.Add(dc);
            dc = new DataColumn("度数", System.Type.GetType("System.Decimal"));
            dtAll1.Columns.Add(dc);
            dc = new DataColumn("面积", System.Type.GetType("System.Decimal"));
            dtAll1.Columns.Add(dc);
            dc = new DataColumn("单位度数", System.Type.GetType("System.Decimal"));
            dtAll1.Columns.Add(dc);
            dc = new DataColumn("电费", System.Type.GetType("System.Decimal"));
            dtAll1.Columns.Add(dc);
            dc = new DataColumn("基本/电损", System.Type.GetType("System.Decimal"));
            dtAll1.Columns.Add(dc);
            dc = new DataColumn("合计电费", System.Type.GetType("System.Decimal"));
            dtAll1.Columns.Add(dc);

            // Every numeric field is read as text and parsed, so whatever the schedule grid shows
            // is turned into a decimal for a numeric Excel cell.
            foreach (DataRow dr in objDt1.Rows)
            {
                DataRow r = dtAll1.NewRow();
                r["部门"] = dr["部门"];
                r["度数"] = Common.ParseStringToDecimal(dr["度数"].ToString());
                r["面积"] = Common.ParseStringToDecimal(dr["面积"].ToString());
                r["单位度数"] = Common.ParseStringToDecimal(dr["单位度数"].ToString());
                r["电费"] = Common.ParseStringToDecimal(dr["电费"].ToString());
                r["基本/电损"] = Common.ParseStringToDecimal(dr["基本/电损"].ToString());
                r["合计电费"] = Common.ParseStringToDecimal(dr["合计电费"].ToString());
                dtAll1.Rows.Add(r);
            }
            #endregion

            #region 材料附表
            // A single material form instance serves both the material schedule and its prior-year
            // consumption table below.
            FrmScheduleMaterial form2 = new FrmScheduleMaterial();
            form2.m_date = m_dDate;
            form2.m_operate = 2;//编辑
            MyC1FlexGrid dg3 = new MyC1FlexGrid();
            dg3 = form2.GetExportList1(m_dDate.ToString(), checkBox1.Checked ? 1 : 0);
            DataTable dtAll2 = new DataTable();

            DataTable objDt2 = (DataTable)dg3.DataSource;
            dc = new DataColumn("一级项目", System.Type.GetType("System.String"));
            dtAll2.Columns.Add(dc);
            dc = new DataColumn("二级项目", System.Type.GetType("System.String"));
            dtAll2.Columns.Add(dc);
            dc = new DataColumn("材料名称", System.Type.GetType("System.String"));
            dtAll2.Columns.Add(dc);
            dc = new DataColumn("当日数量", System.Type.GetType("System.Decimal"));
            dtAll2.Columns.Add(dc);
            dc = new DataColumn("当日金额", System.Type.GetType("System.Decimal"));
            dtAll2.Columns.Add(dc);
            dc = new DataColumn("本周数量", System.Type.GetType("System.Decimal"));
            dtAll2.Columns.Add(dc);
            dc = new DataColumn("本周金额", System.Type.GetType("System.Decimal"));
            dtAll2.Columns.Add(dc);
            dc = new DataColumn("月累计数量", System.Type.GetType("System.Decimal"));
            dtAll2.Columns.Add(dc);
            dc = new DataColumn("月累计金额", System.Type.GetType("System.Decimal"));
            dtAll2.Columns.Add(dc);
            dc = new DataColumn("本财年数量", System.Type.GetType("System.Decimal"));
            dtAll2.Columns.Add(dc);
            dc = new DataColumn("本财年金额", System.Type.GetType("System.Decimal"));
            dtAll2.Columns.Add(dc);

            foreach (DataRow dr in objDt2.Rows)
            {
                DataRow r = dtAll2.NewRow();
                // The source columns for item and sub-item are stored under the first- and
                // second-level item headings used in the export.
                r["一级项目"] = dr["项目"];
                r["二级项目"] = dr["子项目"];
                r["材料名称"] = dr["材料名称"];
                r["当日数量"] = Common.ParseStringToDecimal(dr["当日数量"].ToString());
                r["当日金额"] = Common.ParseStringToDecimal(dr["当日金额"].ToString());
                r["本周数量"] = Common.ParseStringToDecimal(dr["本周数量"].ToString());
                r["本周金额"] = Common.ParseStringToDecimal(dr["本周金额"].ToString());
                r["月累计数量"] = Common.ParseStringToDecimal(dr["月累计数量"].ToString());
                r["月累计金额"] = Common.ParseStringToDecimal(dr["月累计金额"].ToString());
                r["本财年数量"] = Common.ParseStringToDecimal(dr["本财年数量"].ToString());
                r["本财年金额"] = Common.ParseStringToDecimal(dr["本财年金额"].ToString());
                dtAll2.Rows.Add(r);
            }
            #endregion

            #region 材料附表上年同期消耗
            MyC1FlexGrid dg4 = new MyC1FlexGrid();
            // Second export method on the same material form, giving the prior-year material
            // consumption amounts.
            dg4 = form2.GetExportList2(m_dDate.ToString(), checkBox1.Checked ? 1 : 0);
            DataTable dtAll3 = new DataTable();

            DataTable objDt3 = (DataTable)dg4.DataSource;
            dc = new DataColumn("项目", System.Type.GetType("System.String"));
            dtAll3.Columns.Add(dc);
            dc = new DataColumn("备注", System.Type.GetType("System.String"));
            dtAll3.Columns.Add(dc);
            dc = new DataColumn("上年同期材料消耗金额", System.Type.GetType("System.Decimal"));
            dtAll3.Columns.Add(dc);

            foreach (DataRow dr in objDt3.Rows)
            {
                DataRow r = dtAll3.NewRow();
                r["项目"] = dr["项目"];
                r["备注"] = dr["备注"];
                // Only the amount column is parsed; item and remark stay as they came from the
                // grid.
                r["上年同期材料消耗金额"] = Common.ParseStringToDecimal(dr["上年同期材料消耗金额"].ToString());
                dtAll3.Rows.Add(r);
            }
            #endregion

            #region 人员附表
            // The staffing schedule follows the same pattern: build a hidden form, fetch its grid,
            // copy it into a typed table.
            FrmScheduleArtificial form3 = new FrmScheduleArtificial();
            form3.m_date = m_dDate;
            form3.m_operate = 2;//编辑
            MyC1FlexGrid dg5 = new MyC1FlexGrid();
            dg5 = form3.GetExportList(m_dDate.ToString(), checkBox1.Checked ? 1 : 0);
            DataTable dtAll4 = new DataTable();

            DataTable objDt4 = (DataTable)dg5.DataSource;
            dc = new DataColumn("车间部门", System.Type.GetType("System.String"));
            dtAll4.Columns.Add(dc);
            dc = new DataColumn("生产工人人数", System.Type.GetType("System.Decimal"));
            dtAll4.Columns.Add(dc);
            dc = new DataColumn("非生产工人人数", System.Type.GetType("System.Decimal"));
            dtAll4.Columns.Add(dc);
            dc = new DataColumn("合计", System.Type.GetType("System.Decimal"));
            dtAll4.Columns.Add(dc);

            foreach (DataRow dr in objDt4.Rows)
            {
                DataRow r = dtAll4.NewRow();
                r["车间部门"] = dr["车间部门"];
                r["生产工人人数"] = Common.ParseStringToDecimal(dr["生产工人人数"].ToString());
                r["非生产工人人数"] = Common.ParseStringToDecimal(dr["非生产工人人数"].ToString());
                r["合计"] = Common.ParseStringToDecimal(dr["合计"].ToString());
                dtAll4.Rows.Add(r);
            }
            #endregion

            // The culture is captured before the try, so the finally block can restore it on every
            // path, including a cancelled dialog.
            System.Globalization.CultureInfo currentCulture = System.Threading.Thread.CurrentThread.CurrentCulture; ;
            try
            {
                SaveFileDialog sfd = new System.Windows.Forms.SaveFileDialog();
                sfd.AddExtension = true;
                sfd.CheckPathExists = true;
                sfd.Filter = "Excel文件(*.xls)|*.xls";
                sfd.DefaultExt = ".xls";
                sfd.FileName = cFileName + ".xls";
                // Cancelling returns from inside the try; the finally block still runs, restores
                // the culture, and skips Excel cleanup because no workbook exists yet.
                if (sfd.ShowDialog() != DialogResult.OK) { return; }

                // Excel is started hidden; nothing is shown to the user until the success or error
                // message.
                objApp = new Excel.ApplicationClass();
                objApp.Visible = false; ;
                System.Globalization.CultureInfo excelCulture = new System.Globalization.CultureInfo("en-us");
                // The thread culture is switched to en-US before any workbook call, and every
                // Excel call from here on runs under it, until the finally block restores it.
                System.Threading.Thread.CurrentThread.CurrentCulture = excelCulture;

                // The first sheet added becomes the report sheet; later sheets are each inserted
                // after the previous one, giving the tab order report, electricity, material,
                // prior-year material, staffing.
                objBook = objApp.Workbooks.Add(true);
                //日报表
                objSheet = (Excel.Worksheet)objBook.Worksheets.Add(missing, missing, missing, missing);
                if (m_iType == 1) objSheet.Name = "日报调整表"; else objSheet.Name = "日报表";
                // Row 1 holds the column headings; data starts at row 2, so DataTable row i goes
                // to sheet row i + 2 and column j to sheet column j + 1.
                for (int colIndex = 0; colIndex < dtAll.Columns.Count; colIndex++)
                {
                    objSheet.Cells[1, colIndex + 1] = dtAll.Columns[colIndex].ColumnName.ToString();
                }
                for (int rowIndex = 0; rowIndex < dtAll.Rows.Count; rowIndex++)
                {
                    for (int colIndex = 0; colIndex < dtAll.Columns.Count; colIndex++)
                    {
                        // Cells are written through objApp.Cells, which addresses the active
                        // sheet; each Worksheets.Add leaves the new sheet active, so the data
                        // lands on the sheet just added. A DBNull value matches neither branch and
                        // leaves its cell blank.
                        if (dtAll.Rows[rowIndex][colIndex].GetType() == typeof(String))
                        {
                            objApp.Cells[rowIndex + 2, colIndex + 1] = dtAll.Rows[rowIndex][colIndex].ToString();
                        }
                        else if (dtAll.Rows[rowIndex][colIndex].GetType() == typeof(decimal))
                        {
                            objApp.Cells[rowIndex + 2, colIndex + 1] = Common.ParseStringToDecimal(dtAll.Rows[rowIndex][colIndex].ToString());
                        }
                    }
                }
                // The memo goes on the first row after the data. With 10 data rows, data fills
                // rows 2 to 11 and the memo lands on row 12 (10 + 2).
                int iRowCount = dtAll.Rows.Count;//总行数
                iRowCount += 2;
                // Line breaks in the memo are replaced with the literal text "&#10;" before it is
                // written to the cell.
                objSheet.Cells[iRowCount, 1] = txtMemo.Text.Replace("\n", "&#10;");
                if (m_iType == 1)
                {
                    // The memo row is merged across all nine columns of the adjustment layout, A
                    // to I.
                    objRange = objSheet.get_Range("A" + iRowCount, "I" + iRowCount);
                }
                else
                {
                    // Eight columns for the daily layout, A to H.
                    objRange = objSheet.get_Range("A" + iRowCount, "H" + iRowCount);
                }
                objRange.MergeCells = true;
                objRange.VerticalAlignment = Excel.XlVAlign.xlVAlignCenter;
                if (m_iType == 1)
                {
                    // The formatting range covers the header, every data row and the memo row, so
                    // all of them receive borders and the 18-point height.
                    objRange = objSheet.get_Range("A1:I" + iRowCount, Type.Missing);
                }
                else
                {
                    objRange = objSheet.get_Range("A1:H" + iRowCount, Type.Missing);
                }
                objRange.Columns.AutoFit();
                objRange.Borders.LineStyle = 1;
                // After thin inner borders are applied, a thick outline is drawn around the whole
                // block.
                objRange.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic, System.Drawing.Color.Black.ToArgb());
                objRange.RowHeight = 18;
                if (m_iType == 1)
                {
                    // This runs after the blanket 18-point height, so the memo row alone becomes
                    // 100 points tall to leave room for multi-line text.
                    objSheet.get_Range("A" + iRowCount, "I" + iRowCount).RowHeight = 100;
                }
                else
                {
                    objSheet.get_Range("A" + iRowCount, "H" + iRowCount).RowHeight = 100;
                }

                //电费附表
                objSheet1 = (Excel.Worksheet)objBook.Worksheets.Add(missing, objSheet, missing, missing);
                objSheet1.Name = "电费附表";
                for (int colIndex = 0; colIndex < dtAll1.Columns.Count; colIndex++)
                {
                    objSheet1.Cells[1, colIndex + 1] = dtAll1.Columns[colIndex].ColumnName.ToString();
                }
                for (int rowIndex = 0; rowIndex < dtAll1.Rows.Count; rowIndex++)
                {
                    for (int colIndex = 0; colIndex < dtAll1.Columns.Count; colIndex++)
                    {
                        if (dtAll1.Rows[rowIndex][colIndex].GetType() == typeof(String))
                        {
                            objApp.Cells[rowIndex + 2, colIndex + 1] = dtAll1.Rows[rowIndex][colIndex].ToString();
                        }
                        else if (dtAll1.Rows[rowIndex][colIndex].GetType() == typeof(decimal))
                        {
                            objApp.Cells[rowIndex + 2, colIndex + 1] = Common.ParseStringToDecimal(dtAll1.Rows[rowIndex][colIndex].ToString());
                        }
                    }
                }
                // Seven columns, A to G, match the seven columns of the electricity table; the
                // Rows.Count + 1 end row counts the header row. With 5 departments the range is
                // A1:G6.
                objRange = objSheet1.get_Range("A1:G" + (dtAll1.Rows.Count + 1), Type.Missing);
                objRange.Columns.AutoFit();
                objRange.Borders.LineStyle = 1;
                objRange.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic, System.Drawing.Color.Black.ToArgb());
                objRange.RowHeight = 18;

                //材料附表
                objSheet2 = (Excel.Worksheet)objBook.Worksheets.Add(missing, objSheet1, missing, missing);
                objSheet2.Name = "材料附表";
                for (int colIndex = 0; colIndex < dtAll2.Columns.Count; colIndex++)
                {
                    objSheet2.Cells[1, colIndex + 1] = dtAll2.Columns[colIndex].ColumnName.ToString();
                }
                for (int rowIndex = 0; rowIndex < dtAll2.Rows.Count; rowIndex++)
                {
                    for (int colIndex = 0; colIndex < dtAll2.Columns.Count; colIndex++)
                    {
                        if (dtAll2.Rows[rowIndex][colIndex].GetType() == typeof(String))
                        {
                            objApp.Cells[rowIndex + 2, colIndex + 1] = dtAll2.Rows[rowIndex][colIndex].ToString();
                        }
                        else if (dtAll2.Rows[rowIndex][colIndex].GetType() == typeof(decimal))
                        {
                            objApp.Cells[rowIndex + 2, colIndex + 1] = Common.ParseStringToDecimal(dtAll2.Rows[rowIndex][colIndex].ToString());
                        }
                    }
                }
                // Eleven material columns map to A through K.
                objRange = objSheet2.get_Range("A1:K" + (dtAll2.Rows.Count + 1), Type.Missing);
                objRange.Columns.AutoFit();
                objRange.Borders.LineStyle = 1;
                objRange.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic, System.Drawing.Color.Black.ToArgb());
                objRange.RowHeight = 18;

                //材料附表上年同期消耗
                objSheet3 = (Excel.Worksheet)objBook.Worksheets.Add(missing, objSheet2, missing, missing);
                objSheet3.Name = "材料附表上年同期表";
                for (int colIndex = 0; colIndex < dtAll3.Columns.Count; colIndex++)
                {
                    objSheet3.Cells[1, colIndex + 1] = dtAll3.Columns[colIndex].ColumnName.ToString();
                }
                for (int rowIndex = 0; rowIndex < dtAll3.Rows.Count; rowIndex++)
                {
                    for (int colIndex = 0; colIndex < dtAll3.Columns.Count; colIndex++)
                    {
                        if (dtAll3.Rows[rowIndex][colIndex].GetType() == typeof(String))
                        {
                            objApp.Cells[rowIndex + 2, colIndex + 1] = dtAll3.Rows[rowIndex][colIndex].ToString();
                        }
                        else if (dtAll3.Rows[rowIndex][colIndex].GetType() == typeof(decimal))
                        {
                            objApp.Cells[rowIndex + 2, colIndex + 1] = Common.ParseStringToDecimal(dtAll3.Rows[rowIndex][colIndex].ToString());
                        }
                    }
                }
                // Three columns, A to C, for item, remark and amount.
                objRange = objSheet3.get_Range("A1:C" + (dtAll3.Rows.Count + 1), Type.Missing);
                objRange.Columns.AutoFit();
                objRange.Borders.LineStyle = 1;
                objRange.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic, System.Drawing.Color.Black.ToArgb());
                objRange.RowHeight = 18;

                //人员附表
                objSheet4 = (Excel.Worksheet)objBook.Worksheets.Add(missing, objSheet3, missing, missing);
                objSheet4.Name = "人员附表";
                for (int colIndex = 0; colIndex < dtAll4.Columns.Count; colIndex++)
                {
                    objSheet4.Cells[1, colIndex + 1] = dtAll4.Columns[colIndex].ColumnName.ToString();
                }
                for (int rowIndex = 0; rowIndex < dtAll4.Rows.Count; rowIndex++)
                {
                    for (int colIndex = 0; colIndex < dtAll4.Columns.Count; colIndex++)
                    {
                        if (dtAll4.Rows[rowIndex][colIndex].GetType() == typeof(String))
                        {
                            objApp.Cells[rowIndex + 2, colIndex + 1] = dtAll4.Rows[rowIndex][colIndex].ToString();
                        }
                        else if (dtAll4.Rows[rowIndex][colIndex].GetType() == typeof(decimal))
                        {
                            objApp.Cells[rowIndex + 2, colIndex + 1] = Common.ParseStringToDecimal(dtAll4.Rows[rowIndex][colIndex].ToString());
                        }
                    }
                }
                // Four staffing columns, A to D.
                objRange = objSheet4.get_Range("A1:D" + (dtAll4.Rows.Count + 1), Type.Missing);
                objRange.Columns.AutoFit();
                objRange.Borders.LineStyle = 1;
                objRange.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic, System.Drawing.Color.Black.ToArgb());
                objRange.RowHeight = 18;

                // With alerts off, SaveAs replaces an existing file at the chosen path without
                // asking; the dialog itself does not ask about overwriting here.
                objApp.DisplayAlerts = false;
                // xlWorkbookNormal is the classic binary workbook format that matches the .xls
                // extension offered in the dialog.
                objBook.SaveAs(sfd.FileName, Excel.XlFileFormat.xlWorkbookNormal, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing);

                MessageBox.Show("导出成功");

            }
            catch (Exception ex)
            {
                // Any failure while building or saving the workbook is shown to the user and not
                // rethrown, so the caller cannot tell success from failure.
                MessageBox.Show("导出时出现错误。" + ex.Message.ToString());
            }
            finally
            {
                // Restored first, so the original culture comes back even if the cleanup below
                // throws.
                System.Threading.Thread.CurrentThread.CurrentCulture = currentCulture;
                // Cleanup runs only when both the workbook and the report sheet were created.
                if (objBook != null && objSheet != null)
                {
                    // The workbook is closed without saving again, and then Excel itself is quit.
                    objBook.Close(null, null, null);
                    objApp.Application.Workbooks.Close();
                    objApp.Quit();
                    // Each runtime-callable wrapper is released so the Excel process can end once
                    // the user's code holds no references.
                    if (System.Runtime.InteropServices.Marshal.IsComObject(objApp)) System.Runtime.InteropServices.Marshal.ReleaseComObject(objApp);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(objBook)) System.Runtime.InteropServices.Marshal.ReleaseComObject(objBook);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(objSheet)) System.Runtime.InteropServices.Marshal.ReleaseComObject(objSheet);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(objSheet1)) System.Runtime.InteropServices.Marshal.ReleaseComObject(objSheet1);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(objSheet2)) System.Runtime.InteropServices.Marshal.ReleaseComObject(objSheet2);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(objSheet3)) System.Runtime.InteropServices.Marshal.ReleaseComObject(objSheet3);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(objSheet4)) System.Runtime.InteropServices.Marshal.ReleaseComObject(objSheet4);
                    // Nulling the locals drops the last managed references before the forced
                    // collections.
                    objApp = null;
                    objBook = null;
                    objSheet = null;
                    objSheet1 = null;
                    objSheet2 = null;
                    objSheet3 = null;
                    objSheet4 = null;
                    // The second collection reclaims wrappers whose finalizers ran during the
                    // first one.
                    GC.Collect();
                    GC.Collect();
                }
            }
        }

        /// <summary>
        /// DataTable导出到excel,以csv格式
        /// </summary>
        /// <param name="dt"></param>
        private void DataSetToExcel_CSV(int iType, DataTable dt, List<int> lstColIndex, string cCompany, string cFileName, string cMemo)
        {
            // Writes the selected columns of dt as tab-separated UTF-16 text with a .csv
            // extension. Only columns whose zero-based index appears in lstColIndex are written,
            // in table order rather than list order.
            string filePath = cFileName;
            SaveFileDialog sfd = new System.Windows.Forms.SaveFileDialog();
            sfd.AddExtension = true;
            sfd.CheckPathExists = true;
            sfd.DefaultExt = ".csv";
            sfd.Filter = "Excel文件(*.csv)|*.csv";
            sfd.FileName = cFileName;
            // Cancelling returns before any file is created.
            if (sfd.ShowDialog() != DialogResult.OK) return;

            filePath = sfd.FileName;
            // FileMode.Create replaces an existing file at the chosen path.
            System.IO.FileStream fs = new FileStream(filePath, System.IO.FileMode.Create, System.IO.FileAccess.Write);
            // Encoding.Unicode writes UTF-16 little-endian with a byte-order mark at the start of
            // the file.
            System.IO.StreamWriter sw = new StreamWriter(fs, System.Text.Encoding.Unicode);
            int dataGridCount = lstColIndex.Count;

            // Every written heading is followed by a tab, including the last one, so each line
            // ends with a trailing tab. With lstColIndex {0, 2} and columns A, B, C, the header
            // line reads "A\tC\t".
            for (int i = 0; i < dt.Columns.Count; i++)
            {
                if (lstColIndex.Contains(i))
                {
                    sw.Write(dt.Columns[i].ColumnName);
                    sw.Write("\t");
                }
            }
            //表头
            sw.WriteLine("");
            //数据
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                // Values are written with ToString, so DBNull becomes an empty field and numbers
                // follow the current culture's formatting.
                for (int j = 0; j < dt.Columns.Count; j++)
                {
                    if (lstColIndex.Contains(j))
                    {
                        sw.Write(dt.Rows[i][j].ToString());
                        sw.Write("\t");
                    }
                }
                // One line per row; the memo text is added after the last data row as a single
                // unseparated line.
                sw.WriteLine("");
            }

            // 备注信息
            sw.WriteLine(cMemo);

            // Closing the writer also closes the underlying FileStream.
            sw.Flush();
            sw.Close();
        }

        /// <summary>
        /// Strips every occurrence of each listed punctuation character from str and returns the
        /// result; "a,b.c" becomes "abc". The input must not be null, because IndexOf is called on
        /// it directly.
        /// </summary>
        public string DelQuota(string str)
        {
            string result = str;
            string[] strQuota ={ "~", "!", "@", "#", "$", "%", "^", "&", "*", "(", ")", "`", ";", "'", ",", ".", "/", ":", "/,", "<", ">", "?" };
            // The list is processed in order, and each entry is removed wherever it occurs before
            // moving to the next.
            for (int i = 0; i < strQuota.Length; i++)
            {
                if (result.IndexOf(strQuota[i]) > -1)
                    result = result.Replace(strQuota[i], "");
            }
            return result;
        }
        #endregion

        #region 事件
        //查看材料报表    
        private void btnMaterial_Click(object sender, EventArgs e)
        {
            // Opens the material schedule for the report date in mode 2, non-modally, so this form
            // stays usable while it is open.
            FrmScheduleMaterial frm = new FrmScheduleMaterial();
            frm.m_date = System.Convert.ToDateTime(m_dDate);
            frm.m_operate = 2;//编辑
            frm.Show();
        }

        //查看人工报表
        private void btnArtificial_Click(object sender, EventArgs e)
        {
            // Same pattern for the staffing schedule: report date, mode 2, shown without blocking.
            FrmScheduleArtificial frm = new FrmScheduleArtificial();
            frm.m_date = System.Convert.ToDateTime(m_dDate);
            frm.m_operate = 2;//编辑
            frm.Show();
        }

        //查看电费报表
        private void btnElectricityFees_Click(object sender, EventArgs e)
        {
            // Same pattern for the electricity schedule.
            FrmScheduleElectricityFees frm = new FrmScheduleElectricityFees();
            frm.m_date = System.Convert.ToDateTime(m_dDate);
            frm.m_operate = 2;//编辑
            frm.Show();
        }

        private void btnExit_Click(object sender, EventArgs e)
        {
            this.Close();
        }
        #endregion
    }
}

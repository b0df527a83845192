/*
 * Runs the daily-report collection stored procedure, shows its result in the grid dg1, and exports
 * that grid's data to an Excel workbook. Collect_Click is static and returns the procedure's
 * DataTable, and Collect_Complete is the callback that ends the asynchronous call through m_Query
 * and binds the table on the UI thread. btnExport_Click builds the list of data-column indices and
 * the file name, then calls DataSetToExcel_XLS. That method writes SpreadsheetML XML to a
 * temporary file, opens it through Excel interop, saves it to the user's chosen path, and then
 * deletes the temporary file and releases the COM objects. The msg field, m_iType, m_dDate and dg1
 * are shared form state used across these methods.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using Excel = Microsoft.Office.Interop.Excel;
using ZhiBanCommon;

namespace DailyReport.DailyReport
{
    public partial class FrmDRCollect : ZhiBanCommon.Form
    {
        // 汇总
        private static DataTable Collect_Click(DateTime dDate, int iType, int bCollect, int iCollectType, decimal HuiLv1)
        {
            // The shared connection is opened only when its state is Closed, and any other state
            // is left as it is.
            if (Common.Data.GetConnection().State == ConnectionState.Closed)
                Common.Data.GetConnection().Open();

            // Builds the EXEC text by concatenation: the date keeps its time to the second, the
            // language has single quotes doubled, and the numbers use their default ToString, so
            // iType 0 and bCollect 1 give "@p_Type=0,@p_Collect=1".
            string sql = "dbo.HD_sp_DailyReport_Collect @p_Date='" + dDate.ToString("yyyy-MM-dd HH:mm:ss")
                + "',@p_Type=" + iType + ",@p_Collect=" + bCollect + ",@p_CollectType=" + iCollectType
                + ",@p_Language='" + (Common.CurrentLanguage + "").Replace("'", "''") + "',@p_HuiLv=" + HuiLv1;
            // The table from GetDataTable is passed back unchanged, so a caller such as
            // Collect_Complete receives exactly what the query helper produced.
            DataTable dtCollectClick = Common.Data.GetDataTable(sql);
            return dtCollectClick;
        }

        /// <summary>
        /// Completion callback for the asynchronous call made through m_Query, so it runs on a
        /// worker thread, not on the UI thread.
        /// </summary>
        private void Collect_Complete(IAsyncResult ia)
        {
            // Leaves without calling EndInvoke or touching the grid if the call is reported as not
            // yet complete.
            if (ia.IsCompleted == false)
                return;
            // EndInvoke returns the DataTable produced by the delegate, and an exception thrown
            // inside the query surfaces here instead.
            DataTable dtCollectClick = m_Query.EndInvoke(ia);

            // Grid binding must happen on the thread that owns dg1, so it is wrapped in a
            // delegate.
            MethodInvoker GridInvoker = delegate
            {
                dg1.DataSource = dtCollectClick;
            };
            // Invoke is synchronous, so the grid is bound before the message box below appears.
            if (dg1.InvokeRequired) dg1.Invoke(GridInvoker);
            else GridInvoker();

            // GetMsg reports a missing key as "not found" (compared case-insensitively), and the
            // built-in Chinese text is then shown instead.
            msg = GetMsg("msg_FrmDRCollect_CollectOK");
            if (msg.ToLower() == "not found")
                msg = "汇总完毕！";
            MessageBox.Show(msg);
        }

        // 复制
        private void 复制ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Copies to the clipboard only when the grid has more than one row.
            if (dg1.Rows.Count > 1)
                YCH.CommonClass.toolsfrm.gridToClip(dg1);
        }

        private void btnExport_Click(object sender, EventArgs e)
        {
            string sql = "";
            string cCompanyCoder = "";

            // The name of the department with code '001' becomes the company label used in both
            // the file name and the worksheet name.
            sql = "select cDeptName from dbo.sb_Department where cDeptCode ='001'";
            cCompanyCoder = Common.Data.GetOneResult(sql);

            // Export columns follow the grid's column order, and the list holds data-table indices
            // rather than grid positions.
            List<int> lstColIndex = new List<int>();
            for (int i = 0; i < dg1.Cols.Count; i++)
            {
                // Skips hidden columns, unbound columns (DataIndex -1) and data column 2.
                if (dg1.Cols[i].Visible == true && dg1.Cols[i].DataIndex != -1 && dg1.Cols[i].DataIndex != 2)
                    lstColIndex.Add(dg1.Cols[i].DataIndex);
            }
            // A hidden "上月累计" column is still exported by inserting its index at list position 5,
            // which needs at least five indices already in the list, or Insert throws.
            if (dg1.Cols.Contains("上月累计"))
            {
                if (!lstColIndex.Contains(dg1.Cols["上月累计"].DataIndex))
                    lstColIndex.Insert(5, dg1.Cols["上月累计"].DataIndex);
            }
            // m_iType 0 gives company + "日报表" + yyyyMMdd, 1 gives "日报调整表", and any other value
            // leaves the name empty.
            string cFileName = "";
            if (m_iType == 0)
            {
                cFileName = cCompanyCoder + "日报表" + m_dDate.ToString("yyyyMMdd");
            }
            else if (m_iType == 1)
            {
                cFileName = cCompanyCoder + "日报调整表" + m_dDate.ToString("yyyyMMdd");
            }
            string cMemo = "";
            // The memo is XML-escaped and its newlines turned into the reference &#10; so line
            // breaks survive inside the Data element, because DataSetToExcel_XLS writes cMemo
            // without escaping it again.
            cMemo = System.Security.SecurityElement.Escape(txtMemo.Text).Replace("\n", "&#10;");
            // saveTotalizedValue runs after this returns whether the export succeeded, was
            // cancelled or failed, because DataSetToExcel_XLS catches its own exceptions.
            DataSetToExcel_XLS(m_iType, (DataTable)dg1.DataSource, lstColIndex, cCompanyCoder, cFileName, cMemo);
           
            //新增汇总计算记录当前日报
            saveTotalizedValue();
        }

        /// <summary>
        /// Writes the report as SpreadsheetML, and only iType 0 or 1 produces columns and rows; any
        /// other type yields an empty table. The temporary XML is loaded into a hidden Excel
        /// instance and saved to the chosen path, and the finally block cleans up on every path.
        /// </summary>
        private void DataSetToExcel_XLS(int iType, DataTable dataSource, List<int> lstColIndex, string cCompany, string cFileName, string cMemo)
        {
            string fileName = "";//生成文件路径
            string tmpFileName = "";//保存的文件名
            string saveFileName = "";//保存的文件名

            //微软Excel主对象
            Microsoft.Office.Interop.Excel.Application m_objExcel = null;
            //工作簿
            Excel.Workbook m_objWorkBook = null;
            //工作表
            Excel.Worksheet m_objWorkSheet = null;
            try
            {
                // dt and pdt both refer to the grid's own DataTable, so the caption change made
                // through dt later also alters the grid's data source.
                DataTable pdt = dataSource;
                DataTable dt = new DataTable();
                dt = pdt;
                //第一步：选择保存位置
                SaveFileDialog dlg = new SaveFileDialog();
                dlg.AddExtension = true;
                dlg.CheckPathExists = true;
                dlg.DefaultExt = ".xls";
                dlg.Filter = "Excel文件(*.xls)|*.xls";
                dlg.FileName = cFileName;
                // Cancelling returns before any file or Excel object exists, and the finally block
                // then finds nothing to delete or release.
                if (dlg.ShowDialog() != DialogResult.OK)
                    return;
                saveFileName = dlg.FileName;

                // The temporary file sits in the startup folder under the report name, and an
                // existing file with that name is overwritten because append is false.
                tmpFileName = Application.StartupPath + "\\" + cFileName + ".xls"; //临时文件
                //生成Excel需要的XML格式编码
                System.IO.StreamWriter sw2 = new System.IO.StreamWriter(tmpFileName, false);
                // nmaxCols is the number of exported indices, and maxCols holds the data row
                // count.
                int nmaxCols = lstColIndex.Count;
                int maxCols = dt.Rows.Count;
                // Adds one row for the header and one for the memo, so 30 data rows give an
                // ExpandedRowCount of 32.
                int nmaxRows = maxCols + 2;

                // The mso-application processing instruction lets Excel open this XML as a
                // workbook.
                sw2.WriteLine("<?xml version=\"1.0\"?>");
                sw2.WriteLine("<?mso-application progid=\"Excel.Sheet\"?>");
                sw2.WriteLine("<Workbook xmlns=\"urn:schemas-microsoft-com:office:spreadsheet\"");
                sw2.WriteLine("xmlns:o=\"urn:schemas-microsoft-com:office:office\"");
                sw2.WriteLine("xmlns:x=\"urn:schemas-microsoft-com:office:excel\"");
                sw2.WriteLine("xmlns:ss=\"urn:schemas-microsoft-com:office:spreadsheet\"");
                sw2.WriteLine("xmlns:html=\"http://www.w3.org/TR/REC-html40\">");
                //创建日期等基本信息
                sw2.WriteLine("<DocumentProperties xmlns=\"urn:schemas-microsoft-com:office:office\">");
                sw2.WriteLine("<Created>1996-12-17T01:32:42Z</Created>");
                sw2.WriteLine("<LastSaved>2017-02-20T01:22:22Z</LastSaved>");
                sw2.WriteLine("<Version>14.00</Version>");
                sw2.WriteLine("</DocumentProperties>");
                sw2.WriteLine("<OfficeDocumentSettings xmlns=\"urn:schemas-microsoft-com:office:office\">");
                sw2.WriteLine("<AllowPNG/>");
                sw2.WriteLine("<RemovePersonalInformation/>");
                sw2.WriteLine("</OfficeDocumentSettings>");
                sw2.WriteLine("<ExcelWorkbook xmlns=\"urn:schemas-microsoft-com:office:excel\">");
                sw2.WriteLine("<WindowHeight>7080</WindowHeight>");
                sw2.WriteLine("<WindowWidth>18510</WindowWidth>");
                sw2.WriteLine("<WindowTopX>135</WindowTopX>");
                sw2.WriteLine("<WindowTopY>765</WindowTopY>");
                sw2.WriteLine("<TabRatio>958</TabRatio>");
                sw2.WriteLine("<ProtectStructure>False</ProtectStructure>");
                sw2.WriteLine("<ProtectWindows>False</ProtectWindows>");
                sw2.WriteLine("</ExcelWorkbook>");
                //配置样式
                sw2.WriteLine("<Styles>");
                // sExportCell carries the thin borders and number format, and the styles sTitle,
                // sItemMerge, sFirstLevel, sText and sNumber inherit from it through ss:Parent.
                sw2.WriteLine("<Style ss:ID=\"Default\" ss:Name=\"Normal\">");
                sw2.WriteLine("<Alignment ss:Vertical=\"Center\"/>");
                sw2.WriteLine("<Borders/>");
                sw2.WriteLine("<Font ss:FontName=\"宋体\" x:CharSet=\"134\" ss:Size=\"10\"/>");
                sw2.WriteLine("<Interior/>");
                sw2.WriteLine("<NumberFormat/>");
                sw2.WriteLine("<Protection/>");
                sw2.WriteLine("</Style>");
                sw2.WriteLine("<Style ss:ID=\"sExportCell\" ss:Name=\"常规\">");
                sw2.WriteLine("<Alignment ss:Vertical=\"Center\"/>");
                sw2.WriteLine("<Borders>");
                sw2.WriteLine("<Border ss:Position=\"Bottom\" ss:LineStyle=\"Continuous\" ss:Weight=\"1\"/>");
                sw2.WriteLine("<Border ss:Position=\"Left\" ss:LineStyle=\"Continuous\" ss:Weight=\"1\"/>");
                sw2.WriteLine("<Border ss:Position=\"Right\" ss:LineStyle=\"Continuous\" ss:Weight=\"1\"/>");
                sw2.WriteLine("<Border ss:Position=\"Top\" ss:LineStyle=\"Continuous\" ss:Weight=\"1\"/>");
                sw2.WriteLine("</Borders>");
                sw2.WriteLine("<Font ss:FontName=\"宋体\" x:CharSet=\"134\" ss:Size=\"10\" ss:Color=\"#000000\"/>");
                sw2.WriteLine("<Interior/>");
                // The four format sections cover positive, negative, zero (shown as "-") and text,
                // and the quotes are written as &quot; because the format sits inside an XML
                // attribute.
                sw2.WriteLine("<NumberFormat ss:Format=\"_ * #,##0.00_ ;_ * \\-#,##0.00_ ;_ * &quot;-&quot;??_ ;_ @_ \"/>");
                sw2.WriteLine("<Protection/>");
                sw2.WriteLine("</Style>");
                sw2.WriteLine("<Style ss:ID=\"sTitle\" ss:Parent=\"sExportCell\">");
                sw2.WriteLine("<Alignment ss:Horizontal=\"Center\" ss:Vertical=\"Center\"/>");
                sw2.WriteLine("<Borders>");
                sw2.WriteLine("<Border ss:Position=\"Bottom\" ss:LineStyle=\"Continuous\" ss:Weight=\"1\"/>");
                sw2.WriteLine("<Border ss:Position=\"Left\" ss:LineStyle=\"Continuous\" ss:Weight=\"1\"/>");
                sw2.WriteLine("<Border ss:Position=\"Right\" ss:LineStyle=\"Continuous\" ss:Weight=\"1\"/>");
                sw2.WriteLine("<Border ss:Position=\"Top\" ss:LineStyle=\"Continuous\" ss:Weight=\"1\"/>");
                sw2.WriteLine("</Borders>");
                sw2.WriteLine("<Font ss:FontName=\"宋体\" x:CharSet=\"134\" ss:Size=\"12\" ss:Color=\"#000000\" ss:Bold=\"1\"/>");
                sw2.WriteLine("<Interior/>");
                sw2.WriteLine("</Style>");
                sw2.WriteLine("<Style ss:ID=\"sItemMerge\" ss:Parent=\"sExportCell\">");
                sw2.WriteLine("<Alignment ss:Horizontal=\"Center\" ss:Vertical=\"Center\" ss:WrapText=\"1\"/>");
                sw2.WriteLine("<Font ss:FontName=\"宋体\" x:CharSet=\"134\" ss:Color=\"#000000\" ss:Bold=\"1\"/>");
                sw2.WriteLine("<Interior/>");
                sw2.WriteLine("</Style>");
                sw2.WriteLine("<Style ss:ID=\"sFirstLevel\" ss:Parent=\"sExportCell\">");
                // VerticalText stacks the first-level item name down the tall merged cell.
                sw2.WriteLine("<Alignment ss:Horizontal=\"Center\" ss:Vertical=\"Center\" ss:VerticalText=\"1\" ss:WrapText=\"1\"/>");
                sw2.WriteLine("<Interior/>");
                sw2.WriteLine("</Style>");
                sw2.WriteLine("<Style ss:ID=\"sText\" ss:Parent=\"sExportCell\">");
                sw2.WriteLine("<Alignment ss:Horizontal=\"Left\" ss:Vertical=\"Center\" ss:WrapText=\"1\"/>");
                sw2.WriteLine("<Interior/>");
                sw2.WriteLine("</Style>");
                sw2.WriteLine("<Style ss:ID=\"sNumber\" ss:Parent=\"sExportCell\">");
                sw2.WriteLine("<Alignment ss:Horizontal=\"Right\" ss:Vertical=\"Center\"/>");
                sw2.WriteLine("<NumberFormat ss:Format=\"_ * #,##0.00_ ;_ * \\-#,##0.00_ ;_ * &quot;-&quot;??_ ;_ @_ \"/>");
                sw2.WriteLine("</Style>");
                sw2.WriteLine("</Styles>");
                // The company name is escaped because it is placed inside an XML attribute.
                sw2.WriteLine("<Worksheet ss:Name=\"" + System.Security.SecurityElement.Escape(cCompany) + "\">");
                // The declared column and row counts bound the table Excel reads, so they have to
                // cover every row and cell written below.
                sw2.WriteLine("<Table ss:ExpandedColumnCount=\"" + nmaxCols
                          + "\" ss:ExpandedRowCount=\"" + nmaxRows + "\" x:FullColumns=\"1\"");
                sw2.WriteLine(" x:FullRows=\"1\" ss:DefaultColumnWidth=\"60\" ss:DefaultRowHeight=\"24\">");
                if (iType == 0 || iType == 1)
                {
                    // Fixed widths for the two item columns, then one element for the rest, where
                    // Span counts the extra columns, so nmaxCols 8 gives Span 5 covering columns 3
                    // to 8.
                    sw2.WriteLine("<Column ss:AutoFitWidth=\"0\" ss:Width=\"40\" />");
                    sw2.WriteLine("<Column ss:AutoFitWidth=\"0\" ss:Width=\"160\" />");
                    sw2.WriteLine("<Column ss:AutoFitWidth=\"1\" ss:Width=\"120\" ss:Span=\"" + (nmaxCols - 3).ToString() + "\"/>");

                    // For the adjustment report, column 8's caption is replaced by column 5's on
                    // the shared DataTable, so the change persists after the export.
                    if(iType == 1)
                        dt.Columns[8].Caption = dt.Columns[5].Caption;
                    //表头
                    sw2.WriteLine("<Row ss:AutoFitHeight=\"0\" ss:Height=\"24\">");
                    // The "项目" title spans the two item columns, and indices 0 to 2 get no header
                    // cell of their own.
                    sw2.WriteLine("<Cell ss:MergeAcross=\"1\" ss:StyleID=\"sTitle\"><Data ss:Type=\"String\">项目</Data></Cell>");
                    int j;
                    foreach (int i in lstColIndex)
                    {
                        j = i;
                        if (j > 2)
                        {
                            sw2.WriteLine("<Cell ss:StyleID=\"sTitle\"><Data ss:Type=\"String\">" + System.Security.SecurityElement.Escape(dt.Columns[j].Caption) + "</Data></Cell>");
                        }
                    }
                    sw2.WriteLine("</Row>");

                    //数据
                    DataRow topR = null;
                    // ToTable with distinct true yields one row per ItemCode1 in DefaultView
                    // order, and each one becomes a group of report rows.
                    DataView dv = pdt.DefaultView;
                    DataTable dt1 = dv.ToTable(true, new string[] { "ItemCode1" });
                    foreach (DataRow dr1 in dt1.Select(""))
                    {
                        topR = dr1;
                        DataRow dr = null;
                        // Gathers every row of the group from the full table, ignoring any filter
                        // on the view.
                        DataRow[] drs = pdt.Select("[ItemCode1]='" + topR["ItemCode1"].ToString() + "'");
                        for (int i = 0; i < drs.Length; i++)
                        {
                            dr = drs[i];
                            sw2.WriteLine("<Row>");
                            // A one-row group merges its first-level name across both item
                            // columns.
                            if ((drs.Length - 1) == 0)
                            {
                                sw2.WriteLine("<Cell ss:MergeAcross=\"1\" ss:StyleID=\"sItemMerge\"><Data ss:Type=\"String\">" + System.Security.SecurityElement.Escape(dr["一级项目"].ToString()) + "</Data></Cell>");
                            }
                            else
                            {
                                if (i == 0)
                                {
                                    // The first row of a larger group merges the first-level cell
                                    // down over the rest, so a group of 3 rows gives MergeDown=2.
                                    sw2.WriteLine("<Cell ss:MergeDown=\"" + (drs.Length - 1) + "\" ss:StyleID=\"sFirstLevel\"><Data ss:Type=\"String\">" + System.Security.SecurityElement.Escape(dr["一级项目"].ToString()) + "</Data></Cell>");
                                    sw2.WriteLine("<Cell ss:StyleID=\"sText\"><Data ss:Type=\"String\">" + System.Security.SecurityElement.Escape(dr["项目"].ToString()) + "</Data></Cell>");
                                }
                                else
                                {
                                    // Later rows of the group start at column 2 because column 1
                                    // is covered by the merge.
                                    sw2.WriteLine("<Cell ss:Index=\"2\" ss:StyleID=\"sText\"><Data ss:Type=\"String\">" + System.Security.SecurityElement.Escape(dr["项目"].ToString()) + "</Data></Cell>");
                                }
                            }


                            DataRow dr2 = null;
                            // Values come from the first row with the same ItemCode2, and when
                            // none exists the row keeps only its item cells.
                            DataRow[] drs2 = dt.Select("[ItemCode2]='" + dr["ItemCode2"].ToString() + "'");
                            if (drs2.Length > 0)
                            {
                                dr2 = drs2[0];

                                foreach (int k in lstColIndex)
                                {
                                    j = k;
                                    if (j > 2)
                                    {
                                        string colVal = dr2[j].ToString();
                                        // Columns captioned "备注" are written as text, not parsed
                                        // as numbers.
                                        if (dt.Columns[j].Caption == "备注")
                                        {
                                            sw2.WriteLine("<Cell ss:StyleID=\"sText\"><Data ss:Type=\"String\">" + System.Security.SecurityElement.Escape(colVal) + "</Data></Cell>");
                                        }
                                        else if (colVal.Contains("%"))
                                        {
                                            // Percent text is stored as a fraction, so "12.5%"
                                            // becomes 0.125.
                                            sw2.WriteLine("<Cell ss:StyleID=\"sNumber\"><Data ss:Type=\"Number\">" + Common.ParseStringToDecimal(colVal.Replace("%", "")) / 100 + "</Data></Cell>");
                                        }
                                        else
                                        {
                                            // Every other value goes through
                                            // Common.ParseStringToDecimal and is written as a
                                            // Number cell.
                                            sw2.WriteLine("<Cell ss:StyleID=\"sNumber\"><Data ss:Type=\"Number\">" + Common.ParseStringToDecimal(colVal) + "</Data></Cell>");
                                        }
                                    }
                                }
                            }
                            sw2.WriteLine("</Row>");
                        }
                    }

                    // A final 100-point row merges across all nmaxCols columns to hold the memo
                    // already escaped by the caller.
                    sw2.WriteLine("<Row ss:AutoFitHeight=\"0\" ss:Height=\"100\">");
                    sw2.WriteLine("<Cell ss:MergeAcross=\"" + (nmaxCols - 1).ToString() + "\" ss:StyleID=\"sText\"><Data ss:Type=\"String\">" + cMemo + "</Data></Cell>");
                    sw2.WriteLine("</Row>");
                }

                sw2.WriteLine("</Table>");

                // Fixed page-setup, print and pane settings for the sheet.
                sw2.WriteLine("<WorksheetOptions xmlns=\"urn:schemas-microsoft-com:office:excel\">");
                sw2.WriteLine("<PageSetup>");
                sw2.WriteLine("<Header x:Margin=\"0.3\"/>");
                sw2.WriteLine("<Footer x:Margin=\"0.3\"/>");
                sw2.WriteLine("<PageMargins x:Bottom=\"0.75\" x:Left=\"0.7\" x:Right=\"0.7\" x:Top=\"0.75\"/>");
                sw2.WriteLine("</PageSetup>");
                sw2.WriteLine("<Unsynced/>");
                sw2.WriteLine("<Print>");
                sw2.WriteLine("<ValidPrinterInfo/>");
                sw2.WriteLine("<PaperSizeIndex>9</PaperSizeIndex>");
                sw2.WriteLine("<HorizontalResolution>600</HorizontalResolution>");
                sw2.WriteLine("<VerticalResolution>600</VerticalResolution>");
                sw2.WriteLine("</Print>");
                sw2.WriteLine("<Selected/>");
                sw2.WriteLine("<TopRowVisible>0</TopRowVisible>");
                sw2.WriteLine("<Panes>");
                sw2.WriteLine("<Pane>");
                sw2.WriteLine("<Number>3</Number>");
                sw2.WriteLine("<ActiveRow>85</ActiveRow>");
                sw2.WriteLine("<ActiveCol>1</ActiveCol>");
                sw2.WriteLine("</Pane>");
                sw2.WriteLine("</Panes>");
                sw2.WriteLine("<ProtectObjects>False</ProtectObjects>");
                sw2.WriteLine("<ProtectScenarios>False</ProtectScenarios>");
                sw2.WriteLine("</WorksheetOptions>");
                sw2.WriteLine("</Worksheet>");
                sw2.WriteLine("</Workbook>");
                // Closing flushes the writer so the file is complete before Excel reads it.
                sw2.Close();

                //读取生成的xml文件，使用Excel对象显示
                m_objExcel = new Microsoft.Office.Interop.Excel.Application();
                // Passing the path to Workbooks.Add uses the file as a template, so the new
                // workbook is separate from the temporary file.
                m_objWorkBook = m_objExcel.Workbooks.Add(tmpFileName);

                m_objWorkSheet = (Excel.Worksheet)m_objWorkBook.ActiveSheet;
                // Excel stays hidden, since it is only used for conversion.
                m_objExcel.Visible = false;
                //先保存到指定目录
                if (System.IO.File.Exists(saveFileName))
                {
                    // An existing file at the target path is deleted first, so SaveAs writes a new
                    // file instead of overwriting one.
                    System.IO.File.Delete(saveFileName);
                }
                // SaveAs writes the loaded XML out as a workbook at the path the user chose.
                m_objWorkBook.SaveAs(saveFileName, Excel.XlFileFormat.xlWorkbookNormal,
                                Type.Missing, Type.Missing, Type.Missing, Type.Missing,
                                Excel.XlSaveAsAccessMode.xlNoChange,
                                Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing);
                msg = GetMsg("msg_FrmDRCollect_ExportSuccess");
                if (msg.ToLower() == "not found")
                    msg = "导出成功！";
                // The success message also shows the saved path.
                MessageBox.Show(msg + "\r\n" + saveFileName);
            }
            catch (System.Exception exp)
            {
                msg = GetMsg("msg_FrmDRCollect_ExportFail");
                if (msg.ToLower() == "not found")
                    msg = "导出失败！";
                // Any failure while writing, in Excel or while saving ends here, with the
                // exception message appended to the text.
                MessageBox.Show(msg + "\r\n" + exp.Message);
            }
            finally
            {
                //删除临时文件
                if (System.IO.File.Exists(tmpFileName))
                {
                    // The temporary XML is removed on every path, including cancel and failure.
                    System.IO.File.Delete(tmpFileName);
                }
                if (m_objWorkBook != null)
                {
                    // The workbook is closed before the application quits.
                    m_objWorkBook.Close(null, null, null);
                }
                if (m_objExcel != null)
                {
                    ((Microsoft.Office.Interop.Excel._Application)m_objExcel).Workbooks.Close();
                    // Quit is followed by releasing each COM wrapper so that no references keep
                    // the hidden Excel process alive.
                    m_objExcel.Quit();
                    /*
                        * 使用COM对象模型里的一个非托管COM（Common Object Model）客户端
                        * Marshal类是静态类，它包含了一些在与非托管类型交互时，十分有用的方法，这个类可以控制COM组件的生命周期
                        */
                    if (System.Runtime.InteropServices.Marshal.IsComObject(m_objExcel)) System.Runtime.InteropServices.Marshal.ReleaseComObject(m_objExcel);
                    // The workbook and sheet are released inside this block, which is reached
                    // whenever they exist, since both are created only after the application.
                    if (System.Runtime.InteropServices.Marshal.IsComObject(m_objWorkBook)) System.Runtime.InteropServices.Marshal.ReleaseComObject(m_objWorkBook);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(m_objWorkSheet)) System.Runtime.InteropServices.Marshal.ReleaseComObject(m_objWorkSheet);
                    m_objWorkSheet = null;
                    m_objWorkBook = null;
                    m_objExcel = null;
                    // Forced collections clean up any runtime wrappers that are still unreferenced
                    // after the explicit releases.
                    GC.Collect();
                    GC.Collect();
                }
            }
        }
    }
}

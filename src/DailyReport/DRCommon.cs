/*
 * Exports the selected daily report rows of one profit center to five CSV files and writes upload
 * log rows to the database. SaveDRFile_CSV reads the chosen report rows from
 * COST_DailyReport_Value and passes the same date table to five writers in turn: main report
 * values, personnel, electricity fees, materials and an upload log. Each writer creates its own
 * file in the target folder. The main and material writers run stored procedures again for each
 * date and recompute values in memory. ComputeFormula substitutes item values into formula text
 * and evaluates it through the JScript engine, and ComputeSum adds group rows into total rows. All
 * methods share the sql field as a scratch query buffer and m_Rate as the exchange rate read for
 * the date being written.
 */
using System;
using System.Text;
using System.Data;
using System.IO;
using System.Data.SqlClient;
using System.Windows.Forms;
using YCH;
using YCH.DataBase;
using Microsoft.JScript.Vsa;
using Microsoft.JScript;
using YCH.Windows.Forms.C1flexGrid;
using YCH.GridCommon;

namespace DailyReport.DailyReport
{
    /// <summary>
    /// Instances keep nothing between exports except the two fields below, and each method
    /// overwrites them before reading them.
    /// </summary>
    class DRCommon
    {
        /// <summary>
        /// Every query assigns this just before running it, so no method relies on text left here
        /// by another.
        /// </summary>
        string sql = "";

        decimal m_Rate = 1;//公司间汇率


        #region 保存-每日报告参数文件CSV
        /// <summary>
        /// 保存-每日报告参数文件CSV
        /// </summary>
        /// <param name="cDRTVIDs">参数跳转ID(传入报表的DRTVID)</param>
        /// <param name="iType">类型 0:结余类 1：计划类</param>
        /// <param name="cPath">存储目录</param>
        public void SaveDRFile_CSV(string cDRTVIDs,int iType, string cProfit,string cPath)
        {
            // The dialog is never shown. It only carries each output path in FileName to the
            // writers, which read it once to open their file.
            SaveFileDialog myDialog = new SaveFileDialog();
            myDialog.AddExtension = true;   //在文件名中自动添加扩展名
            myDialog.CheckPathExists = true;//若路径不存在则提示
            myDialog.DefaultExt = ".csv";   //最新版本导出，始终为csv结尾
            myDialog.Filter = "Excel文件(*.csv)|*.csv";

            //保存每日经济活动参数CSV
            sql = "select DailyDate,dCancelUploadDate,getdate() dUploadDate from dbo.COST_DailyReport_Value " +
                  "where ID in(select [substring] from dbo.YCH_fn_Split('" + SqlText(cDRTVIDs) + @"',',')) order by DailyDate";
            // Quotes in the ID list are doubled before the database function splits it on commas,
            // so an input of 12,15 selects two rows. dUploadDate is the server's current time and
            // is the same on every row. Rows come back in date order, which sets the order of data
            // lines in every output file.
            System.Data.DataTable dtDailyDate = Common.Data.GetDataTable(sql);
            // When no row matches, no file is created or overwritten, the log included.
            if (dtDailyDate == null || dtDailyDate.Rows.Count < 1) return;

            #region 报表信息保存

            //报表信息保存
            myDialog.FileName = cPath + @"\" + cProfit + ".csv";
            // Each writer opens its path with FileMode.Create, so an older file of the same name
            // is replaced. The five names differ only in the suffix after the profit center code:
            // cPath out and cProfit P01 give out\P01.csv, out\P01.renyuan.csv and so on.
            SaveCSV_DailyReport(dtDailyDate, myDialog, iType, cProfit);

            #endregion

            #region 人员信息保存

            //人员信息保存
            myDialog.FileName = cPath + @"\" + cProfit + ".renyuan.csv";
            SaveCSV_Artificial(dtDailyDate, myDialog, cProfit);
            #endregion

            #region 电费信息保存

            //电费信息保存
            myDialog.FileName = cPath + @"\" + cProfit + ".dianfei.csv";
            SaveCSV_ElectricFee(dtDailyDate, myDialog, cProfit);
            #endregion

            #region 材料信息保存

            //材料信息保存
            myDialog.FileName = cPath + @"\" + cProfit + ".cailiao.csv";
            SaveCSV_Mate(dtDailyDate, myDialog, cProfit);
            #endregion 

            #region 报表日志信息保存

            //报表日志信息保存
            myDialog.FileName = cPath + @"\" + cProfit + ".log.csv";
            // The log is written last, but its upload stamp is the server time taken by the query
            // above, not the time the files were finished.
            SaveCSV_Log(dtDailyDate, myDialog, cProfit);

            #endregion 

        }
        #endregion

        /// <summary>
        /// Doubles each single quote so the value can sit inside a quoted SQL literal; a'b becomes
        /// a''b, and null becomes an empty string.
        /// </summary>
        private static string SqlText(string value)
        {
            return value == null ? "" : value.Replace("'", "''");
        }


        #region 保存报表日志信息
        /// <summary>
        /// 保存报表日志信息
        /// </summary>
        /// <param name="dtDailyDate"></param>
        /// <param name="myDialog"></param>
        private void SaveCSV_Log(DataTable dtDailyDate, SaveFileDialog myDialog,string cProfit)
        {
            string strFileName = myDialog.FileName;
            // FileMode.Create truncates an existing file, and Encoding.UTF8 writes a byte order
            // mark at the start.
            FileStream fs = new FileStream(strFileName, FileMode.Create, FileAccess.Write);
            StreamWriter sw = new StreamWriter(fs, System.Text.Encoding.UTF8);




            for (int i = 0; i < dtDailyDate.Rows.Count; i++)
            {

                // The name for department code 001 is queried once per date row and is written
                // unchanged on every line.
                sql = "select cDeptName from sb_Department where cDeptCode='001'";
              string cDeptName=   Common.Data.GetOneResult(sql);

                // The header goes out only before the first data line. Like every data line, it
                // ends with a comma before the line break, so readers see one extra empty field.
                if (i == 0)
                {
                    //标题
                    sw.Write("利润中心");
                    sw.Write(",");

                    sw.Write("公司名称");
                    sw.Write(",");

                    sw.Write("报表日期");
                    sw.Write(",");

                    sw.Write("取消上报日期");
                    sw.Write(",");

              
                    sw.Write("取消上报时间");
                    sw.Write(",");

                    sw.Write("最后上报日期");
                    sw.Write(",");


                    sw.Write("最后上报时间");
                    sw.Write(",");

                    sw.WriteLine("");
                }

                sw.Write(cProfit);
                sw.Write(",");

                sw.Write(cDeptName);
                sw.Write(",");

                // An empty date becomes an empty field. Any other date is parsed back from its
                // string form and written as yyyyMMdd. For the two upload stamps, the time is also
                // written as HHmmss, so 14:07:09 becomes 140709.
                sw.Write(Converter.ParseToString(dtDailyDate.Rows[i]["DailyDate"]) == "" ? "" : DateTime.Parse(dtDailyDate.Rows[i]["DailyDate"].ToString()).ToString("yyyyMMdd"));
                sw.Write(",");

                sw.Write(Converter.ParseToString(dtDailyDate.Rows[i]["dCancelUploadDate"]) == "" ? "" : DateTime.Parse(dtDailyDate.Rows[i]["dCancelUploadDate"].ToString()).ToString("yyyyMMdd"));
                sw.Write(",");

              
                sw.Write(Converter.ParseToString(dtDailyDate.Rows[i]["dCancelUploadDate"]) == "" ? "" : DateTime.Parse(dtDailyDate.Rows[i]["dCancelUploadDate"].ToString()).ToString("HHmmss"));
                sw.Write(",");

                sw.Write(Converter.ParseToString(dtDailyDate.Rows[i]["dUploadDate"]) == "" ? "" : DateTime.Parse(dtDailyDate.Rows[i]["dUploadDate"].ToString()).ToString("yyyyMMdd"));
                sw.Write(",");

                string cDay1 = Converter.ParseToString(dtDailyDate.Rows[i]["dUploadDate"]) == "" ? "" : DateTime.Parse(dtDailyDate.Rows[i]["dUploadDate"].ToString()).ToString("HHmmss");

              
                sw.Write(cDay1);
                sw.Write(",");

                sw.WriteLine("");

            }


            // Close also closes the FileStream underneath and releases the file.
            sw.Flush();
            sw.Close();



        }
        #endregion 


        #region 保存报表信息
        /// <summary>
        /// 保存报表信息
        /// </summary>
        /// <param name="dtDailyDate"></param>
        /// <param name="myDialog"></param>
        private void SaveCSV_DailyReport(DataTable dtDailyDate, SaveFileDialog myDialog, int iType, string cProfit)
        {
            DataTable dt = null;
            string strFileName = myDialog.FileName;
            FileStream fs = new FileStream(strFileName, FileMode.Create, FileAccess.Write);
            StreamWriter sw = new StreamWriter(fs, System.Text.Encoding.UTF8);



            // Each report date gives one base line. A date that ends a month and also has a month
            // balance row adds lines A and B.
            for (int i = 0; i < dtDailyDate.Rows.Count; i++)
            {
                // The otherMonth flag below is true only on the last day of a month, because
                // adding one day then lands in another month.
                DateTime dtDate = DateTime.Parse(dtDailyDate.Rows[i]["DailyDate"].ToString());

                //月份不同
                bool otherMonth = dtDate.Month != dtDate.AddDays(1).Month;


                #region 查询上报数据并格式化
                // The rate comes from the date's iType 0 row. The procedure returns one row per
                // report item, and the values are read by column index 3 to 6.
                sql = "select iExchangeRate from COST_DailyReport_Value where iType=0 and DailyDate='" + dtDate.ToString("yyyy-MM-dd") + "'";
                m_Rate = System.Convert.ToDecimal(Tools.GetNum(Common.Data.GetOneResult(sql)));
                sql = "EXEC dbo.HD_sp_DailyReport_DRSearch @p_Date='" + dtDate.ToString("yyyy-MM-dd") + "',@p_Type=" + iType + ",@p_CollectType=5 ,@p_Language='zh-CN',@p_Rate=" + m_Rate;
                dt = Common.Data.GetDataTable(sql);

                //格式化数值
                for (int MM = 3; MM <= 6; MM++)
                {
                    // Columns 3 to 6 are rounded to each row's iDecimalDigit2 by formatting to
                    // text and parsing back, so ComputeFormula works with rounded values.
                    for (int NN = 0; NN < dt.Rows.Count; NN++)
                    {
                        int iDecimalDigit = Converter.ParseToInt32(dt.Rows[NN]["iDecimalDigit2"]);
                        dt.Rows[NN][MM] = Common.ParseStringToDecimal(Common.ParseDecimalToString(Converter.ParseToDecimal(dt.Rows[NN][MM]), iDecimalDigit)); ;
                    }
                }


                #endregion

                //标题
                if (i == 0)
                {
                    // Writes two header lines, one with item names and one with item codes, each
                    // with one column per dt row. The header comes from the first date's result,
                    // so lines for later dates line up only if each date returns the same items in
                    // the same order.
                    sw.Write("利润中心");
                    sw.Write(",");

                    sw.Write("项目");
                    sw.Write(",");
                    sw.Write("标识，标记");
                    sw.Write(",");

                    for (int j = 0; j < dt.Rows.Count; j++)
                    {
                        sw.Write(dt.Rows[j]["一级项目"]);
                        sw.Write(",");
                    }
                    sw.WriteLine("");


                    sw.Write("利润中心");
                    sw.Write(",");

                    sw.Write("项目");
                    sw.Write(",");
                    sw.Write("标识，标记");
                    sw.Write(",");

                    for (int j = 0; j < dt.Rows.Count; j++)
                    {
                        sw.Write(dt.Rows[j]["ItemCode2"]);
                        sw.Write(",");
                    }

                    sw.WriteLine("");
                }
                // A data line holds the profit center, the date, an empty flag field, then one
                // value per item in dt row order.
                sw.Write(cProfit);
                sw.Write(",");

                sw.Write(dtDate.ToString("yyyyMMdd"));
                sw.Write(",");
                sw.Write("");
                sw.Write(",");

                //日结余不计算
                int iDays = 1;
                // With iDays at 1, ComputeFormula does not divide any formula. Column 3 is
                // recomputed first from the values already in the table.
                DataTable dtKJWH = new DataTable();
                ComputeFormula(3, 0, -1, iDays, dt, "FormulaValue");

                // The period function receives the date text in DateTime's default ToString form
                // and flag 0, and the first column of its first row is the period start. iDays
                // counts both ends: a start on day 26 of a 31-day month and a date on day 5 of the
                // next month give 10 + 1 = 11. With no row returned, iDays stays 1.
                sql = @"select beginDate,endDate from dbo.HD_fn_DailyReport_GetKJQJ('" + dtDate + @"',0)";
                dtKJWH = Common.Data.GetDataTable(sql);
                if (dtKJWH.Rows.Count != 0)
                {
                    DateTime beginDate = System.Convert.ToDateTime(dtKJWH.Rows[0][0].ToString());
                    DateTime endtDate = dtDate;
                    TimeSpan Days = endtDate - beginDate;
                    iDays = Days.Days + 1;

                }

                // Column 4 is computed with the period length, so rows flagged cFree3 = 1 become
                // an average over the period so far. Column 4 also triggers the D152 to D155 and
                // D194 rewrites inside ComputeFormula.
                ComputeFormula(4, 0, -1, iDays, dt, "FormulaValue");



                //保存调整后的值
                for (int NN = 0; NN < dt.Rows.Count; NN++)
                {
                    // Five item codes take their value from the yearly adjusted column and all
                    // other items from the adjusted column. Values are written without quoting, as
                    // the cell's ToString text.
                    if (dt.Rows[NN]["ItemCode2"].ToString() == "D191" || dt.Rows[NN]["ItemCode2"].ToString() == "D192" || dt.Rows[NN]["ItemCode2"].ToString() == "D194" || dt.Rows[NN]["ItemCode2"].ToString() == "D195" || dt.Rows[NN]["ItemCode2"].ToString() == "D212")
                    {
                        sw.Write(dt.Rows[NN]["年调整后"].ToString());
                    }
                    else sw.Write(dt.Rows[NN]["调整后"].ToString());
                    sw.Write(",");
                }
                sw.WriteLine("");




                //月结余不计算，但显示结余月调整前数据
                if (otherMonth)
                {
                    //会计月结余是否存在
                    sql = "select 1 from dbo.COST_DailyReport_Value where iType=1 and  DailyDate='" + dtDate + "'";
                    // Lines A and B are written only when the query for an iType 1 row on this
                    // date returns the text 1.
                    if ("1" == Common.Data.GetOneResult(sql))
                    {
                        #region 取消月结余计算
               

                         //保存潜在保存的调整后的值(结余月调整前，A)
                        sw.Write(cProfit);
                        sw.Write(",");

                        sw.Write(dtDate.ToString("yyyyMMdd"));
                        sw.Write(",");
                        sw.Write("A");
                        sw.Write(",");

                        // Column 5 is computed with the iDays left from the period-0 lookup above.
                        // iDays is then recalculated from period type 1 before column 6 is
                        // computed. The D152 to D155 and D194 rewrites apply to column 5 but not
                        // to column 6.
                        ComputeFormula(5, 0, -1, iDays, dt, "FormulaValue");
                        sql = @"select beginDate,endDate from dbo.HD_fn_DailyReport_GetKJQJ('" + dtDate + @"',1)";
                        dtKJWH = Common.Data.GetDataTable(sql);
                        if (dtKJWH.Rows.Count != 0)
                        {
                            DateTime beginDate = System.Convert.ToDateTime(dtKJWH.Rows[0][0].ToString());
                            DateTime endtDate = dtDate;
                            TimeSpan Days = endtDate - beginDate;
                            iDays = Days.Days + 1;

                        }
                        ComputeFormula(6, 0, -1, iDays, dt, "FormulaValue");




                        //保存调整后的值(结余月调整前，A)
                        for (int NN = 0; NN < dt.Rows.Count; NN++)
                        {
                            // Line A uses the yearly pre-adjustment column for the same five codes
                            // and the monthly pre-adjustment column for the rest. Line B below
                            // uses the yearly pre-adjustment column for every item.
                            if (dt.Rows[NN]["ItemCode2"].ToString() == "D191" || dt.Rows[NN]["ItemCode2"].ToString() == "D192" || dt.Rows[NN]["ItemCode2"].ToString() == "D194" || dt.Rows[NN]["ItemCode2"].ToString() == "D195" || dt.Rows[NN]["ItemCode2"].ToString() == "D212")
                            {
                                sw.Write(dt.Rows[NN]["年调整前"].ToString());
                            }
                            else sw.Write(dt.Rows[NN]["月调整前"].ToString());
                            sw.Write(",");
                        }
                        sw.WriteLine("");


                        //保存潜在保存的调整后的值(结余月调整后，B)
                        sw.Write(cProfit);
                        sw.Write(",");

                        sw.Write(dtDate.ToString("yyyyMMdd"));
                        sw.Write(",");
                        sw.Write("B");
                        sw.Write(",");

                        for (int NN = 0; NN < dt.Rows.Count; NN++)
                        {
                            sw.Write(dt.Rows[NN]["年调整前"].ToString());
                            sw.Write(",");
                        }
                        sw.WriteLine("");

                        #endregion
                    }
                }

            }
 

            // Flushing before Close is harmless, because Close flushes too and then closes the
            // file stream.
            sw.Flush();
            sw.Close();



        }

        #endregion

        #region 保存人员信息
        /// <summary>
        /// 保存人员信息
        /// </summary>
        /// <param name="dtDailyDate"></param>
        /// <param name="myDialog"></param>
        private void SaveCSV_Artificial(DataTable dtDailyDate, SaveFileDialog myDialog, string cProfit)
        {
            DataTable dt = null;
            string strFileName = myDialog.FileName;
            FileStream fs = new FileStream(strFileName, FileMode.Create, FileAccess.Write);
            StreamWriter sw = new StreamWriter(fs, System.Text.Encoding.UTF8);




            // Makes one procedure call per date, and each result row becomes a line starting with
            // the date and profit center. The header reuses the column names of the first date's
            // result.
            for (int i = 0; i < dtDailyDate.Rows.Count; i++)
            {
                DateTime dtDate = DateTime.Parse(dtDailyDate.Rows[i]["DailyDate"].ToString());

                sql = "EXEC dbo.HD_sp_DailyReport_GetScheduleArtificial @p_theDate='" + dtDate.ToString("yyyy-MM-dd") + "',@p_iType=5";
                dt = Common.Data.GetDataTable(sql);

                //标题
                if (i == 0)
                {
                    sw.Write("过账日期");
                    sw.Write(",");

                    sw.Write("利润中心");
                    sw.Write(",");

                    for (int j = 0; j < dt.Columns.Count; j++)
                    {
                        sw.Write(dt.Columns[j].ColumnName);
                        sw.Write(",");
                    }
                    sw.WriteLine("");
                }


                //相同数据
                for (int k = 0; k < dt.Rows.Count; k++)
                {
                    sw.Write(dtDate.ToString("yyyyMMdd"));
                    sw.Write(",");

                    sw.Write(cProfit);
                    sw.Write(",");

                    for (int j = 0; j < dt.Columns.Count; j++)
                    {
                        // Each field is written as a tab followed by the cell text, so the tab
                        // becomes part of the field's text when the file is read back.
                        sw.Write(('\t').ToString() + dt.Rows[k][j].ToString());
                        sw.Write(",");
                    }
                    sw.WriteLine("");
                }
            }



            sw.Flush();
            sw.Close();



        }

        #endregion


        #region 保存电费信息
        /// <summary>
        /// 保存电费信息
        /// </summary>
        /// <param name="dtDailyDate"></param>
        /// <param name="myDialog"></param>
        private void SaveCSV_ElectricFee(DataTable dtDailyDate, SaveFileDialog myDialog, string cProfit)
        {
            DataTable dt = null;
            string strFileName = myDialog.FileName;
            FileStream fs = new FileStream(strFileName, FileMode.Create, FileAccess.Write);
            StreamWriter sw = new StreamWriter(fs, System.Text.Encoding.UTF8);




            for (int i = 0; i < dtDailyDate.Rows.Count; i++)
            {
                DateTime dtDate = DateTime.Parse(dtDailyDate.Rows[i]["DailyDate"].ToString());

                // Uses the same layout as the personnel file, but this procedure also receives the
                // date's rate and the language.
                sql = "select iExchangeRate from COST_DailyReport_Value where iType=0 and DailyDate='" + dtDate.ToString("yyyy-MM-dd") + "'";
                m_Rate = System.Convert.ToDecimal(Tools.GetNum(Common.Data.GetOneResult(sql)));
                sql = "EXEC dbo.HD_sp_DailyReport_GetScheduleElectricityFees @p_theDate='" + dtDate.ToString("yyyy-MM-dd") + "',@p_iType=5,@p_Language='zh-CN',@p_Rate=" + m_Rate;
                dt = Common.Data.GetDataTable(sql);

                //标题
                if (i == 0)
                {
                    sw.Write("过账日期");
                    sw.Write(",");

                    sw.Write("利润中心");
                    sw.Write(",");

                    for (int j = 0; j < dt.Columns.Count; j++)
                    {
                        sw.Write(dt.Columns[j].ColumnName);
                        sw.Write(",");
                    }
                    sw.WriteLine("");
                }


                //相同数据
                for (int k = 0; k < dt.Rows.Count; k++)
                {
                    sw.Write(dtDate.ToString("yyyyMMdd"));
                    sw.Write(",");

                    sw.Write(cProfit);
                    sw.Write(",");

                    for (int j = 0; j < dt.Columns.Count; j++)
                    {
                        sw.Write(('\t').ToString() + dt.Rows[k][j].ToString());
                        sw.Write(",");
                    }
                    sw.WriteLine("");
                }
            }

            sw.Flush();
            sw.Close();



        }

        #endregion

        #region 保存物料信息
        /// <summary>
        /// 保存物料信息
        /// </summary>
        /// <param name="dtDailyDate"></param>
        /// <param name="myDialog"></param>
        private void SaveCSV_Mate(DataTable dtDailyDate, SaveFileDialog myDialog, string cProfit)
        {
            DataTable dt = null;
            string strFileName = myDialog.FileName;
            FileStream fs = new FileStream(strFileName, FileMode.Create, FileAccess.Write);
            StreamWriter sw = new StreamWriter(fs, System.Text.Encoding.UTF8);




            for (int i = 0; i < dtDailyDate.Rows.Count; i++)
            {
                DateTime dtDate = DateTime.Parse(dtDailyDate.Rows[i]["DailyDate"].ToString());

                sql = "select iExchangeRate from COST_DailyReport_Value where iType=0 and DailyDate='" + dtDate.ToString("yyyy-MM-dd") + "'";
                m_Rate = System.Convert.ToDecimal(Tools.GetNum(Common.Data.GetOneResult(sql)));

                sql = "EXEC dbo.HD_sp_DailyReport_GetScheduleMaterial @p_theDate='" + dtDate.ToString("yyyy-MM-dd") + "',@p_iType=5,@p_Language='zh-CN',@p_Rate=" + m_Rate;
                dt = Common.Data.GetDataTable(sql);

                // ComputeSum refills the total rows of column 2 before anything is written, so the
                // file carries subtotals rebuilt from the item rows.
                ComputeSum(2, dt);

                //标题
                if (i == 0)
                {
                    sw.Write("过账日期");
                    sw.Write(",");

                    sw.Write("利润中心");
                    sw.Write(",");

                    // The last three result columns are never written. If the result has three
                    // columns or fewer, header and data lines carry only the date and profit
                    // center.
                    for (int j = 0; j < dt.Columns.Count - 3; j++)
                    {
                        sw.Write(dt.Columns[j].ColumnName);
                        sw.Write(",");
                    }
                    sw.WriteLine("");
                }


                //相同数据
                for (int k = 0; k < dt.Rows.Count; k++)
                {
                    sw.Write(dtDate.ToString("yyyyMMdd"));
                    sw.Write(",");

                    sw.Write(cProfit);
                    sw.Write(",");

                    for (int j = 0; j < dt.Columns.Count - 3; j++)
                    {
                        sw.Write(('\t').ToString() + dt.Rows[k][j].ToString());
                        sw.Write(",");
                    }
                    sw.WriteLine("");
                }
            }



            sw.Flush();
            sw.Close();



        }

        #endregion



        #region 保存DRError信息
        /// <summary>
        /// 保存DRError信息
        /// </summary>
        public void SaveDRUploadLog(Decimal DRTVID, int istatus, string cLog, string cZBVersion, string cModuleVersion,string cDBVersion,
            string cUploader,string cIP)
        {
            // Inserts one log row stamped with the server's time. Text values have their quotes
            // doubled, while DRTVID and istatus are inserted as bare numbers.
            sql = "insert into dbo.COST_DailyReport_UploadLog(DRTVID,istatus,dCreateDate,cLog,cZBVersion,cModuleVersion,cDBVersion,cIP,cUploader)";
            sql += "values(" + DRTVID + "," + istatus + ",getdate(),'"+SqlText(cLog)+"','"+SqlText(cZBVersion)+"','"+SqlText(cModuleVersion)+"','"+SqlText(cDBVersion)+"','"+SqlText(cIP)+"','"+SqlText(cUploader)+"')";

            Common.Data.ExecuteNonQuery(sql);

        }
        #endregion 



        #region 计算公式
        /// <summary>
        /// 计算公式
        /// </summary>
        /// <param name="iCol">当前列</param>
        /// <param name="iType">过账:0 存储;1 调整后</param>
        /// <param name="iNotRow">不用计算的行 日结余(-1)</param>
        /// <param name="dt">数据表</param>
        /// <param name="formular">表达式字段名</param>
        private void ComputeFormula(int iCol, int iType, int iNotRow, int iDays, DataTable dt, string formular)
        {
            #region 查询过账 or 调整
            //根据类型查询过账 or 调整
            for (int i = 0; i < dt.Rows.Count; i++)
            {


                // The first phase rebuilds every FormulaValue from scratch, from cFormula when
                // iType is 0 and from cUseFormula otherwise. Text from an earlier call therefore
                // never carries into this one.
                if (iType == 0)
                    dt.Rows[i]["FormulaValue"] = dt.Rows[i]["cFormula"].ToString();
                else
                    dt.Rows[i]["FormulaValue"] = dt.Rows[i]["cUseFormula"].ToString();


                string cCode = Converter.ParseToString(dt.Rows[i]["ItemCode2"].ToString());
                

                //取消月结余原材料=总的核算基数-在制品金额
                if ((iCol == 4 || iCol == 5)  &&(cCode == "D152" || cCode == "D153" || cCode == "D154" || cCode == "D155"))
                {
                    // For columns 4 and 5, items D152 to D155 have each ~D004~ token replaced by
                    // (~D004~-~D197~). For example, ~D004~*0.5 becomes (~D004~-~D197~)*0.5, so the
                    // formula works on D004 minus D197.
                    string  sNewItemCode = "~D004~";
                    string    sNewCMTItemCode = "(~D004~-~D197~)";
                    dt.Rows[i]["FormulaValue"] =  dt.Rows[i]["FormulaValue"].ToString().Replace(sNewItemCode, sNewCMTItemCode);

                }

                //取消月结余D197在制品金额=在制品合计
                if ((iCol == 4 || iCol == 5)  && cCode == "D194")
                {
                     // For columns 4 and 5, D194 gets no formula and keeps the value already in
                     // that column.
                     dt.Rows[i]["FormulaValue"] =  "";

                }


                //日结余取消计算
                if (i == iNotRow)
                {
                    // This rule and the next act only when iNotRow is zero or more, and every call
                    // in this class passes -1, so neither fires here. When active, they blank the
                    // row at index iNotRow and drop any formula that lacks the letter D.
                    dt.Rows[i]["FormulaValue"] = "";
                }

                //日结余
                if (iNotRow > -1)
                {
                    if (!dt.Rows[i]["FormulaValue"].ToString().Contains("D"))
                        dt.Rows[i]["FormulaValue"] = "";

                }

                //月日平均值
                if (iDays != 1)
                {
                    // Rows with cFree3 = 1 are averaged by wrapping the formula. With iDays 11,
                    // ~D001~+~D002~ becomes (~D001~+~D002~)/11, and with iDays 1 the formula is
                    // left alone.
                    if (dt.Rows[i]["cFree3"].ToString() == "1" && dt.Rows[i]["FormulaValue"].ToString() != "")
                    {
                        dt.Rows[i]["FormulaValue"] = "(" + dt.Rows[i]["FormulaValue"].ToString() + ")/" + iDays;
                    }
                }

            }
            #endregion

            #region 替换值
            // The second phase substitutes all values before any formula is evaluated. A formula
            // that names another formula item therefore gets that item's value as it stood in
            // column iCol on entry, not the value computed in this call.
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                //当前行数据
                string cCode = Converter.ParseToString(dt.Rows[i]["ItemCode2"].ToString());
                string DanWei = Converter.ParseToString(dt.Rows[i]["单位"].ToString());
                string replaceString = "";
                // Percent items hold values scaled by 100 and are substituted as fractions, so
                // 18.6 becomes 0.186. An empty cell is substituted as 0.
                if (DanWei == "%")
                    replaceString = (Converter.ParseToDouble(dt.Rows[i][iCol]) / 100).ToString();
                else
                    replaceString = dt.Rows[i][iCol].ToString();

                if (replaceString == "")
                    replaceString = "0";


                decimal decvalue = Common.ParseStringToDecimal(replaceString);


                //替换表达式中的变量
                for (int j = 0; j < dt.Rows.Count; j++)
                {
                    // Each value is wrapped in parentheses so negative numbers stay intact:
                    // ~D001~-~D002~ with 10 and -5 becomes (10)-(-5). A token whose code no row
                    // carries is left in the text unchanged.
                    string formularString = Converter.ParseToString(dt.Rows[j]["FormulaValue"].ToString());

                    if (formularString == "")
                        continue;
                    else
                        dt.Rows[j]["FormulaValue"] = formularString.Replace("~" + cCode + "~", "(" + decvalue.ToString() + ")");

                }
            }
            #endregion

            #region 执行表达式
            // The third phase evaluates each non-empty formula and writes the result back into
            // column iCol.
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                string Formulastr = Converter.ParseToString(dt.Rows[i]["FormulaValue"].ToString());
                int iDecimalDigit = Converter.ParseToInt32(dt.Rows[i]["iDecimalDigit2"]);
                string DanWei = Converter.ParseToString(dt.Rows[i]["单位"].ToString());
                // When iType is 0, rows with bModify2 = 1 are skipped and keep their value. Every
                // call in this class passes iType 0.
                int bModify = Converter.ParseToInt32(dt.Rows[i]["bModify2"].ToString());

                if (Formulastr == "")
                    continue;


                //修改状态，计算的时候不更新，仅更新确认后的保存及调整后的数据
                if (iType == 0 && bModify == 1) continue;

                // CalcByJs returns a decimal, and percent items are then scaled back up by 100.
                dt.Rows[i][iCol] = CalcByJs(Formulastr);

                //如果取的值%，调整后数值要放大100倍比如：计算后0.186要变成18.6
                if (DanWei == "%")
                    dt.Rows[i][iCol] = (Converter.ParseToDouble(dt.Rows[i][iCol]) * 100);

                // N formatting with the row's digit count rounds the value and may insert group
                // separators under the current culture. With digits above zero, trailing zeros and
                // the point are trimmed before parsing back, so 18.6 gives 18.60 then 18.6, and
                // 100 gives 100.00 then 100. With zero digits the formatted text is stored as is,
                // because trimming zeros from 100 would leave 1.
                dt.Rows[i][iCol] = string.Format("{0:N" + iDecimalDigit + "}", Converter.ParseToDecimal(dt.Rows[i][iCol]));


                if (iDecimalDigit > 0)
                {
                    dt.Rows[i][iCol] = Common.ParseStringToDecimal(dt.Rows[i][iCol].ToString().TrimEnd('0').TrimEnd('.')); ;
                }


            }
            #endregion


        }
        #endregion

        #region 执行表达式
        /// <summary>
        /// 执行表达式
        /// </summary>
        /// <param name="expression"></param>
        /// <returns></returns>
        public static decimal CalcByJs(string expression)
        {
            //新建一个VsaEngine，也就是运行环境
            VsaEngine engine = VsaEngine.CreateEngine();

            object result;
            try
            {
                // A new JScript engine is created for every call, so no variables carry over from
                // one evaluation to the next.
                result = Eval.JScriptEvaluate(expression, engine);
            }
            catch (Exception)
            {
                // Any exception during evaluation, such as a syntax error from malformed formula
                // text, makes the result 0. Division by zero does not throw in JScript; it yields
                // Infinity or NaN, and that text is what reaches ParseToDecimal.
                result = 0;
            }
            return Converter.ParseToDecimal(result.ToString());
        }
        #endregion

        #region 求和
        /// <summary>
        /// 求和
        /// </summary>
        /// <param name="iCol"></param>
        /// <param name="dt"></param>
        private void ComputeSum(int iCol, DataTable dt)
        {
            #region m003人工费用合计

            // value0 to value5 hold the six group totals that M031 adds up. Each is set only when
            // its total row is reached, so a group without a total row contributes 0.
            decimal value0 = 0;
            decimal value1 = 0;
            decimal value2 = 0;
            decimal value3 = 0;
            decimal value4 = 0;
            decimal value5 = 0;
            decimal tempValue5 = 0;


            decimal tempValue = 0;
            int idigit = 0;

            #region  人工费用合计

            // Rows coded M002 are summed until the M003 row, which gets the sum rounded to its own
            // iDecimalDigit, and the loop stops there. M002 rows after M003 are not counted. For
            // example, 100.25 and 50.5 give 150.75 in M003 at two digits.
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                if (dt.Rows[i]["cCode"].ToString() == "M002")
                {

                    tempValue += Common.ParseStringToDecimal(dt.Rows[i][iCol].ToString());

                }

                if (dt.Rows[i]["cCode"].ToString() == "M003")
                {
                    value0 = tempValue;
                    idigit = Common.ParseToInt32(dt.Rows[i]["iDecimalDigit"].ToString());
                    dt.Rows[i][iCol] = Common.ParseStringToDecimal(Common.ParseDecimalToString(value0, idigit));

                    break;
                }

            }
            #endregion

            // tempValue is reset before each group so no sum carries into the next group.
            tempValue = 0;


            #region 电费合计
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                // Electricity works the same way: M004 rows before the M005 row are summed into
                // M005.
                if (dt.Rows[i]["cCode"].ToString() == "M004")
                {
                    tempValue += Common.ParseStringToDecimal(dt.Rows[i][iCol].ToString());
                }

                if (dt.Rows[i]["cCode"].ToString() == "M005")
                {
                    value1 = tempValue;
                    idigit = Common.ParseToInt32(dt.Rows[i]["iDecimalDigit"].ToString());
                    dt.Rows[i][iCol] = Common.ParseStringToDecimal(Common.ParseDecimalToString(value1, idigit));

                    break;
                }

            }
            #endregion

            tempValue = 0;

            #region 折旧费
            // Depreciation has no subtotal row; the first M006 row's value is used as it is.
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                if (dt.Rows[i]["cCode"].ToString() == "M006")
                {
                    value2 = Common.ParseStringToDecimal(dt.Rows[i][iCol].ToString());
                    break;
                }
            }
            #endregion

            tempValue = 0;

            #region  物料消耗合计
            // From here groups are chosen by cCode2, with the total row excluded by its cCode.
            // Rows grouped under M007 sum into M014, M015 into M022, and M023 into M030.
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                //排除不需要计算的合计行
                if (dt.Rows[i]["cCode"].ToString() != "M014" && dt.Rows[i]["cCode2"].ToString() == "M007")
                {
                    tempValue += Common.ParseStringToDecimal(dt.Rows[i][iCol].ToString());
                }

                if (dt.Rows[i]["cCode"].ToString() == "M014")
                {
                    value3 = tempValue;
                    idigit = Common.ParseToInt32(dt.Rows[i]["iDecimalDigit"].ToString());
                    dt.Rows[i][iCol] = Common.ParseStringToDecimal(Common.ParseDecimalToString(value3, idigit));

                    break;
                }


            }

            #endregion

            tempValue = 0;


            #region  直接材料
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                //排除材料合计
                if (dt.Rows[i]["cCode"].ToString() != "M022" && dt.Rows[i]["cCode2"].ToString() == "M015")
                {
                    tempValue += Common.ParseStringToDecimal(dt.Rows[i][iCol].ToString());
                }



                if (dt.Rows[i]["cCode"].ToString() == "M022")
                {
                    value4 = tempValue;
                    idigit = Common.ParseToInt32(dt.Rows[i]["iDecimalDigit"].ToString());
                    dt.Rows[i][iCol] = Common.ParseStringToDecimal(Common.ParseDecimalToString(value4, idigit));

                    break;
                }

            }

            #endregion

            tempValue = 0;


            #region  管理费用合计
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                //排除不需要计算合计行
                if (dt.Rows[i]["cCode"].ToString() != "M030" && dt.Rows[i]["cCode2"].ToString() == "M023")
                {
                    tempValue += Common.ParseStringToDecimal(dt.Rows[i][iCol].ToString());
                }



                if (dt.Rows[i]["cCode"].ToString() == "M030")
                {
                    value5 = tempValue;
                    idigit = Common.ParseToInt32(dt.Rows[i]["iDecimalDigit"].ToString());
                    dt.Rows[i][iCol] = Common.ParseStringToDecimal(Common.ParseDecimalToString(value5, idigit));

                    break;
                }
            }
            #endregion



            #region 总的核算基数
            // The overall base M031 is the sum of the six group values. The method returns at the
            // first M031 row, and if no M031 row exists the sum is not written anywhere.
            tempValue5 = value0 + value1 + value2 + value3 + value4 + value5;

            for (int i = 0; i < dt.Rows.Count; i++)
            {

                if (dt.Rows[i]["cCode"].ToString() == "M031")
                {
                    idigit = Common.ParseToInt32(dt.Rows[i]["iDecimalDigit"].ToString());
                    dt.Rows[i][iCol] = Common.ParseStringToDecimal(Common.ParseDecimalToString(tempValue5, idigit));

                    return; //总的核算基数合计,这里要注意放在循环内
                }

            }

            #endregion

            #endregion
        }
        #endregion
    }
}

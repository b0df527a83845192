/*
 * Shows one day's material schedule in two grids, built by one stored procedure call in getdata
 * and then styled by SetStyle and SetStyle2: dg1 holds item rows and dg2 holds a per-code amount
 * list that is saved to COST_Schedule_MaterialLastYear. In mode 1 the grids are editable, the
 * AfterEdit handlers keep subtotal rows current, and btnSave_Click writes the grids back. In mode
 * 2 the grids are read-only, can be converted at m_rate, and can be exported to .xls through Excel
 * interop. m_ScheduleID, looked up by date, decides whether a save inserts a COST_Schedule header
 * or updates one and replaces its child rows. Import parses a sheet on a pool thread through
 * m_Import, and Import_Complete then reloads the grids.
 */
using System;
using Excel = Microsoft.Office.Interop.Excel;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Windows.Forms;
using YCH;

namespace DailyReport.DailyReport
{
    public partial class FrmScheduleMaterial : ZhiBanCommon.Form
    {
        #region 导入委托
        /// <summary>
        /// 导入委托
        /// </summary>
        /// <param name="AppExcel"></param>
        /// <param name="objWorkBook"></param>
        /// <param name="tempSheet"></param>
        /// <param name="m_ScheduleID"></param>
        /// <param name="m_date"></param>
        /// <returns></returns>
        private delegate string m_ExecImport( Excel.ApplicationClass AppExcel, Excel.Workbook objWorkBook, Excel.Worksheet tempSheet, int m_ScheduleID, DateTime m_date );
        /// <summary>
        /// Bound once, when the form is built, to the static Import_Click. A field initializer
        /// cannot refer to instance methods, so the worker is static and gets the schedule ID and
        /// date as arguments. btnImport_Click starts it with BeginInvoke, and Import_Complete ends
        /// it with EndInvoke on this same delegate instance, which EndInvoke requires.
        /// </summary>
        private m_ExecImport m_Import = new m_ExecImport( Import_Click );
        #endregion

        #region 字段定义

        /// <summary>
        /// Zero means no header with iType 1 and istatus 1 was found for the date. Every save path
        /// then inserts a new header and points child rows at it through IDENT_CURRENT. A non-zero
        /// value makes them update that header and delete and re-insert its child rows instead.
        /// </summary>
        private int m_ScheduleID = 0; //当前日期进度表的ID
        /// <summary>
        /// Set by the caller before the form loads. Load copies it into the disabled date picker.
        /// The export file names, the import worker and Import_Complete read it directly rather
        /// than the picker.
        /// </summary>
        public DateTime m_date;//当前日期
        /// <summary>
        /// Any value other than 1 or 2 makes Load stop after setting the date, so the grids stay
        /// empty until a button reloads them. SetStyle also reads this field to choose which dg1
        /// columns are visible.
        /// </summary>
        public int m_operate = 0; //操作方式 1：打开查看   2：预览打印
        public decimal m_rate = 0;//汇率

        #endregion

        #region 构造函数
        public FrmScheduleMaterial()
        {
            InitializeComponent();
        }
        #endregion

        #region SQL文本转义
        /// <summary>
        /// SQL文本转义
        /// </summary>
        /// <param name="value"></param>
        /// <returns></returns>
        private static string SqlText( string value )
        {
            // Doubles single quotes so the text can sit inside a quoted SQL literal; for example,
            // it's becomes it''s. A null gives an empty string, so callers can concatenate the
            // result without a check.
            return value == null ? "" : value.Replace( "'", "''" );
        }
        #endregion

        #region 加载事件
        /// <summary>
        /// 加载事件
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void FrmScheduleMaterial_Load( object sender, EventArgs e )
        {
            // The date is fixed to the caller's choice, and the picker is disabled, so every query
            // on this form that reads the picker uses the same day as m_date.
            dateTimePicker1.Value = m_date;
            dateTimePicker1.Enabled = false;

            // Both export buttons start hidden and are shown again only in the mode 2 branch
            // below.
            btnExport.Visible = false;
            btnExport2.Visible = false;

            if ( m_operate == 1 )
            {
                string strSQL;
                // Finds the active material schedule header for the date. Its ID later decides
                // whether Save inserts a new header or updates this one.
                strSQL = "select ID from dbo.COST_Schedule where iType = 1 and istatus =1 and DailyDate = '" + m_date + "'";
                m_ScheduleID = Convert.ToInt32( YCH.DataBase.Tools.GetNum( Common.Data.GetOneResult( strSQL ) ) );

                // Mode 1 loads the editable layout: SetStyle keeps columns 4 to 6 editable and
                // hides every dg1 column after 6.
                getdata( 1 );
            }
            else if ( m_operate == 2 )//预览打印
            {
                checkBox1.Visible = true;

                string strSQL;
                // Takes the exchange rate stored for the date in the row with iType 0. When the
                // result is zero, the box is cleared and disabled, so getdata never adds @p_Rate
                // in this mode.
                strSQL = "select iExchangeRate from COST_DailyReport_Value where iType=0 and DailyDate='" + m_date + "'";
                m_rate = Convert.ToDecimal( YCH.DataBase.Tools.GetNum( Common.Data.GetOneResult( strSQL ) ) );
                if ( m_rate == 0 )
                {
                    checkBox1.Checked = false;
                    checkBox1.Enabled = false;
                }
                // Loaded before the layout changes below, so dg2.Rows.Count is known when the
                // splitter distance is computed.
                getdata( 2 );

                // Mode 2 is for viewing and export only. Both grids are locked, Collect and Import
                // are hidden, and Query reloads with the current checkbox state.
                dg1.AllowEditing = false;
                dg2.AllowEditing = false;
                btnCollect.Visible = false;
                btnQuery.Visible = true;
                btnImport.Visible = false;

                btnExport.Visible = true;
                btnExport2.Visible = true;

                // The bottom Save/Exit panel is collapsed and its height is taken off the form.
                // The split is then turned horizontal, so dg1 sits above dg2.
                this.Height = this.Height - panel2.Height;
                panel2.Height = 0;
                splitContainer1.Orientation = Orientation.Horizontal;
                // Gives dg2 about 22 pixels per row and dg1 the rest. For example, with a client
                // height of 800, panel1 at 66 and 8 rows in dg2, the splitter lands at 800 - 66 -
                // 176 = 558.
                splitContainer1.SplitterDistance = this.ClientSize.Height - panel1.Height - dg2.Rows.Count * 22;
            }


        }
        #endregion

        #region 汇总
        /// <summary>
        /// 汇总
        /// </summary>
        /// <param name="sCollectDate"></param>
        public void CollectAndSaveData(string sCollectDate)
        {
            // Loads the collected figures for sCollectDate and stores them with the same statement
            // batch btnSave_Click builds, but with no message box or button state. Any exception
            // is caught at the end and discarded, unlike in btnSave_Click, which shows it.
            try
            {
                // Sets the picker, not m_date. Every query and insert below reads the date from
                // the picker's value.
                this.dateTimePicker1.Value = Convert.ToDateTime(sCollectDate);
                // Collect mode (iType 0) fills both grids from the stored procedure, and those
                // rows are what the loops below save.
                getdata(0);

                string strSQL = "";

                #region 获取进度表ID

                // Same header lookup as Load mode 1, but the date is taken from the picker's
                // default ToString() text.
                strSQL = "select ID from dbo.COST_Schedule where iType = 1 and istatus =1 and DailyDate = '" + this.dateTimePicker1.Value.ToString() + "'";
                m_ScheduleID = Convert.ToInt32( YCH.DataBase.Tools.GetNum( Common.Data.GetOneResult( strSQL ) ) );

                #endregion

                System.Collections.ArrayList myAryAddSql = new System.Collections.ArrayList();

                #region 判断是否保存
                // When no active header exists but any iType 1 row for the date does, for instance
                // one with a different istatus, nothing is saved and the method just returns.
                if ( m_ScheduleID == 0 )//判断是否保存
                {
                    strSQL = "select 1 from dbzhiban.dbo.COST_Schedule where DailyDate='"
                         + this.dateTimePicker1.Value.ToString()
                         + "' and iType=1";
                    strSQL = Common.Data.GetOneResult( strSQL );
                    if ( strSQL == "1" )
                    {
                        return;
                    }
                }
                #endregion

                string cCode = "";//编码
                string cName = "";//材料名称
                decimal iQuantity = 0;
                decimal iMoney = 0;
                string cMemo = "";//备注

                int m_Create = 0;
                // The current user's sysPerID, matched on cFeature1 with cFeature90 not equal to
                // 1, is written as both creator and modifier. An empty lookup becomes whatever
                // ParseToInt32 returns for it.
                strSQL = "select sysPerID from dbo.sb_person2_0 where cFeature1='" + SqlText( Common.CurrentPersonCode ) + "' and cFeature90<>1";
                m_Create = Common.ParseToInt32( Common.Data.GetOneResult( strSQL ) );

                if ( m_ScheduleID == 0 )
                {
                    // The new header goes first in the batch, so IDENT_CURRENT in each child
                    // insert that follows refers to this row.
                    strSQL = "insert into dbo.COST_Schedule(iType,DailyDate,istatus,cCreater,dCreateDate,cModifier,dModifyDate)";
                    strSQL += "values(1,'" + dateTimePicker1.Value.ToString() + "',1,'" + m_Create + "',getdate(),'" + m_Create + "',getdate())";
                    myAryAddSql.Add( strSQL );
                }
                else
                {
                    // For an existing header, the modifier and time are stamped, then all child
                    // rows of both tables are deleted. The inserts below therefore replace them
                    // completely instead of adding duplicates.
                    strSQL = "update dbo.COST_Schedule set cModifier='" + m_Create + "',dModifyDate=getdate() where ID=" + m_ScheduleID;
                    myAryAddSql.Add( strSQL );
                    strSQL = "delete from dbo.COST_Schedule_MaterialName where SDID =" + m_ScheduleID;
                    myAryAddSql.Add( strSQL );
                    strSQL = "delete from dbo.COST_Schedule_MaterialLastYear where SDID =" + m_ScheduleID;
                    myAryAddSql.Add( strSQL );
                }

                #region 表1insert
                //A循环行
                for ( int i = 1; i < dg1.Rows.Count; i++ )
                {
                    //编码
                    cCode = SqlText( dg1.Rows[i]["cCode"].ToString() );

                    //当日数量
                    iQuantity = Common.ParseStringToDecimal( dg1.Rows[i]["当日数量"].ToString() );
                    //当日金额
                    iMoney = Common.ParseStringToDecimal( dg1.Rows[i]["当日金额"].ToString() );
                    //备注
                    cMemo = SqlText( dg1.Rows[i]["备注"].ToString() );

                    // Only M002 and M004 rows keep their material name. Every other code, and an
                    // M002 or M004 row with a blank name, is inserted with a NULL cName by the
                    // branch below.
                    if ( cCode == "M002" || cCode == "M004" )
                    {
                        //材料名称
                        cName = SqlText( dg1.Rows[i]["材料名称"].ToString() );
                    }
                    else
                    {
                        cName = "";
                    }

                    #region 拼SQL
                    // The child rows get their header ID in one of two ways: from IDENT_CURRENT of
                    // the COST_Schedule row inserted earlier in this batch, or as the known
                    // m_ScheduleID when updating.
                    if ( m_ScheduleID == 0 )
                    {
                        strSQL = "insert into dbo.COST_Schedule_MaterialName(SDID,cItemCode,cName,iQuantity,iMoney,cMemo)";
                        if ( cName == "" )
                        {
                            // Numbers are written with InvariantCulture, so the decimal separator
                            // is always a period whatever the user's culture; 1234.5 stays 1234.5
                            // rather than becoming 1234,5 and splitting the VALUES list.
                            strSQL += "values(IDENT_CURRENT('dbZhiBan.dbo.COST_Schedule'),'" + cCode + "',NULL," + iQuantity.ToString( CultureInfo.InvariantCulture ) + "," + iMoney.ToString( CultureInfo.InvariantCulture ) + ",'" + cMemo + "')";
                        }
                        else
                        {
                            strSQL += "values(IDENT_CURRENT('dbZhiBan.dbo.COST_Schedule'),'" + cCode + "','" + cName + "'," + iQuantity.ToString( CultureInfo.InvariantCulture ) + "," + iMoney.ToString( CultureInfo.InvariantCulture ) + ",'" + cMemo + "')";
                        }
                    }
                    else
                    {
                        strSQL = "insert into dbo.COST_Schedule_MaterialName(SDID,cItemCode,cName,iQuantity,iMoney,cMemo)";
                        if ( cName == "" )
                        {
                            strSQL += "values(" + m_ScheduleID + ",'" + cCode + "',NULL," + iQuantity.ToString( CultureInfo.InvariantCulture ) + "," + iMoney.ToString( CultureInfo.InvariantCulture ) + ",'" + cMemo + "')";
                        }
                        else
                        {
                            strSQL += "values(" + m_ScheduleID + ",'" + cCode + "','" + cName + "'," + iQuantity.ToString( CultureInfo.InvariantCulture ) + "," + iMoney.ToString( CultureInfo.InvariantCulture ) + ",'" + cMemo + "')";
                        }
                    }
                    myAryAddSql.Add( strSQL );
                    #endregion
                }
                #endregion

                #region 表2insert
                //A循环行
                for ( int i = 1; i < dg2.Rows.Count; i++ )
                {
                    //编码
                    cCode = SqlText( dg2.Rows[i]["cCode"].ToString() );

                    //材料消耗金额
                    iMoney = Common.ParseStringToDecimal( dg2.Rows[i][2].ToString() );
                    //备注
                    cMemo = dg2.Rows[i]["备注"].ToString();


                    #region 拼SQL
                    // A dg2 row saves only its code and the amount in column 2, which is read by
                    // position. This is the same column dg2_AfterEdit totals.
                    if ( m_ScheduleID == 0 )
                    {
                        strSQL = "insert into dbo.COST_Schedule_MaterialLastYear(SDID,cItemCode,iMoney)";
                        strSQL += "values(IDENT_CURRENT('dbZhiBan.dbo.COST_Schedule'),'" + cCode + "'," + iMoney.ToString( CultureInfo.InvariantCulture ) + ")";
                    }
                    else
                    {
                        strSQL = "insert into dbo.COST_Schedule_MaterialLastYear(SDID,cItemCode,iMoney)";
                        strSQL += "values(" + m_ScheduleID + ",'" + cCode + "'," + iMoney.ToString( CultureInfo.InvariantCulture ) + ")";
                    }
                    myAryAddSql.Add( strSQL );
                    #endregion
                }
                #endregion


                // At this point the list always holds at least the header statement, so the batch
                // runs whenever execution reaches here.
                if ( myAryAddSql.Count > 0 )
                {
                    string msgStr = "";
                    // ExecuteNonQueryMulti reports success as a bool. On success, a new header's
                    // ID is read back so later saves on this form update it instead of inserting
                    // again.
                    if ( Common.Data.ExecuteNonQueryMulti( myAryAddSql ) )
                    {
                        if ( m_ScheduleID == 0 )
                        {
                            m_ScheduleID = Common.ParseToInt32( Common.Data.GetOneResult( "select IDENT_CURRENT('dbo.COST_Schedule')" ) );
                        }
                    }
                    else
                    {
                    }
                }
            }
            catch ( Exception ex ) { }
        }
        #endregion

        #region 汇总
        /// <summary>
        /// 汇总
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnCollect_Click( object sender, EventArgs e )
        {
            // Reloads both grids in collect mode without saving, which replaces any unsaved edits.
            // Save has to be pressed afterwards to store the collected figures.
            getdata( 0 );
        }
        #endregion

        #region 查询
        private void btnQuery_Click( object sender, EventArgs e )
        {
            // Reloads with the current mode, so in mode 2 the currency checkbox's choice is
            // applied again.
            getdata( m_operate );
        }
        #endregion

        #region 数据绑定
        /// <summary>
        /// 数据绑定
        /// </summary>
        /// <param name="iType"></param>
        private void getdata( int iType )
        {
            // dg1 is unbound and its merges, styles and cells are cleared before rebinding,
            // because SetStyle adds per-row styles and merged ranges that would otherwise stack up
            // from the previous load. Border and empty-area colours are set again after the style
            // clear.
            dg1.DataSource = null;
            dg1.MergedRanges.Clear();
            dg1.Styles.Clear();
            dg1.Clear();
            dg1.Styles.Normal.Border.Color = Color.Black;
            dg1.Styles.EmptyArea.BackColor = Color.White;

            dg2.DataSource = null;

            // One stored procedure returns both tables. The date goes as yyyy-MM-dd so it does not
            // depend on the user's culture, and the language text is quote-escaped through
            // SqlText.
            string strSql = "dbo.HD_sp_DailyReport_GetScheduleMaterial @p_theDate='"
                + this.dateTimePicker1.Value.ToString( "yyyy-MM-dd" )
                + "',@p_iType=" + iType + ",@p_Language='" + SqlText( Common.CurrentLanguage ) + "'";

            // The rate parameter is added only in view mode with the currency box ticked.
            // Otherwise the procedure gets no @p_Rate at all.
            if ( iType == 2 && checkBox1.Checked )//材料转化为人民币
            {
                strSql = strSql + ",@p_Rate=" + m_rate;
            }

            DataSet ds = Common.Data.GetDataSet( strSql );

            // Table 0 feeds the upper grid and table 1 the lower one. Every later method reads
            // fields from these tables by name, such as cCode, cCode2, iDecimalDigit, bModify and
            // the align and span fields, so the procedure must return them.
            dg1.DataSource = ds.Tables[0];
            dg2.DataSource = ds.Tables[1];

            ResetColumnNames( ref dg1 );
            ResetColumnNames( ref dg2 );

            #region 列头样式

            // Styling has to follow the binding, because it reads per-row fields from the bound
            // rows and writes formatted text back into the cells.
            SetStyle();
            SetStyle2();

            #endregion

            // After conversion, the subtotal rows and M031 are rebuilt in the four amount columns
            // 5, 7, 9 and 11 from their detail rows. dg2's last row is then rebuilt as the sum of
            // the rows above it.
            if ( iType == 2 && checkBox1.Checked )//材料转化为人民币
            {
                ComputeSum( 5 );
                ComputeSum( 7 );
                ComputeSum( 9 );
                ComputeSum( 11 );

                int digit;
                // The total row's own iDecimalDigit sets the precision. Only rows 1 through
                // Count-2 are summed, which leaves out header row 0 and the total row itself. For
                // example, 120.5 and 30 give 150.5, formatted with that digit count.
                digit = Common.ParseToInt32( dg2.Rows[dg2.Rows.Count - 1]["iDecimalDigit"].ToString() );

                decimal iMoney = 0;
                for ( int i = 1; i < dg2.Rows.Count - 1; i++ )
                {
                    iMoney = iMoney + Common.ParseStringToDecimal( dg2.Rows[i][2].ToString() );
                }

                dg2.Rows[dg2.Rows.Count - 1][2] = Common.ParseDecimalToString( iMoney, digit );
            }
        }
        #endregion

        #region 数据汇总
        /// <summary>
        /// 数据汇总
        /// </summary>
        /// <param name="iCol"></param>
        private void ComputeSum( int iCol )
        {
            // Rebuilds the subtotal rows of column iCol from their detail rows, then the M031
            // grand total, the same way dg1_AfterEdit does for one edited column. Each scan stops
            // at its subtotal row, so only detail rows placed before it in the grid are counted.
            decimal m002 = 0; ;
            decimal m004 = 0;
            decimal m005 = 0;
            decimal m007 = 0;
            decimal m015 = 0;
            decimal m023 = 0;
            decimal m031 = 0;
            decimal m_value = 0;

            int digit = 0;

            //--2项目编号:M003 材料成本
            for ( int i = 1; i < dg1.Rows.Count; i++ )
            {
                // For example, M002 rows holding 40 and 60 in iCol, followed by the M003 row,
                // leave 100 in both m002 and the M003 cell.
                if ( dg1.Rows[i]["cCode"].ToString() == "M002" )
                {
                    m_value = m_value + Common.ParseStringToDecimal( dg1.Rows[i][iCol].ToString() );
                }

                if ( dg1.Rows[i]["cCode"].ToString() == "M003" )
                {
                    m002 = m_value;
                    // Each subtotal is formatted with the decimal digit count of the row it is
                    // written into.
                    digit = Common.ParseToInt32( dg1.Rows[i]["iDecimalDigit"].ToString() );
                    dg1.Rows[i][iCol] = Common.ParseDecimalToString( m002, digit );
                    break;
                }
            }

            // The accumulator is reset before each group, so one group's sum never carries into
            // the next.
            m_value = 0;
            //--2项目编号:M005 加工费
            for ( int i = 1; i < dg1.Rows.Count; i++ )
            {
                if ( dg1.Rows[i]["cCode"].ToString() == "M004" )
                {
                    m_value = m_value + Common.ParseStringToDecimal( dg1.Rows[i][iCol].ToString() );
                }

                if ( dg1.Rows[i]["cCode"].ToString() == "M005" )
                {
                    m004 = m_value;
                    digit = Common.ParseToInt32( dg1.Rows[i]["iDecimalDigit"].ToString() );
                    dg1.Rows[i][iCol] = Common.ParseDecimalToString( m004, digit );
                    break;
                }
            }

            //--5项目编号:M007 技术服务费汇总

            for ( int i = 1; i < dg1.Rows.Count; i++ )
            {
                // M006 is a single row whose value is taken as it stands, not summed from detail
                // rows.
                if ( dg1.Rows[i]["cCode"].ToString() == "M006" )//技术服务费
                {
                    m005 = Common.ParseStringToDecimal( dg1.Rows[i][iCol].ToString() );
                    break;
                }
            }

            m_value = 0;
            for ( int i = 1; i < dg1.Rows.Count; i++ )
            {
                // Details are found by cCode2, and the M014 subtotal row itself is excluded, so
                // the subtotal never adds its own previous value.
                if ( dg1.Rows[i]["cCode"].ToString() != "M014" && dg1.Rows[i]["cCode2"].ToString() == "M007" )
                {
                    m_value = m_value + Common.ParseStringToDecimal( dg1.Rows[i][iCol].ToString() );
                }

                if ( dg1.Rows[i]["cCode"].ToString() == "M014" )
                {
                    m007 = m_value;
                    digit = Common.ParseToInt32( dg1.Rows[i]["iDecimalDigit"].ToString() );
                    dg1.Rows[i][iCol] = Common.ParseDecimalToString( m007, digit );
                    break;
                }
            }

            //--8项目编号:M015 核研所核查费汇总
            m_value = 0;
            // Same pattern for the M015 group: rows with cCode2 M015 other than M022 are summed
            // into the M022 row.
            for ( int i = 1; i < dg1.Rows.Count; i++ )
            {
                if ( dg1.Rows[i]["cCode"].ToString() != "M022" && dg1.Rows[i]["cCode2"].ToString() == "M015" )
                {
                    m_value = m_value + Common.ParseStringToDecimal( dg1.Rows[i][iCol].ToString() );
                }
                if ( dg1.Rows[i]["cCode"].ToString() == "M022" )
                {
                    m015 = m_value;
                    digit = Common.ParseToInt32( dg1.Rows[i]["iDecimalDigit"].ToString() );
                    dg1.Rows[i][iCol] = Common.ParseDecimalToString( m015, digit );
                    break;
                }
            }

            //--9项目编号:M023 其他费用汇总
            m_value = 0;
            // Same pattern for the M023 group, summed into the M030 row.
            for ( int i = 1; i < dg1.Rows.Count; i++ )
            {
                if ( dg1.Rows[i]["cCode"].ToString() != "M030" && dg1.Rows[i]["cCode2"].ToString() == "M023" )
                {
                    m_value = m_value + Common.ParseStringToDecimal( dg1.Rows[i][iCol].ToString() );
                }
                if ( dg1.Rows[i]["cCode"].ToString() == "M030" )
                {
                    m023 = m_value;
                    digit = Common.ParseToInt32( dg1.Rows[i]["iDecimalDigit"].ToString() );
                    dg1.Rows[i][iCol] = Common.ParseDecimalToString( m023, digit );
                    break;
                }
            }

            //1项目编号:M031  本周合计            
            m031 = m002 + m004 + m005 + m007 + m015 + m023;
            // The grand total is the five rebuilt or read terms plus m004. For example, 100 + 20 +
            // 5 + 30 + 0 + 10 = 165 goes into the M031 row. A subtotal row that is missing leaves
            // its term at zero.
            for ( int i = 1; i < dg1.Rows.Count; i++ )
            {
                if ( dg1.Rows[i]["cCode"].ToString() == "M031" )
                {
                    digit = Common.ParseToInt32( dg1.Rows[i]["iDecimalDigit"].ToString() );
                    dg1.Rows[i][iCol] = Common.ParseDecimalToString( m031, digit );
                    break;
                }
            }
        }
        #endregion

        #region 设置样式
        /// <summary>
        /// 设置样式
        /// </summary>
        private void SetStyle()
        {
            #region 列信息
            // Only columns 4, 5 and 6 accept edits. In mode 2, columns after 11 are hidden and
            // columns 4 to 11 are right-aligned; otherwise columns after 6 are hidden and columns
            // 4 and 5 are right-aligned. Hidden columns are still bound, so the per-row fields
            // read below remain available.
            for ( int j = 0; j < dg1.Cols.Count; j++ )
            {
                if ( j == 4 || j == 5 || j == 6 )
                {
                    dg1.Cols[j].AllowEditing = true;
                }
                else
                {
                    dg1.Cols[j].AllowEditing = false;
                }
                if ( m_operate == 2 )
                {
                    if ( j > 11 ) dg1.Cols[j].Visible = false;

                    if ( j > 3 && j < 12 )
                    {
                        dg1.Cols[j].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;
                    }
                }
                else
                {
                    if ( j > 6 ) dg1.Cols[j].Visible = false;

                    if ( j > 3 && j < 6 )
                    {
                        dg1.Cols[j].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;
                    }
                }
            }

            Common.SetSerial( dg1 );

            #endregion

            #region 行列样式

            // With no rows at all there is no header row to style, so the method stops here.
            if ( dg1.Rows.Count == 0 )
                return;


            dg1.Rows[0].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter;

            // The header cells of columns 1 and 2 get the same caption and are then merged into
            // one heading. The grid uses custom merging, so only ranges added to MergedRanges are
            // joined.
            dg1.Rows[0][2] = dg1.Rows[0][1];
            C1.Win.C1FlexGrid.CellRange rg = dg1.GetCellRange( 0, 1, 0, 2 );//合并单元格
            dg1.MergedRanges.Add( rg );

            C1.Win.C1FlexGrid.CellStyle cs = dg1.Styles.Add( "styleHeader" );
            cs.Font = new Font( cs.Font, FontStyle.Bold );
            cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter;

            dg1.Rows[0].Style = cs;

            //自动合并行

            int row1 = 0;//纵向合并
            // sValue2, row1_Index and row1_Span track the current run of equal text in column 1;
            // sValue4, row2_Index and row2_Span do the same for column 2. An empty tracked value
            // or an index of -1 means a run has just closed and restarts from the previous row on
            // the next pass.
            string sValue1 = "";
            string sValue2 = "";
            int row1_Index = -1;
            int row1_Span = 0;
            string sValue3 = "";
            string sValue4 = "";
            int row2_Index = -1;
            int row2_Span = 0;
            for ( row1 = 1; row1 < dg1.Rows.Count; row1 = row1 + 1 )
            {
                #region 设置列属性和样式
                int align1 = Converter.ParseToInt32( dg1.Rows[row1]["align1"].ToString() );
                int bold1 = Converter.ParseToInt32( dg1.Rows[row1]["iBold1"].ToString() );
                int iColSpan1 = Converter.ParseToInt32( dg1.Rows[row1]["iColSpan1"].ToString() );
                int align2 = Converter.ParseToInt32( dg1.Rows[row1]["align2"].ToString() );
                int bold2 = Converter.ParseToInt32( dg1.Rows[row1]["iBold2"].ToString() );
                int iColSpan2 = Converter.ParseToInt32( dg1.Rows[row1]["iColSpan2"].ToString() );
                int align3 = Converter.ParseToInt32( dg1.Rows[row1]["align3"].ToString() );
                int bold3 = Converter.ParseToInt32( dg1.Rows[row1]["iBold3"].ToString() );
                int iColSpan3 = Converter.ParseToInt32( dg1.Rows[row1]["iColSpan3"].ToString() );
                sValue1 = Converter.ParseToString( dg1.Rows[row1][1].ToString() );
                sValue3 = Converter.ParseToString( dg1.Rows[row1][2].ToString() );

                int digit = Converter.ParseToInt32( dg1.Rows[row1]["iDecimalDigit"].ToString() );

                // Row 1 opens both runs with its own values and spans.
                if ( row1 == 1 )
                {
                    row1_Index = row1;
                    sValue2 = sValue1;
                    row1_Span = iColSpan1;

                    row2_Index = row1;
                    sValue4 = sValue3;
                    row2_Span = iColSpan2;
                }
                else
                {
                    // After a run closes, the new run starts at the previous row, the first one
                    // whose value differed. For column 1 values A, A, B, B in rows 1 to 4: row 3
                    // merges rows 1 to 2, row 4 reopens the run at row 3, and as the last row it
                    // merges rows 3 to 4.
                    if ( sValue2 == "" )
                    {
                        sValue2 = Converter.ParseToString( dg1.Rows[row1 - 1][1].ToString() );
                        row1_Span = Converter.ParseToInt32( dg1.Rows[row1 - 1]["iColSpan1"].ToString() );
                    }
                    if ( row1_Index == -1 )
                        row1_Index = row1 - 1;

                    if ( sValue4 == "" )
                    {
                        sValue4 = Converter.ParseToString( dg1.Rows[row1 - 1][2].ToString() );
                        row2_Span = Converter.ParseToInt32( dg1.Rows[row1 - 1]["iColSpan2"].ToString() );
                    }
                    if ( row2_Index == -1 )
                        row2_Index = row1 - 1;

                }

                // Three styles per row set alignment (0 left, 1 centre, 2 right) and bold for
                // columns 1 to 3 from that row's fields. Each style name carries the row number,
                // so every row gets its own style.
                cs = dg1.Styles.Add( "style1" + row1 );
                if ( align1 == 0 ) cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter;
                else if ( align1 == 1 ) cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter;
                else if ( align1 == 2 ) cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;
                if ( bold1 == 1 ) cs.Font = new Font( cs.Font, FontStyle.Bold );

                C1.Win.C1FlexGrid.CellRange rg11 = dg1.GetCellRange( row1, 1 );
                rg11.Style = cs;

                cs = dg1.Styles.Add( "style2" + row1 );
                if ( align2 == 0 ) cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter;
                else if ( align2 == 1 ) cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter;
                else if ( align2 == 2 ) cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;
                if ( bold2 == 1 ) cs.Font = new Font( cs.Font, FontStyle.Bold );

                C1.Win.C1FlexGrid.CellRange rg21 = dg1.GetCellRange( row1, 2 );
                rg21.Style = cs;

                cs = dg1.Styles.Add( "style3" + row1 );
                if ( align3 == 0 ) cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter;
                else if ( align3 == 1 ) cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter;
                else if ( align3 == 2 ) cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;
                if ( bold3 == 1 ) cs.Font = new Font( cs.Font, FontStyle.Bold );

                C1.Win.C1FlexGrid.CellRange rg31 = dg1.GetCellRange( row1, 3 );
                rg31.Style = cs;



                // A row whose iColSpan2 is 2 has columns 2 and 3 merged within that row.
                if ( iColSpan2 == 2 )
                {
                    C1.Win.C1FlexGrid.CellRange rg2 = dg1.GetCellRange( row1, 2, row1, 2 + ( iColSpan2 - 1 ) );//合并单元格
                    dg1.MergedRanges.Add( rg2 );
                }

                #endregion


                #region 设置纵向合并
                // When column 1 text changes, the run closes from its first row to the previous
                // row. The merge width comes from the iColSpan1 recorded at the run's start, so a
                // span of 2 merges columns 1 and 2 across the whole run.
                if ( sValue1 != sValue2 && sValue2 != "" && row1_Index != -1 )
                {
                    C1.Win.C1FlexGrid.CellRange rg4 = dg1.GetCellRange( row1_Index, 1, row1 - 1, 1 + ( row1_Span - 1 ) );//合并单元格
                    dg1.MergedRanges.Add( rg4 );
                    sValue2 = "";
                    row1_Index = -1;
                }
                // The last row closes any open run including itself, because no later row can
                // trigger the close.
                if ( row1 == dg1.Rows.Count - 1 && sValue2 != "" && row1_Index != -1 )//最后一行
                {
                    C1.Win.C1FlexGrid.CellRange rg5 = dg1.GetCellRange( row1_Index, 1, row1, 1 + ( row1_Span - 1 ) );//合并单元格
                    dg1.MergedRanges.Add( rg5 );
                }

                // Column 2 runs close the same way, but always merge a single column wide.
                if ( sValue3 != sValue4 && sValue4 != "" && row2_Index != -1 )
                {
                    C1.Win.C1FlexGrid.CellRange rg6 = dg1.GetCellRange( row2_Index, 2, row1 - 1, 2 );//合并单元格
                    dg1.MergedRanges.Add( rg6 );
                    sValue4 = "";
                    row2_Index = -1;
                }
                if ( row1 == dg1.Rows.Count - 1 && sValue4 != "" && row2_Index != -1 )//最后一行
                {
                    C1.Win.C1FlexGrid.CellRange rg7 = dg1.GetCellRange( row2_Index, 2, row1, 2 );//合并单元格
                    dg1.MergedRanges.Add( rg7 );
                }
                #endregion

                #region 设置状态样式
                // Column 4 gets a numeric editor carrying the row's own iDecimalDigit, the same
                // digit count dg1_AfterEdit uses when it formats column 4.
                YCH.Windows.Forms.TextBox txt = new YCH.Windows.Forms.TextBox();
                txt.DecimalDigits = dg1.Rows[row1]["iDecimalDigit"].ToString();
                txt.NumericType = YCH.Windows.Forms.TextBox.NumericTypes.Integer;
                txt.OnlyNumber = true;
                txt.LessThanZero = false;
                cs = dg1.Styles.Add( "styleSL" + row1 );
                cs.Editor = txt;


                C1.Win.C1FlexGrid.CellRange rg1 = dg1.GetCellRange( row1, 4 );
                rg1.Style = cs;
                #endregion

                // A row with bModify 0 is locked as a whole, on top of the per-column rules above.
                // Convert.ToInt16 throws if this field is empty or not a number.
                if ( Convert.ToInt16( dg1.Rows[row1]["bModify"].ToString() ) == 0 )
                {
                    dg1.Rows[row1].AllowEditing = false;
                }

                // Stored values are rewritten as formatted text. The amount columns 5, 7, 9 and 11
                // use two decimal places.
                if ( m_operate == 2 )
                {
                    for ( int j = 4; j < 12; j++ )
                    {
                        if ( j == 5 || j == 7 || j == 9 || j == 11 ) { digit = 2; }
                        dg1.Rows[row1][j] = Common.ParseDecimalToString( Common.ParseToDecimal( dg1.Rows[row1][j] ), digit );
                    }
                }
                else
                {
                    for ( int j = 4; j < 6; j++ )
                    {
                        if ( j == 5 ) { digit = 2; }
                        dg1.Rows[row1][j] = Common.ParseDecimalToString( Common.ParseToDecimal( dg1.Rows[row1][j] ), digit );
                    }
                }

            }

            #region [本周费用] 列小数位设置   调汇率和项目调整后，小数位有变化注意也要变化
            // The whole 当日金额 column gets a two-decimal editor and right alignment. This matches
            // the fixed two digits dg1_AfterEdit uses for any column other than 4.
            cs = dg1.Styles.Add( "styleJE" );
            YCH.Windows.Forms.TextBox txt2 = new YCH.Windows.Forms.TextBox();
            txt2.DecimalDigits = "2";
            txt2.NumericType = YCH.Windows.Forms.TextBox.NumericTypes.Integer;
            txt2.OnlyNumber = true;
            txt2.LessThanZero = false;
            cs.Editor = txt2;
            cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;
            dg1.Cols["当日金额"].Style = cs;
            #endregion

            #endregion

            // Widths are set last, because the formatting above changes the text that AutoSizeCols
            // measures.
            SetColWidth();

            // Leaves the cursor on row 1, column 4, the first editable column.
            dg1.Select( 1, 3, dg1.Rows.Count - 1, 3 );

            dg1.Select( 1, 4 );

        }


        private void SetStyle2()
        {
            #region 列信息
            // Only columns 2 and 3 are editable, every column after 3 is hidden, and column 2 is
            // right-aligned.
            for ( int j = 0; j < dg2.Cols.Count; j++ )
            {
                if ( j == 2 || j == 3 )
                {
                    dg2.Cols[j].AllowEditing = true;
                }
                else
                {
                    dg2.Cols[j].AllowEditing = false;
                }

                if ( j > 3 )
                    dg2.Cols[j].Visible = false;

                if ( j == 2 )
                {
                    dg2.Cols[j].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;
                }
            }

            Common.SetSerial( dg2 );

            #endregion

            #region 行列样式

            // An empty grid has no header row to style.
            if ( dg2.Rows.Count == 0 )
                return;


            dg2.Rows[0].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter;


            C1.Win.C1FlexGrid.CellStyle cs = dg2.Styles.Add( "styleHeader" );
            cs.Font = new Font( cs.Font, FontStyle.Bold );
            cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter;

            dg2.Rows[0].Style = cs;



            // Each data row takes its column 1 alignment and bold from its own fields, and its
            // column 2 cell gets a numeric editor with the row's digit count. Column 2 is then
            // rewritten as text formatted with that same count.
            for ( int row1 = 1; row1 < dg2.Rows.Count; row1 = row1 + 1 )
            {
                #region 设置列属性和样式
                int align = Converter.ParseToInt32( dg2.Rows[row1]["align"].ToString() );
                int bold = Converter.ParseToInt32( dg2.Rows[row1]["iBold"].ToString() );
                int iColSpan = Converter.ParseToInt32( dg2.Rows[row1]["iColSpan"].ToString() );
                int digit = Converter.ParseToInt32( dg2.Rows[row1]["iDecimalDigit"].ToString() );


                cs = dg2.Styles.Add( "style1" + row1 );
                if ( align == 0 ) cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter;
                else if ( align == 1 ) cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter;
                else if ( align == 2 ) cs.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;
                if ( bold == 1 ) cs.Font = new Font( cs.Font, FontStyle.Bold );

                C1.Win.C1FlexGrid.CellRange rg11 = dg2.GetCellRange( row1, 1 );
                rg11.Style = cs;


                #endregion

                #region 设置状态样式
                YCH.Windows.Forms.TextBox txt = new YCH.Windows.Forms.TextBox();
                txt.DecimalDigits = dg2.Rows[row1]["iDecimalDigit"].ToString();
                txt.NumericType = YCH.Windows.Forms.TextBox.NumericTypes.Integer;
                txt.OnlyNumber = true;
                txt.LessThanZero = false;
                cs = dg2.Styles.Add( "styleJE" + row1 );
                cs.Editor = txt;


                C1.Win.C1FlexGrid.CellRange rg2 = dg2.GetCellRange( row1, 2 );
                rg2.Style = cs;
                #endregion

                // Rows with bModify 0 are locked, as in dg1; Convert.ToInt16 throws on an empty or
                // non-numeric value.
                if ( Convert.ToInt16( dg2.Rows[row1]["bModify"].ToString() ) == 0 )
                {
                    dg2.Rows[row1].AllowEditing = false;
                }

                for ( int j = 2; j < 3; j++ )
                {
                    dg2.Rows[row1][j] = Common.ParseDecimalToString( Common.ParseToDecimal( dg2.Rows[row1][j] ), digit );
                }
            }


            #endregion

            // Widths are set after the values are formatted, as in SetStyle.
            SetColWidth2();

        }
        #endregion

        #region 调整列宽
        /// <summary>
        /// 调整列宽
        /// </summary>
        private void SetColWidth()
        {
            // AutoSizeCols measures the content first, then fixed rules override it. Columns 1 and
            // 2 are pinned at 60 pixels, any other column narrower than 100 is widened to 100, and
            // the 备注 column gets at least 200. Column 0 is left as auto-sized.
            dg1.AutoSizeCols();
            for ( int i = 1; i < dg1.Cols.Count; i++ )
            {
                if ( i == 1 || i == 2 )
                {
                    dg1.Cols[i].Width = 60;
                }
                else if ( dg1.Cols[i].Width < 100 )
                {
                    dg1.Cols[i].Width = 100;
                }

                if ( dg1.Cols[i].Name == "备注" )
                {
                    if ( dg1.Cols[i].Width < 200 )
                        dg1.Cols[i].Width = 200;
                }

            }
        }

        private void SetColWidth2()
        {
            // Same as SetColWidth without the fixed or memo widths: every column from 1 on is made
            // at least 100 wide.
            dg2.AutoSizeCols();
            for ( int i = 1; i < dg2.Cols.Count; i++ )
            {
                if ( dg2.Cols[i].Width < 100 )
                {
                    dg2.Cols[i].Width = 100;
                }
            }
        }

        #endregion

        #region dg1编辑事件
        /// <summary>
        /// dg1编辑事件
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void dg1_AfterEdit( object sender, C1.Win.C1FlexGrid.RowColEventArgs e )
        {
            int row = dg1.Row;
            int col = dg1.Col;

            // Column 6 holds the memo and only gets the width and cursor refresh. Edits in the
            // other editable columns, 4 and 5, are normalised, formatted and rolled up into the
            // subtotal rows and M031 of that same column.
            if ( col != 6 )//备注不计算
            {
                // A value that parses to zero is stored as the number 0 before it is formatted.
                if ( Common.ParseToDecimal( dg1.Rows[row][col].ToString() ) == 0 )
                {
                    dg1.Rows[row][col] = 0;
                }

                #region 数据格式化
                decimal num = 0;
                // Column 4 keeps the row's own iDecimalDigit, while any other edited column, in
                // practice column 5, is formatted with two decimals.
                int digit = 2;
                if ( col == 4 )
                {
                    digit = Common.ParseToInt32( dg1.Rows[row]["iDecimalDigit"].ToString() );
                }

                num = Common.ParseToDecimal( dg1.Rows[row][col].ToString() );

                dg1.Rows[row][col] = Common.ParseDecimalToString( num, digit );

                #endregion

                #region 计算金额

                // The edited row decides which subtotal the edit rolls into. M002 and M004 rows
                // are summed by their own code into M003 and M005; all other rows are summed by
                // their cCode2 into M014, M022 or M030.
                string cCode = dg1.Rows[row]["cCode"].ToString();
                string cCode2 = dg1.Rows[row]["cCode2"].ToString();

                decimal n1 = 0;
                decimal n2 = 0;
                decimal n3 = 0;
                decimal n4 = 0;
                decimal n5 = 0;
                decimal n6 = 0;
                decimal n7 = 0;
                decimal nall = 0;
                int nrow = 0;
                //--2项目编号:M003 材料成本
                n1 = 0;
                // One pass over all rows sums the edited row's group into n1 and also reads the
                // current values of the other subtotals, so only the affected subtotal is
                // rewritten. A subtotal row must come after its detail rows, because it takes n1
                // as it stands when the pass reaches it.
                for ( int i = 1; i < dg1.Rows.Count; i++ )
                {
                    if ( cCode == "M002" || cCode == "M004" )
                    {
                        if ( dg1.Rows[i]["cCode"].ToString() == cCode )
                        {
                            n1 = n1 + Common.ParseStringToDecimal( dg1.Rows[i][col].ToString() );
                        }
                    }
                    else
                    {
                        if ( dg1.Rows[i]["cCode2"].ToString() == cCode2 )
                        {
                            // The three summed subtotal rows are skipped, so their old values are
                            // not counted when they share a cCode2 with their details.
                            if ( dg1.Rows[i]["cCode"].ToString() != "M014" && dg1.Rows[i]["cCode"].ToString() != "M022" && dg1.Rows[i]["cCode"].ToString() != "M030" )
                            {
                                n1 = n1 + Common.ParseStringToDecimal( dg1.Rows[i][col].ToString() );
                            }
                        }
                    }

                    if ( dg1.Rows[i]["cCode"].ToString() == "M003" )
                    {
                        // M003 is recomputed only when the edit was to an M002 row; otherwise its
                        // present value is just read for the grand total. M005, M014, M022 and
                        // M030 below follow the same rule.
                        if ( cCode == "M002" )
                        {
                            n2 = n1;
                            dg1.Rows[i][col] = Common.ParseDecimalToString( n2, digit );
                        }
                        else
                        {
                            n2 = Common.ParseStringToDecimal( dg1.Rows[i][col].ToString() );
                        }
                    }

                    if ( dg1.Rows[i]["cCode"].ToString() == "M005" )
                    {
                        if ( cCode == "M004" )
                        {
                            n3 = n1;
                            dg1.Rows[i][col] = Common.ParseDecimalToString( n3, digit );
                        }
                        else
                        {
                            n3 = Common.ParseStringToDecimal( dg1.Rows[i][col].ToString() );
                        }
                    }

                    // M006 is always read as it stands; it has no detail rows here.
                    if ( dg1.Rows[i]["cCode"].ToString() == "M006" )//技术服务费
                    {
                        n4 = Common.ParseStringToDecimal( dg1.Rows[i][col].ToString() );
                    }

                    if ( dg1.Rows[i]["cCode"].ToString() == "M014" )
                    {
                        if ( cCode2 == "M007" )
                        {
                            n5 = n1;
                            dg1.Rows[i][col] = Common.ParseDecimalToString( n5, digit );
                        }
                        else
                        {
                            n5 = Common.ParseStringToDecimal( dg1.Rows[i][col].ToString() );
                        }
                    }

                    if ( dg1.Rows[i]["cCode"].ToString() == "M022" )
                    {
                        if ( cCode2 == "M015" )
                        {
                            n6 = n1;
                            dg1.Rows[i][col] = Common.ParseDecimalToString( n6, digit );
                        }
                        else
                        {
                            n6 = Common.ParseStringToDecimal( dg1.Rows[i][col].ToString() );
                        }
                    }

                    if ( dg1.Rows[i]["cCode"].ToString() == "M030" )
                    {
                        if ( cCode2 == "M023" )
                        {
                            n7 = n1;
                            dg1.Rows[i][col] = Common.ParseDecimalToString( n7, digit );
                        }
                        else
                        {
                            n7 = Common.ParseStringToDecimal( dg1.Rows[i][col].ToString() );
                        }
                    }

                    //1项目编号:M031 本周费用
                    if ( dg1.Rows[i]["cCode"].ToString() == "M031" )
                    {
                        // Remembers the M031 row so the grand total can be written after the pass,
                        // once every subtotal is known.
                        nrow = i;
                    }


                }


                //1项目编号:M031 本周费用
                nall = n2 + n3 + n4 + n5 + n6 + n7;
                // For example, after an edit in the M007 group makes M014 30, with M003 at 100,
                // M005 at 20, M006 at 5, M022 at 0 and M030 at 10, the M031 cell becomes 165,
                // formatted with the same digit count as the edit.
                dg1.Rows[nrow][col] = Common.ParseDecimalToString( nall, digit );
                #endregion
            }

            // Widths are refreshed because the formatted values may have changed them, and the
            // final Select puts the cursor back on the edited cell.
            SetColWidth();
            dg1.Select( 1, 3, dg1.Rows.Count - 1, 3 );

            dg1.Select( row, col );
        }
        #endregion

        #region 保存
        /// <summary>
        /// 保存
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnSave_Click( object sender, EventArgs e )
        {
            try
            {
                // The button is disabled while saving so a second click cannot queue another
                // batch. Every exit below turns it back on.
                btnSave.Enabled = false;
                string strSQL = "";

                #region 判断是否保存
                // Same duplicate-date rule as CollectAndSaveData, but here the user is told. When
                // GetMsg yields "not found" for the key, the built-in Chinese text is used
                // instead.
                if ( m_ScheduleID == 0 )//判断是否保存
                {
                    strSQL = "select 1 from dbzhiban.dbo.COST_Schedule where DailyDate='"
                        + this.dateTimePicker1.Value.ToString()
                        + "' and iType=1";
                    strSQL = Common.Data.GetOneResult( strSQL );
                    if ( strSQL == "1" )
                    {
                        string sMsg = "msg_FrmScheduleMaterial_Exist";
                        sMsg = GetMsg( sMsg, dateTimePicker1.Value.ToString( "yyyy-MM-dd" ) );
                        if ( sMsg.ToLower() == "not found" )
                            sMsg = dateTimePicker1.Value.ToString( "yyyy-MM-dd" ) + "材料附表已存在，不能再次保存";
                        System.Windows.Forms.MessageBox.Show( sMsg );
                        btnSave.Enabled = true;
                        return;
                    }
                }
                #endregion

                System.Collections.ArrayList myAryAddSql = new System.Collections.ArrayList();

                string cCode = "";//编码
                string cName = "";//材料名称
                decimal iQuantity = 0;
                decimal iMoney = 0;
                string cMemo = "";//备注

                int m_Create = 0;
                strSQL = "select sysPerID from dbo.sb_person2_0 where cFeature1='" + SqlText( Common.CurrentPersonCode ) + "' and cFeature90<>1";
                m_Create = Common.ParseToInt32( Common.Data.GetOneResult( strSQL ) );

                // Builds the same statement batch as CollectAndSaveData: the header insert or
                // update with child deletes, then one insert per row of each grid.
                if ( m_ScheduleID == 0 )
                {
                    strSQL = "insert into dbo.COST_Schedule(iType,DailyDate,istatus,cCreater,dCreateDate,cModifier,dModifyDate)";
                    strSQL += "values(1,'" + dateTimePicker1.Value.ToString() + "',1,'" + m_Create + "',getdate(),'" + m_Create + "',getdate())";
                    myAryAddSql.Add( strSQL );
                }
                else
                {
                    strSQL = "update dbo.COST_Schedule set cModifier='" + m_Create + "',dModifyDate=getdate() where ID=" + m_ScheduleID;
                    myAryAddSql.Add( strSQL );
                    strSQL = "delete from dbo.COST_Schedule_MaterialName where SDID =" + m_ScheduleID;
                    myAryAddSql.Add( strSQL );
                    strSQL = "delete from dbo.COST_Schedule_MaterialLastYear where SDID =" + m_ScheduleID;
                    myAryAddSql.Add( strSQL );
                }

                #region 表1insert
                //A循环行
                for ( int i = 1; i < dg1.Rows.Count; i++ )
                {
                    //编码
                    cCode = SqlText( dg1.Rows[i]["cCode"].ToString() );

                    //当日数量
                    iQuantity = Common.ParseStringToDecimal( dg1.Rows[i]["当日数量"].ToString() );
                    //当日金额
                    iMoney = Common.ParseStringToDecimal( dg1.Rows[i]["当日金额"].ToString() );
                    //备注
                    cMemo = SqlText( dg1.Rows[i]["备注"].ToString() );

                    if ( cCode == "M002" || cCode == "M004" )
                    {
                        //材料名称
                        cName = SqlText( dg1.Rows[i]["材料名称"].ToString() );
                    }
                    else
                    {
                        cName = "";
                    }

                    #region 拼SQL
                    if ( m_ScheduleID == 0 )
                    {
                        strSQL = "insert into dbo.COST_Schedule_MaterialName(SDID,cItemCode,cName,iQuantity,iMoney,cMemo)";
                        if ( cName == "" )
                        {
                            strSQL += "values(IDENT_CURRENT('dbZhiBan.dbo.COST_Schedule'),'" + cCode + "',NULL," + iQuantity.ToString( CultureInfo.InvariantCulture ) + "," + iMoney.ToString( CultureInfo.InvariantCulture ) + ",'" + cMemo + "')";
                        }
                        else
                        {
                            strSQL += "values(IDENT_CURRENT('dbZhiBan.dbo.COST_Schedule'),'" + cCode + "','" + cName + "'," + iQuantity.ToString( CultureInfo.InvariantCulture ) + "," + iMoney.ToString( CultureInfo.InvariantCulture ) + ",'" + cMemo + "')";
                        }
                    }
                    else
                    {
                        strSQL = "insert into dbo.COST_Schedule_MaterialName(SDID,cItemCode,cName,iQuantity,iMoney,cMemo)";
                        if ( cName == "" )
                        {
                            strSQL += "values(" + m_ScheduleID + ",'" + cCode + "',NULL," + iQuantity.ToString( CultureInfo.InvariantCulture ) + "," + iMoney.ToString( CultureInfo.InvariantCulture ) + ",'" + cMemo + "')";
                        }
                        else
                        {
                            strSQL += "values(" + m_ScheduleID + ",'" + cCode + "','" + cName + "'," + iQuantity.ToString( CultureInfo.InvariantCulture ) + "," + iMoney.ToString( CultureInfo.InvariantCulture ) + ",'" + cMemo + "')";
                        }
                    }
                    myAryAddSql.Add( strSQL );
                    #endregion
                }
                #endregion

                #region 表2insert
                //A循环行
                for ( int i = 1; i < dg2.Rows.Count; i++ )
                {
                    //编码
                    cCode = SqlText( dg2.Rows[i]["cCode"].ToString() );

                    //材料消耗金额
                    iMoney = Common.ParseStringToDecimal( dg2.Rows[i][2].ToString() );
                    //备注
                    cMemo = dg2.Rows[i]["备注"].ToString();


                    #region 拼SQL
                    if ( m_ScheduleID == 0 )
                    {
                        strSQL = "insert into dbo.COST_Schedule_MaterialLastYear(SDID,cItemCode,iMoney)";
                        strSQL += "values(IDENT_CURRENT('dbZhiBan.dbo.COST_Schedule'),'" + cCode + "'," + iMoney.ToString( CultureInfo.InvariantCulture ) + ")";
                    }
                    else
                    {
                        strSQL = "insert into dbo.COST_Schedule_MaterialLastYear(SDID,cItemCode,iMoney)";
                        strSQL += "values(" + m_ScheduleID + ",'" + cCode + "'," + iMoney.ToString( CultureInfo.InvariantCulture ) + ")";
                    }
                    myAryAddSql.Add( strSQL );
                    #endregion
                }
                #endregion


                if ( myAryAddSql.Count > 0 )
                {
                    string msgStr = "";
                    // On success, the header ID is looked up by date so later saves update this
                    // header. The grids are then reloaded in mode 1 to show what was stored.
                    if ( Common.Data.ExecuteNonQueryMulti( myAryAddSql ) )
                    {
                        msgStr = GetMsg( "msg_save_success" );
                        if ( msgStr.ToLower() == "not found" ) msgStr = "保存成功！";
                        System.Windows.Forms.MessageBox.Show( msgStr );
                        btnSave.Enabled = true;
                        if ( m_ScheduleID == 0 )
                        {
                            m_ScheduleID = Common.ParseToInt32( Common.Data.GetOneResult( "select ID from dbo.COST_Schedule where iType = 1 and istatus =1 and DailyDate = '" + dateTimePicker1.Value.ToString() + "'" ) );
                        }
                        getdata( 1 );
                    }
                    else
                    {
                        msgStr = GetMsg( "msg_save_failure" );
                        if ( msgStr.ToLower() == "not found" ) msgStr = "保存失败！";
                        System.Windows.Forms.MessageBox.Show( msgStr );
                        btnSave.Enabled = true;
                    }
                }
            }
            catch ( Exception ex )
            {
                // Any exception shows its full text and re-enables the button, so the user can
                // retry.
                System.Windows.Forms.MessageBox.Show( ex.ToString() );
                btnSave.Enabled = true;
            }
        }
        #endregion

        #region 导出上表
        /// <summary>
        /// 导出上表
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnExport_Click( object sender, EventArgs e )
        {
            string unitName = "";
            // The name of the department with code '001' is used as a prefix for the default file
            // name.
            string strSQL = "select cDeptName from dbo.sb_Department where cDeptCode ='001'";
            unitName = Common.Data.GetOneResult( strSQL );

            Excel.ApplicationClass objApp = null;
            Excel.Workbook objWorkBk = null;
            Excel.Worksheet objWorkSheet = null;
            Excel.Range range = null;

            #region 导出Excel
            try
            {
                SaveFileDialog sfd = new SaveFileDialog();
                // AddExtension appends .xls when the user types a bare name, and CheckPathExists
                // makes the dialog reject a folder that does not exist.
                sfd.AddExtension = true;
                sfd.CheckPathExists = true;
                sfd.Filter = "Excel文件(*.xls)|*.xls";
                sfd.DefaultExt = ".xls";
                // The default name is the unit name, then 材料附表, then the date as yyyyMMdd, then
                // .xls.
                sfd.FileName = unitName + "材料附表" + m_date.ToString( "yyyyMMdd" ) + ".xls";

                // Cancelling returns before Excel is started. The finally block then finds no
                // workbook and does nothing.
                if ( sfd.ShowDialog() != System.Windows.Forms.DialogResult.OK )
                {
                    return;
                }

                // Turning DisplayAlerts off lets SaveAs overwrite an existing file without Excel
                // asking first.
                objApp = new Excel.ApplicationClass();
                objApp.DisplayAlerts = false;

                objWorkBk = objApp.Workbooks.Add( true );

                object missing = System.Reflection.Missing.Value;


                DataTable dt1 = null;
                DataTable dt2 = new DataTable();
                DataColumn dc = null;

                #region 取结果
                //取结果
                dt1 = ( DataTable )dg1.DataSource;

                // dt2 is a fixed 11-column copy of the bound table, with display names and decimal
                // types. Rows are read by column name from dg1's DataSource, so it carries the
                // values as edited and formatted in the grid, parsed back to numbers.
                dc = new DataColumn( "一级项目", System.Type.GetType( "System.String" ) );
                dt2.Columns.Add( dc );
                dc = new DataColumn( "二级项目", System.Type.GetType( "System.String" ) );
                dt2.Columns.Add( dc );
                dc = new DataColumn( "材料名称", System.Type.GetType( "System.String" ) );
                dt2.Columns.Add( dc );
                dc = new DataColumn( "当日数量", System.Type.GetType( "System.Decimal" ) );
                dt2.Columns.Add( dc );
                dc = new DataColumn( "当日金额", System.Type.GetType( "System.Decimal" ) );
                dt2.Columns.Add( dc );
                dc = new DataColumn( "本周数量", System.Type.GetType( "System.Decimal" ) );
                dt2.Columns.Add( dc );
                dc = new DataColumn( "本周金额", System.Type.GetType( "System.Decimal" ) );
                dt2.Columns.Add( dc );
                dc = new DataColumn( "月累计数量", System.Type.GetType( "System.Decimal" ) );
                dt2.Columns.Add( dc );
                dc = new DataColumn( "月累计金额", System.Type.GetType( "System.Decimal" ) );
                dt2.Columns.Add( dc );
                dc = new DataColumn( "本财年数量", System.Type.GetType( "System.Decimal" ) );
                dt2.Columns.Add( dc );
                dc = new DataColumn( "本财年金额", System.Type.GetType( "System.Decimal" ) );
                dt2.Columns.Add( dc );
                DataRow dr;
                foreach ( DataRow row in dt1.Rows )
                {
                    dr = dt2.NewRow();

                    dr["一级项目"] = row["项目"];
                    dr["二级项目"] = row["子项目"];
                    dr["材料名称"] = row["材料名称"];
                    dr["当日数量"] = Common.ParseStringToDecimal( row["当日数量"].ToString() );
                    dr["当日金额"] = Common.ParseStringToDecimal( row["当日金额"].ToString() );
                    dr["本周数量"] = Common.ParseStringToDecimal( row["本周数量"].ToString() );
                    dr["本周金额"] = Common.ParseStringToDecimal( row["本周金额"].ToString() );
                    dr["月累计数量"] = Common.ParseStringToDecimal( row["月累计数量"].ToString() );
                    dr["月累计金额"] = Common.ParseStringToDecimal( row["月累计金额"].ToString() );
                    dr["本财年数量"] = Common.ParseStringToDecimal( row["本财年数量"].ToString() );
                    dr["本财年金额"] = Common.ParseStringToDecimal( row["本财年金额"].ToString() );

                    dt2.Rows.Add( dr );

                }
                #endregion

                // Worksheets.Add makes the new sheet active, which is why the data loop below can
                // write through objApp.Cells.
                objWorkSheet = ( Excel.Worksheet )objWorkBk.Worksheets.Add( missing, missing, missing, missing );
                objWorkSheet.Name = "材料附表";

                int i = 0;
                //表头
                for ( i = 0; i < dt2.Columns.Count; i++ )
                {
                    // Row 1 holds the headers and data starts at row 2, so table row i goes to
                    // sheet row i + 2 and column j to sheet column j + 1.
                    objWorkSheet.Cells[1, 1 + i] = dt2.Columns[i].ColumnName.ToString();
                }

                for ( i = 0; i < dt2.Rows.Count; i++ )
                {
                    for ( int j = 0; j < dt2.Columns.Count; j++ )
                    {
                        // Only string and decimal values are written. A DBNull, such as an empty
                        // text field in the source, matches neither type and leaves its cell
                        // blank.
                        if ( dt2.Rows[i][j].GetType() == typeof( string ) )
                        {
                            objApp.Cells[i + 2, j + 1] = dt2.Rows[i][j].ToString(); ;
                        }
                        else if ( dt2.Rows[i][j].GetType() == typeof( decimal ) )
                        {
                            objApp.Cells[i + 2, j + 1] = Common.ParseStringToDecimal( dt2.Rows[i][j].ToString() );
                        }
                    }
                }


                int r = Convert.ToInt32( dt2.Rows.Count + 1 );


                // The range spans exactly the 11 columns A to K, plus the header and every data
                // row; for example, 20 data rows give A1:K21.
                range = ( Excel.Range )objWorkSheet.get_Range( "A1:K" + r, System.Type.Missing );

                //表格框及宽度自适应
                range.Columns.AutoFit();
                range.Borders.LineStyle = 1;//COM.XlLineStyle.xlContinuous;
                range.BorderAround(
                  Excel.XlLineStyle.xlContinuous  //'线型
                    , Excel.XlBorderWeight.xlThick  //'边框粗细
                    , Excel.XlColorIndex.xlColorIndexAutomatic  //'颜色
                    , System.Drawing.Color.Black.ToArgb()  //'设置颜色
                           );
                // Freezing panes with SplitRow 1 keeps the header row in view while the sheet is
                // scrolled.
                objApp.ActiveWindow.FreezePanes = false;
                objApp.ActiveWindow.SplitColumn = 0;
                objApp.ActiveWindow.SplitRow = 1;
                objApp.ActiveWindow.FreezePanes = true;

                range.RowHeight = 18; //调整行高


                // The file name comes from the dialog, and the format passed is a normal workbook,
                // matching the .xls extension.
                objWorkBk.SaveAs( sfd.FileName, Excel.XlFileFormat.xlWorkbookNormal,
                          missing, missing, missing, missing, Excel.XlSaveAsAccessMode.xlNoChange,
                          missing, missing, missing, missing, missing );

                string msgStr = GetMsg( "msg_dzd_success" );
                if ( msgStr.ToLower() == "not found" ) msgStr = "导出成功！";
                System.Windows.Forms.MessageBox.Show( msgStr );
            }
            catch ( Exception ex )
            {
                System.Windows.Forms.MessageBox.Show( "导出时出现错误。" + ex.Message.ToString() );
            }
            finally
            {
                // Cleanup runs only when both the workbook and the sheet exist. It closes the
                // workbook, quits Excel and releases the COM references, then runs the collector
                // twice so the released wrappers are finalized and the Excel process can exit.
                if ( objWorkBk != null && objWorkSheet != null )
                {
                    objWorkBk.Close( null, null, null );
                    objApp.Application.Workbooks.Close();
                    objApp.Quit();
                    if (System.Runtime.InteropServices.Marshal.IsComObject( objApp )) System.Runtime.InteropServices.Marshal.ReleaseComObject( objApp );
                    if (System.Runtime.InteropServices.Marshal.IsComObject( objWorkBk )) System.Runtime.InteropServices.Marshal.ReleaseComObject( objWorkBk );  //获取EXCEL的运行状态 可能有时只设置xlApp=null并没有关闭EXCEL.EXE进程
                    if (System.Runtime.InteropServices.Marshal.IsComObject( objWorkSheet )) System.Runtime.InteropServices.Marshal.ReleaseComObject( objWorkSheet );
                    objApp = null;
                    objWorkBk = null;
                    objWorkSheet = null;
                    GC.Collect();
                    GC.Collect();
                }
            }
            #endregion
        }
        #endregion

        #region 导出下表
        /// <summary>
        /// 导出下表
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnExport2_Click( object sender, EventArgs e )
        {
            string unitName = "";
            // Same steps as btnExport_Click, applied to dg2's bound table with a different file
            // and sheet name.
            string strSQL = "select cDeptName from dbo.sb_Department where cDeptCode ='001'";
            unitName = Common.Data.GetOneResult( strSQL );

            Excel.ApplicationClass objApp = null;
            Excel.Workbook objWorkBk = null;
            Excel.Worksheet objWorkSheet = null;
            Excel.Range range = null;

            #region 导出Excel
            try
            {
                SaveFileDialog sfd = new SaveFileDialog();
                sfd.AddExtension = true;
                sfd.CheckPathExists = true;
                sfd.Filter = "Excel文件(*.xls)|*.xls";
                sfd.DefaultExt = ".xls";
                sfd.FileName = unitName + "材料附表上年同期" + m_date.ToString( "yyyyMMdd" ) + ".xls";

                if ( sfd.ShowDialog() != System.Windows.Forms.DialogResult.OK )
                {
                    return;
                }

                objApp = new Excel.ApplicationClass();
                objApp.DisplayAlerts = false;

                objWorkBk = objApp.Workbooks.Add( true );

                object missing = System.Reflection.Missing.Value;


                DataTable dt1 = null;
                DataTable dt2 = new DataTable();
                DataColumn dc = null;

                #region 取结果
                //取结果
                dt1 = ( DataTable )dg2.DataSource;

                // Three columns are copied by name from dg2's bound table: 项目, 备注 and 上年同期材料消耗金额.
                dc = new DataColumn( "项目", System.Type.GetType( "System.String" ) );
                dt2.Columns.Add( dc );
                dc = new DataColumn( "备注", System.Type.GetType( "System.String" ) );
                dt2.Columns.Add( dc );
                dc = new DataColumn( "上年同期材料消耗金额", System.Type.GetType( "System.Decimal" ) );
                dt2.Columns.Add( dc );
                DataRow dr;
                foreach ( DataRow row in dt1.Rows )
                {
                    dr = dt2.NewRow();

                    dr["项目"] = row["项目"];
                    dr["备注"] = row["备注"];
                    dr["上年同期材料消耗金额"] = Common.ParseStringToDecimal( row["上年同期材料消耗金额"].ToString() );

                    dt2.Rows.Add( dr );

                }
                #endregion

                objWorkSheet = ( Excel.Worksheet )objWorkBk.Worksheets.Add( missing, missing, missing, missing );
                objWorkSheet.Name = "材料附表上年同期表";

                int i = 0;
                //表头
                for ( i = 0; i < dt2.Columns.Count; i++ )
                {
                    objWorkSheet.Cells[1, 1 + i] = dt2.Columns[i].ColumnName.ToString();
                }

                for ( i = 0; i < dt2.Rows.Count; i++ )
                {
                    for ( int j = 0; j < dt2.Columns.Count; j++ )
                    {
                        if ( dt2.Rows[i][j].GetType() == typeof( string ) )
                        {
                            objApp.Cells[i + 2, j + 1] = dt2.Rows[i][j].ToString(); ;
                        }
                        else if ( dt2.Rows[i][j].GetType() == typeof( decimal ) )
                        {
                             objApp.Cells[i + 2, j + 1] = Common.ParseStringToDecimal( dt2.Rows[i][j].ToString() );
                        }
                    }
                }

                int r = Convert.ToInt32( dt2.Rows.Count + 1 );
                

                // A to C covers those three columns, with the header plus every data row.
                range = ( Excel.Range )objWorkSheet.get_Range( "A1:C" + r, System.Type.Missing );

                //表格框及宽度自适应
                range.Columns.AutoFit();
                range.Borders.LineStyle = 1;//COM.XlLineStyle.xlContinuous;
                range.BorderAround(
                  Excel.XlLineStyle.xlContinuous  //'线型
                    , Excel.XlBorderWeight.xlThick  //'边框粗细
                    , Excel.XlColorIndex.xlColorIndexAutomatic  //'颜色
                    , System.Drawing.Color.Black.ToArgb()  //'设置颜色
                           );
                objApp.ActiveWindow.FreezePanes = false;
                objApp.ActiveWindow.SplitColumn = 0;
                objApp.ActiveWindow.SplitRow = 1;
                objApp.ActiveWindow.FreezePanes = true;

                range.RowHeight = 18; //调整行高


                objWorkBk.SaveAs( sfd.FileName, Excel.XlFileFormat.xlWorkbookNormal,
                          missing, missing, missing, missing, Excel.XlSaveAsAccessMode.xlNoChange,
                          missing, missing, missing, missing, missing );

                string msgStr = GetMsg( "msg_dzd_success" );
                if ( msgStr.ToLower() == "not found" ) msgStr = "导出成功！";
                System.Windows.Forms.MessageBox.Show( msgStr );
            }
            catch ( Exception ex )
            {
                System.Windows.Forms.MessageBox.Show( "导出时出现错误。" + ex.Message.ToString() );
            }
            finally
            {
                if ( objWorkBk != null && objWorkSheet != null )
                {
                    objWorkBk.Close( null, null, null );
                    objApp.Application.Workbooks.Close();
                    objApp.Quit();
                    if (System.Runtime.InteropServices.Marshal.IsComObject( objApp )) System.Runtime.InteropServices.Marshal.ReleaseComObject( objApp );
                    if (System.Runtime.InteropServices.Marshal.IsComObject( objWorkBk )) System.Runtime.InteropServices.Marshal.ReleaseComObject( objWorkBk );  //获取EXCEL的运行状态 可能有时只设置xlApp=null并没有关闭EXCEL.EXE进程
                    if (System.Runtime.InteropServices.Marshal.IsComObject( objWorkSheet )) System.Runtime.InteropServices.Marshal.ReleaseComObject( objWorkSheet );
                    objApp = null;
                    objWorkBk = null;
                    objWorkSheet = null;
                    GC.Collect();
                    GC.Collect();
                }
            }
            #endregion
        }
        #endregion

        #region 退出
        /// <summary>
        /// 退出
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnExit_Click( object sender, EventArgs e )
        {
            this.Close();
        }
        #endregion

        #region dg2编辑事件
        /// <summary>
        /// dg2编辑事件
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void dg2_AfterEdit( object sender, C1.Win.C1FlexGrid.RowColEventArgs e )
        {
            int row = dg2.Row;
            int col = dg2.Col;

            // Only column 2, the amount, is normalised and totalled. Edits in column 3 just
            // refresh the column widths.
            if ( col == 2 )//材料消耗上年同期费用|备注
            {
                if ( Common.ParseToDecimal( dg2.Rows[row][col].ToString() ) == 0 )
                {
                    dg2.Rows[row][col] = 0;
                }

                #region 数据格式化
                decimal num = 0;
                // Unlike dg1, every amount here is formatted with the edited row's own
                // iDecimalDigit.
                int digit = Common.ParseToInt32( dg2.Rows[row]["iDecimalDigit"].ToString() );

                num = Common.ParseToDecimal( dg2.Rows[row][col].ToString() );

                dg2.Rows[row][col] = Common.ParseDecimalToString( num, digit );
                #endregion

                #region 汇总
                decimal num2 = 0;
                num2 = 0;
                // The last row is the total: rows 1 to Count-2 are summed and written to it with
                // the edited row's digit count. For example, 100 and 50.5 give 150.5 in the total
                // row.
                for ( int i = 1; i < dg2.Rows.Count - 1; i++ )
                {
                    num2 = num2 + Common.ParseStringToDecimal( dg2.Rows[i][col].ToString() );
                }
                dg2.Rows[dg2.Rows.Count - 1][col] = Common.ParseDecimalToString( num2, digit );
                #endregion
            }

            SetColWidth2();
        }

        #endregion

        #region 拆分瓶移动事件
        /// <summary>
        /// 拆分瓶移动事件
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void splitContainer1_SplitterMoved( object sender, SplitterEventArgs e )
        {
        }
        #endregion

        #region 语言切换
        /// <summary>
        /// 语言切换
        /// </summary>
        public override void ResetText()
        {
            // Reapplies the column captions for the new language to both grids after the base text
            // reset.
            base.ResetText();
            ResetColumnNames( ref dg1 );
            ResetColumnNames( ref dg2 );
        }
        #endregion

        /// <summary>
        /// 转化货币
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void checkBox1_CheckedChanged( object sender, EventArgs e )
        {
            // Toggling the currency box reloads with the current mode, and in mode 2 a ticked box
            // adds @p_Rate. Setting Checked from code, as the GetExportList methods do, raises
            // this event too whenever the value changes.
            getdata( m_operate );
        }

        /// <summary>
        /// 导入
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void btnImport_Click( object sender, EventArgs e )
        {
            #region 打开Excel
            Excel.ApplicationClass objApp = null;
            Excel.Workbook objWorkBk = null;
            Excel.Worksheet objWorkSheet = null;
            string strTemp = "";
            try
            {
                OpenFileDialog objTempFileDialog = new OpenFileDialog();
                strTemp = GetMsg( "msg_FrmScheduleMaterial_ImportTitle" );
                if ( strTemp.ToLower() == "not found" )
                    strTemp = "导入材料附表";
                objTempFileDialog.Title = strTemp;
                // Both .xlsx and .xls files can be picked. Cancelling returns before Excel is
                // started.
                objTempFileDialog.Filter = "Excel文件(*.xlsx)|*.xlsx|Excel文件(*.xls)|*.xls";
                if ( objTempFileDialog.ShowDialog() != DialogResult.OK ) return;
                objApp = new Excel.ApplicationClass();

                //---------------根据返回的文件名的字符串，命名对应的Excel.Workbook对象fileName菜单获取文件路径的属性
                string filePath = objTempFileDialog.FileName;
                if ( filePath == null || filePath == "" ) return;
                objApp.DisplayAlerts = false;//设置禁止弹出保存和覆盖的询问提示框
                object missing = System.Reflection.Missing.Value;
                // Excel is started and the file opened on the UI thread, and only the first
                // worksheet is handed to the worker.
                objWorkBk = objApp.Workbooks.Open( filePath, missing, missing, missing, missing, missing, missing, missing, missing, missing, missing, missing, missing, missing, missing );
                objWorkSheet = ( Excel.Worksheet )objWorkBk.Worksheets[1];
                // Import, Collect and Save stay disabled and the status panel stays shown until
                // Import_Complete re-enables them, so no save can run on the same schedule while
                // the import writes.
                this.btnImport.Enabled = false;
                this.btnCollect.Enabled = false;
                this.btnSave.Enabled = false;
                this.pnlStatus.Visible = true;
                AsyncCallback importCallBack = new AsyncCallback( Import_Complete );
                // Runs Import_Click on a thread-pool thread, passing copies of the current
                // m_ScheduleID and m_date, and calls Import_Complete when it ends. Excel is closed
                // by Import_Click's finally block, not here.
                m_Import.BeginInvoke( objApp, objWorkBk, objWorkSheet, m_ScheduleID, m_date, importCallBack, null );
            }
            catch ( Exception ex )
            {
                // Only failures before the worker starts reach this handler. The worker reports
                // its own errors through its returned string.
                strTemp = GetMsg( "msg_FrmScheduleMaterial_ImportError" );
                if ( strTemp.ToLower() == "not found" )
                    strTemp = "导入材料附表时出现错误！";
                System.Windows.Forms.MessageBox.Show( strTemp + ex.Message.ToString() );
            }
            #endregion
        }

        /// <summary>
        /// 导入
        /// </summary>
        /// <param name="AppExcel"></param>
        /// <param name="objWorkBook"></param>
        /// <param name="tempSheet"></param>
        /// <param name="m_ScheduleID"></param>
        /// <param name="m_date"></param>
        /// <returns></returns>
        private static string Import_Click( Excel.ApplicationClass AppExcel, Excel.Workbook objWorkBook, Excel.Worksheet tempSheet, int m_ScheduleID, DateTime m_date )
        {
            // A plain form instance supplies the GetMsg lookups, because this static method has no
            // form of its own.
            ZhiBanCommon.Form frm = new ZhiBanCommon.Form();
            #region 导入变量

            string strSQL = "";
            DataTable dtImportData = new DataTable();

            string tempvalue1 = "";
            string tempvalue2 = "";
            string tempvalue3 = "0";
            string tempvalue4 = "0";
            string tempvalue5 = "";

            // Row 1 must hold the headers, and data rows begin at row 2.
            int row1 = 1;//标题行
            int row2 = 2;//数据起始行

            // The format message is prepared first, so every header mismatch below can return it
            // at once.
            string strMsg = frm.GetMsg( "msg_FrmScheduleMaterial_ImportMsg" );
            if ( strMsg.ToLower() == "not found" )
                strMsg = "当前列标题格式不正确，项目、材料名称、项目编号、当日数量、当日金额、备注！";

            string err = strMsg;

            int rowsCount = 0;

            #endregion


            #region 取列标题格式验证
            try
            {
                // Columns 1, 3, 4, 5, 6 and 7 of the header row must read 项目, 材料名称, 项目编号, 当日数量,
                // 当日金额 and 备注 exactly; column 2 is neither checked nor read. The first mismatch
                // returns the format message, and the finally block still closes Excel.
                if ( ( ( Excel.Range )tempSheet.Cells[row1, 1] ).Value2 != null )
                    tempvalue1 = ( ( Excel.Range )tempSheet.Cells[row1, 1] ).Value2.ToString(); ;//项目
                if ( tempvalue1 != "项目" )
                {
                    return err;
                }

                if ( ( ( Excel.Range )tempSheet.Cells[row1, 3] ).Value2 != null )
                    tempvalue2 = ( ( Excel.Range )tempSheet.Cells[row1, 3] ).Value2.ToString(); ;//材料名称
                if ( tempvalue2 != "材料名称" )
                {
                    return err;
                }

                if ( ( ( Excel.Range )tempSheet.Cells[row1, 4] ).Value2 != null )
                    tempvalue1 = ( ( Excel.Range )tempSheet.Cells[row1, 4] ).Value2.ToString(); ;//项目编号
                if ( tempvalue1 != "项目编号" )
                {
                    return err;
                }

                if ( ( ( Excel.Range )tempSheet.Cells[row1, 5] ).Value2 != null )
                    tempvalue3 = ( ( Excel.Range )tempSheet.Cells[row1, 5] ).Value2.ToString(); ;//当日数量
                if ( tempvalue3 != "当日数量" )
                {
                    return err;
                }

                if ( ( ( Excel.Range )tempSheet.Cells[row1, 6] ).Value2 != null )
                    tempvalue4 = ( ( Excel.Range )tempSheet.Cells[row1, 6] ).Value2.ToString(); ;//当日金额
                if ( tempvalue4 != "当日金额" )
                {
                    return err;
                }

                if ( ( ( Excel.Range )tempSheet.Cells[row1, 7] ).Value2 != null )
                    tempvalue5 = ( ( Excel.Range )tempSheet.Cells[row1, 7] ).Value2.ToString(); ;//备注
                if ( tempvalue5 != "备注" )
                {
                    return err;
                }


                #region  构建导入表格
                // The staging table keeps every field as text. Numbers are parsed only later, when
                // the SQL is built.
                dtImportData.Columns.Add( "材料名称" );
                dtImportData.Columns.Add( "项目编号" );
                dtImportData.Columns.Add( "当日数量" );
                dtImportData.Columns.Add( "当日金额" );
                dtImportData.Columns.Add( "备注" );
                #endregion
                #endregion


                #region 取列值

                row2 = 2;//数据起始行
                DataRow myrow;
                // Reads up to the last row of the sheet's used range. Blank cells keep the
                // defaults reset on each pass: empty text, and "0" for both numbers.
                while ( !( row2 > tempSheet.UsedRange.Rows.Count ) )
                {
                    tempvalue2 = "";
                    tempvalue1 = "";
                    tempvalue3 = "0";
                    tempvalue4 = "0";
                    tempvalue5 = "";
                    if ( ( ( Excel.Range )tempSheet.Cells[row2, 3] ).Value2 != null )
                        tempvalue2 = ( ( Excel.Range )tempSheet.Cells[row2, 3] ).Value2.ToString(); ;//材料名称
                    if ( ( ( Excel.Range )tempSheet.Cells[row2, 4] ).Value2 != null )
                        tempvalue1 = ( ( Excel.Range )tempSheet.Cells[row2, 4] ).Value2.ToString(); ;//项目编号
                    if ( ( ( Excel.Range )tempSheet.Cells[row2, 5] ).Value2 != null )
                        tempvalue3 = ( ( Excel.Range )tempSheet.Cells[row2, 5] ).Value2.ToString(); ;//当日数量
                    if ( ( ( Excel.Range )tempSheet.Cells[row2, 6] ).Value2 != null )
                        tempvalue4 = ( ( Excel.Range )tempSheet.Cells[row2, 6] ).Value2.ToString(); ;//当日金额
                    if ( ( ( Excel.Range )tempSheet.Cells[row2, 7] ).Value2 != null )
                        tempvalue5 = ( ( Excel.Range )tempSheet.Cells[row2, 7] ).Value2.ToString(); ;//备注

                    // A row is skipped when it has no item code and both numbers are still "0", so
                    // a row carrying only a name or memo is dropped as well. Any code, or either
                    // number other than "0", keeps the row.
                    if ( string.IsNullOrEmpty( tempvalue1 ) && tempvalue3 == "0" && tempvalue4 == "0" )
                    {
                    }
                    else
                    {
                        myrow = dtImportData.NewRow();
                        myrow["材料名称"] = tempvalue2;
                        myrow["项目编号"] = tempvalue1;
                        myrow["当日数量"] = tempvalue3;
                        myrow["当日金额"] = tempvalue4;
                        myrow["备注"] = tempvalue5;
                        dtImportData.Rows.Add( myrow );
                        rowsCount++;
                    }

                    row2++;
                }
                #endregion

                // A sheet with valid headers but no kept rows returns the no-data message without
                // touching the database.
                if ( rowsCount == 0 )
                {
                    strMsg = frm.GetMsg( "msg_FrmScheduleMaterial_ImportNoData" );
                    if ( strMsg.ToLower() == "not found" )
                        strMsg = "导入的材料附表没有数据！";
                    return strMsg;
                }

                #region 写入数据库

                bool bInsertMaterialYear = false;
                DataTable mydt = null;

                System.Collections.ArrayList myAryAddSql = new System.Collections.ArrayList();

                string cCode = "";//编码
                string cName = "";//材料名称
                decimal iQuantity = 0;
                decimal iMoney = 0;
                string cMemo = "";//备注

                int m_Create = 0;
                // The creator ID is looked up the same way as in Save.
                strSQL = "select sysPerID from dbo.sb_person2_0 where cFeature1='" + SqlText( Common.CurrentPersonCode ) + "' and cFeature90<>1";

                m_Create = Common.ParseToInt32( Common.Data.GetOneResult( strSQL ) );

                #region 判断是否保存
                // Same duplicate-date rule as Save, but the date is sent as yyyy-MM-dd from the
                // m_date argument.
                if ( m_ScheduleID == 0 )//判断是否保存
                {
                    strSQL = "select 1 from dbzhiban.dbo.COST_Schedule where DailyDate='"
                    + m_date.ToString( "yyyy-MM-dd" )
                    + "' and iType=1";
                    strSQL = Common.Data.GetOneResult( strSQL );
                    if ( strSQL == "1" )
                    {
                        strMsg = frm.GetMsg( "msg_FrmScheduleMaterial_Exist", m_date.ToString( "yyyy-MM-dd" ) );
                        if ( strMsg.ToLower() == "not found" )
                            strMsg = m_date.ToString( "yyyy-MM-dd" ) + "材料附表已存在，不能再次保存";
                        return strMsg;
                    }
                }
                #endregion

                if ( m_ScheduleID == 0 )
                {
                    // The new header goes first, so IDENT_CURRENT in the following inserts refers
                    // to it, and bInsertMaterialYear is set so the second table gets its rows as
                    // well.
                    strSQL = "insert into dbo.COST_Schedule(iType,DailyDate,istatus,cCreater,dCreateDate,cModifier,dModifyDate)";
                    strSQL += "values(1,'" + m_date.ToString( "yyyy-MM-dd" ) + "',1,'" + m_Create + "',getdate(),'" + m_Create + "',getdate())";
                    myAryAddSql.Add( strSQL );
                    bInsertMaterialYear = true;
                }
                else
                {
                    strSQL = "update dbo.COST_Schedule set cModifier='" + m_Create + "',dModifyDate=getdate() where ID=" + m_ScheduleID;
                    myAryAddSql.Add( strSQL );
                    strSQL = "delete from dbo.COST_Schedule_MaterialName where SDID =" + m_ScheduleID;
                    myAryAddSql.Add( strSQL );
                    if ( mydt != null )
                    {
                        bInsertMaterialYear = true;
                        strSQL = "delete from dbo.COST_Schedule_MaterialLastYear where SDID =" + m_ScheduleID;
                        myAryAddSql.Add( strSQL );
                    }
                }

                #region 表1insert
                //A循环行
                for ( int i = 0; i < dtImportData.Rows.Count; i++ )
                {
                    //编码
                    cCode = SqlText( dtImportData.Rows[i]["项目编号"].ToString() );

                    //当日数量
                    iQuantity = Common.ParseStringToDecimal( dtImportData.Rows[i]["当日数量"].ToString() );
                    //当日金额
                    iMoney = Common.ParseStringToDecimal( dtImportData.Rows[i]["当日金额"].ToString() );
                    //备注
                    cMemo = SqlText( dtImportData.Rows[i]["备注"].ToString() );

                    // Imported rows follow the same naming rule as the grid save: only M002 and
                    // M004 rows keep a material name.
                    if ( cCode == "M002" || cCode == "M004" )
                    {
                        //材料名称
                        cName = SqlText( dtImportData.Rows[i]["材料名称"].ToString() );
                    }
                    else
                    {
                        cName = "";
                    }

                    #region 拼SQL
                    if ( m_ScheduleID == 0 )
                    {
                        strSQL = "insert into dbo.COST_Schedule_MaterialName(SDID,cItemCode,cName,iQuantity,iMoney,cMemo)";
                        if ( cName == "" )
                        {
                            strSQL += "values(IDENT_CURRENT('dbZhiBan.dbo.COST_Schedule'),'" + cCode + "',NULL," + iQuantity.ToString( CultureInfo.InvariantCulture ) + "," + iMoney.ToString( CultureInfo.InvariantCulture ) + ",'" + cMemo + "')";
                        }
                        else
                        {
                            strSQL += "values(IDENT_CURRENT('dbZhiBan.dbo.COST_Schedule'),'" + cCode + "','" + cName + "'," + iQuantity.ToString( CultureInfo.InvariantCulture ) + "," + iMoney.ToString( CultureInfo.InvariantCulture ) + ",'" + cMemo + "')";
                        }
                    }
                    else
                    {
                        strSQL = "insert into dbo.COST_Schedule_MaterialName(SDID,cItemCode,cName,iQuantity,iMoney,cMemo)";
                        if ( cName == "" )
                        {
                            strSQL += "values(" + m_ScheduleID + ",'" + cCode + "',NULL," + iQuantity.ToString( CultureInfo.InvariantCulture ) + "," + iMoney.ToString( CultureInfo.InvariantCulture ) + ",'" + cMemo + "')";
                        }
                        else
                        {
                            strSQL += "values(" + m_ScheduleID + ",'" + cCode + "','" + cName + "'," + iQuantity.ToString( CultureInfo.InvariantCulture ) + "," + iMoney.ToString( CultureInfo.InvariantCulture ) + ",'" + cMemo + "')";
                        }
                    }
                    myAryAddSql.Add( strSQL );
                    #endregion
                }
                #endregion

                #region 表2insert
                if ( bInsertMaterialYear )
                {
                    if ( mydt == null )
                    {
                        if ( m_ScheduleID == 0 )
                        {
                            // Seeds the second table for the new header with one row, amount 0,
                            // per code from COST_DailyReport_Item that passes the DRTID, bDel and
                            // bUse filter, in iOrder order, as part of the same batch.
                            strSQL = "insert into dbo.COST_Schedule_MaterialLastYear(SDID,cItemCode,iMoney)";
                            strSQL += "select (IDENT_CURRENT('dbZhiBan.dbo.COST_Schedule')), cCode,0 iValue from COST_DailyReport_Item where DRTID =3 and bDel =0 and bUse =1 order by iOrder";
                        }
                        else
                        {
                            strSQL = "insert into dbo.COST_Schedule_MaterialLastYear(SDID,cItemCode,iMoney)";
                            strSQL += "select " + m_ScheduleID + ", cCode,0 iValue from COST_DailyReport_Item where DRTID =3 and bDel =0 and bUse =1 order by iOrder";
                        }

                        myAryAddSql.Add( strSQL );
                    }
                    else
                    {

                        //A循环行
                        for ( int i = 1; i < mydt.Rows.Count; i++ )
                        {
                            //编码
                            cCode = SqlText( mydt.Rows[i]["cCode"].ToString() );

                            //材料消耗金额
                            iMoney = Common.ParseStringToDecimal( mydt.Rows[i][2].ToString() );
                            //备注
                            cMemo = mydt.Rows[i]["备注"].ToString();


                            #region 拼SQL
                            if ( m_ScheduleID == 0 )
                            {
                                strSQL = "insert into dbo.COST_Schedule_MaterialLastYear(SDID,cItemCode,iMoney)";
                                strSQL += "values(IDENT_CURRENT('dbZhiBan.dbo.COST_Schedule'),'" + cCode + "'," + iMoney.ToString( CultureInfo.InvariantCulture ) + ")";
                            }
                            else
                            {
                                strSQL = "insert into dbo.COST_Schedule_MaterialLastYear(SDID,cItemCode,iMoney)";
                                strSQL += "values(" + m_ScheduleID + ",'" + cCode + "'," + iMoney.ToString( CultureInfo.InvariantCulture ) + ")";
                            }
                            myAryAddSql.Add( strSQL );
                            #endregion
                        }
                    }
                }
                #endregion

                if ( myAryAddSql.Count > 0 )
                {
                    if ( Common.Data.ExecuteNonQueryMulti( myAryAddSql ) )
                    {
                        if ( m_ScheduleID == 0 )
                        {
                            // This changes only the by-value parameter. The form's field is
                            // refreshed by Import_Complete's own lookup by date.
                            m_ScheduleID = Common.ParseToInt32( Common.Data.GetOneResult( "select IDENT_CURRENT('dbo.COST_Schedule')" ) );
                        }
                        // The returned string is the only result; Import_Complete shows it in a
                        // message box.
                        strMsg = frm.GetMsg( "msg_FrmDRList_BatchImportMsg5" );
                        if ( strMsg.ToLower() == "not found" )
                            strMsg = "导入成功！";
                        return strMsg;
                    }
                    else
                    {
                        strMsg = frm.GetMsg( "msg_FrmDRList_BatchImportMsg4" );
                        if ( strMsg.ToLower() == "not found" )
                            strMsg = "导入失败！";
                        return strMsg;
                    }
                }
                else
                {
                    strMsg = frm.GetMsg( "msg_FrmDRList_BatchImportMsg4" );
                    if ( strMsg.ToLower() == "not found" )
                        strMsg = "导入失败！";
                    return strMsg;
                }
                #endregion
            }
            catch ( Exception ex )
            {
                strMsg = frm.GetMsg( "msg_FrmScheduleMaterial_ImportError" );
                if ( strMsg.ToLower() == "not found" )
                    strMsg = "导入材料附表时出现错误！";
                return ( strMsg + ex.Message.ToString() );
            }
            finally
            {
                // finally runs on every return above, including the header-check exits, so Excel
                // is quit and its COM objects are released however the import ends.
                if ( objWorkBook != null && tempSheet != null )
                {
                    objWorkBook.Close( null, null, null );
                    AppExcel.Application.Workbooks.Close();
                    AppExcel.Quit();
                    if (System.Runtime.InteropServices.Marshal.IsComObject( AppExcel )) System.Runtime.InteropServices.Marshal.ReleaseComObject( AppExcel );
                    if (System.Runtime.InteropServices.Marshal.IsComObject( objWorkBook )) System.Runtime.InteropServices.Marshal.ReleaseComObject( objWorkBook );  //获取EXCEL的运行状态 可能有时只设置xlApp=null并没有关闭EXCEL.EXE进程
                    if (System.Runtime.InteropServices.Marshal.IsComObject( tempSheet )) System.Runtime.InteropServices.Marshal.ReleaseComObject( tempSheet );
                    AppExcel = null;
                    objWorkBook = null;
                    tempSheet = null;
                    GC.Collect();
                    GC.Collect();
                }
            }
        }

        private void Import_Complete( IAsyncResult ia )
        {
            // Called from the pool thread once Import_Click has finished.
            if ( !ia.IsCompleted ) return;

            // EndInvoke on the same delegate returns Import_Click's message string.
            string tempStr = m_Import.EndInvoke( ia ).ToString();
            // Button and grid updates are marshalled to the UI thread through dg1.Invoke, because
            // this callback does not run on that thread.
            MethodInvoker method = delegate()
            {
                this.btnImport.Enabled = true;
                this.btnCollect.Enabled = true;
                this.btnSave.Enabled = true;
                
                string strSQL;
                // Re-reads the header ID by date, which picks up a header the import just
                // inserted, then reloads the grids in mode 1.
                strSQL = "select ID from dbo.COST_Schedule where iType = 1 and istatus =1 and DailyDate = '" + m_date + "'";
                m_ScheduleID = Convert.ToInt32( YCH.DataBase.Tools.GetNum( Common.Data.GetOneResult( strSQL ) ) );

                getdata( 1 );

                this.pnlStatus.Visible = false;
            };
            if ( dg1.InvokeRequired ) dg1.Invoke( method );
            else method();
            // The message is shown after the grids are reloaded, from the callback thread.
            MessageBox.Show( tempStr );
        }

        public ZhiBanCommon.MyC1FlexGrid GetExportList1(string sDate,int chkbox)
        {
            // Loads the view-mode data for sDate and returns dg1 without showing the form. The
            // picker is set, but m_date is left as it was.
            dateTimePicker1.Value = Convert.ToDateTime(sDate);
            checkBox1.Visible = true;
            // A chkbox value of 1 ticks the currency box, and any other value clears it. A change
            // raises checkBox1_CheckedChanged, which reloads once with m_operate before the
            // explicit getdata(2) below.
            if (chkbox == 1)
            {
                checkBox1.Checked = true;
            }
            else
            {
                checkBox1.Checked = false;
            }
            string strSQL;
            // Unlike in Load, the date text here is quote-escaped through SqlText. A zero rate
            // clears and disables the box, so the load runs without conversion.
            strSQL = "select iExchangeRate from COST_DailyReport_Value where iType=0 and DailyDate='" + SqlText(sDate) + "'";
            m_rate = Convert.ToDecimal(YCH.DataBase.Tools.GetNum(Common.Data.GetOneResult(strSQL)));
            if (m_rate == 0)
            {
                checkBox1.Checked = false;
                checkBox1.Enabled = false;
            }
            // SetStyle chooses the visible columns and number formatting from m_operate, not from
            // this iType, so the layout follows whatever mode the form was given.
            getdata(2);
            return dg1;
        }
        public ZhiBanCommon.MyC1FlexGrid GetExportList2(string sDate, int chkbox)
        {
            // Same steps as GetExportList1, returning dg2 instead.
            dateTimePicker1.Value = Convert.ToDateTime(sDate);
            checkBox1.Visible = true;
            if (chkbox == 1)
            {
                checkBox1.Checked = true;
            }
            else
            {
                checkBox1.Checked = false;
            }
            string strSQL;
            strSQL = "select iExchangeRate from COST_DailyReport_Value where iType=0 and DailyDate='" + SqlText(sDate) + "'";
            m_rate = Convert.ToDecimal(YCH.DataBase.Tools.GetNum(Common.Data.GetOneResult(strSQL)));
            if (m_rate == 0)
            {
                checkBox1.Checked = false;
                checkBox1.Enabled = false;
            }
            getdata(2);
            return dg2;
        }
    }
}

/*
 * Builds, edits, views or approves a report summary grid. The caller sets the public fields first:
 * m_dDate, m_iType or m_iType_Real, m_iCollectType, m_DRID and HuiLv. Load then reads them.
 * m_iCollectType picks the mode, and the fallback titles show 1 = summary, 2 = modify, 3 = view
 * and 4 = approve. Each mode sets the window title from a localized message and toggles buttons.
 * Summary and modify modes fill dg1 through CollectData, which runs a stored procedure and binds
 * its first result table to the grid. View mode goes through showdata, and approval mode calls
 * SearchData and then ComputeFormula once per value column.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Data;
using C1.Win.C1FlexGrid;
using System.Windows.Forms;
using TELLEVAN.DataBase;
using ZhiBanCommon;
using TELLEVAN;
using Microsoft.Win32;


namespace DailyReport.DailyReport
{
	public partial class FrmDRCollect : ZhiBanCommon.Form
	{
	    public FrmDRCollect()
		{
            InitializeComponent();

		}
        /// <summary>
        /// Report date chosen by the caller. In summary mode, Load may move it back one year before
        /// collecting, and later steps use the shifted value.
        /// </summary>
        public DateTime m_dDate; 
        /// <summary>
        /// Keeps the date exactly as the caller passed it, copied in Load before m_dDate can be
        /// shifted back a year.
        /// </summary>
        private DateTime m_RealDate;
        private SplitContainer splitContainer1;
        private Button btnCollect;
        private Button btnImportLastYear;
        private Label lblDate;
        private TextBox txtDate;
        private Panel panel1;
        private RichTextBox txtMemo;
        private Label lblMemo;
        private Button btnExit;
        private Button btnSubmit;
        private Button btnSave;
        private MyC1FlexGrid dg1;
        private ContextMenuStrip contextMenuStrip1;
        private ToolStripMenuItem 复制ToolStripMenuItem;
        private Button btnExport;
        private Button btnMaterial;
        private Button btnElectricityFees;
        private Button btnArtificial;
        private Button btnShenPiStatus_SP;
        private Button btnAgree;
        private Button btnNoAgree;
        private Button btnReport;
        private RichTextBox txtShenPiYiJian;
        private Label lblShenPiYiJian;
        private Button btnSubmitShenHeYiJian;
        private MyC1FlexGrid dg;
        private Panel pnlStatus;
        private Label lblStatus;
        internal PictureBox picRunning;
        private Button btnShenPiStatus_SP2;
        private CheckBox checkBox1;
        private ToolStripMenuItem 查看明细ToolStripMenuItem;
        private Button btnExportALL;
        /// <summary>
        /// Delegate bound to the Collect_Click handler.
        /// </summary>
        m_ExecQuery m_Query = new m_ExecQuery(Collect_Click);
        /// <summary>
        /// Report kind, 0 to 3, which picks the title text and the column layout. View mode takes
        /// its title from m_iType_Real, while showdata's formula branch still tests m_iType.
        /// </summary>
        public int m_iType = 0; 
        public int m_iType_Real = 0;
        /// <summary>
        /// Mode selector read by Load: 1 summary, 2 modify, 3 view, 4 approve, going by each
        /// branch's fallback title.
        /// </summary>
        public int m_iCollectType = 1; 
        /// <summary>
        /// Bill id passed to the approval-permission procedure in mode 4; it stays -1 unless the
        /// caller sets it.
        /// </summary>
        public decimal m_DRID = -1;
        public decimal HuiLv = 1;
        private int m_PersonID = 0;
        private int m_isLastYearImport = 0;
        private string msg = "";
		/// <summary>
		/// View mode reads this from the type-0 record for the same date; a zero value unchecks and
		/// disables checkBox1.
		/// </summary>
		public decimal m_rate = 0;
        /// <summary>
        /// Filled at Load from the parameter table; isnull turns a null parameter value into "0".
        /// </summary>
        public string m_IsUsedNCC = "0";
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. O'Neil
        /// becomes O''Neil. Convert.ToString(null) gives an empty string, so a null value yields
        /// ''.
        /// </summary>
        private static string SqlQuote(object value)
        {
            return Convert.ToString(value).Replace("'", "''");
        }
		
		/// <summary>
		/// Runs once when the form opens. It needs the mode fields set beforehand, because it
		/// branches on them straight away and loads the grid for the chosen mode.
		/// </summary>
		private void FrmDRCollect_Load(object sender, EventArgs e)
		{
            m_IsUsedNCC = Common.Data.GetOneResult("select isnull(参数,'0') from 参数表 where 参数名称 ='是否启用ERP-NCC接口'");
			m_RealDate=m_dDate;
            string Title = "日报表汇总";
			//根据汇报权限\确定是否为可编辑区
            string strSQL = "select sysPerID " +
                            "from dbo.sb_person2_0 " +
                            "where cFeature1='" + SqlQuote(Common.CurrentPersonCode) + "' " +
                            "and cFeature90<>1";//不是离职人员
            // The person id comes from the first column of the first row of the lookup above.
            m_PersonID = Common.ParseToInt32(Common.Data.GetOneResult(strSQL));
			
			
			txtDate.Text = m_dDate.ToString("yyyy-MM-dd");
			if (m_iCollectType == 1)
			{ 
				// Each title lookup asks GetMsg for a localized text. The lowercase "not found"
				// test catches a missing key, and a fixed Chinese title is used instead.
				if (m_iType == 0) {
                    msg = this.GetMsg("msg_FrmDRCollect_HZ_iType0");
                    if (msg.ToLower() == "not found")
                        msg = "日报表汇总";
                    Title = msg; 
                }
				else if (m_iType == 1)
				{
                    msg = this.GetMsg("msg_FrmDRCollect_HZ_iType1");
                    if (msg.ToLower() == "not found")
                        msg = "月调整汇总";
                    Title = msg;
				}
				else if (m_iType == 2)
				{
                    msg = this.GetMsg("msg_FrmDRCollect_HZ_iType2");
                    if (msg.ToLower() == "not found")
                        msg = "周调整汇总";
                    Title = msg;
				}
				else if (m_iType == 3)
				{
                    msg = this.GetMsg("msg_FrmDRCollect_HZ_iType3");
                    if (msg.ToLower() == "not found")
                        msg = "天调整汇总"; 
                    Title = msg;
				}            
				this.Text = Title;
                // In summary mode Save is usable, Submit is shown but disabled, and both export
                // buttons are hidden.
                btnSave.Visible = true;
                btnSave.Enabled = true;
                btnSubmit.Visible = true;
                btnSubmit.Enabled = false;
				btnExport.Visible=false;
                btnExportALL.Visible = false;
       
				String strSQL1 = "";
				// strSQL1 is reused to hold the query result. "1" means last year's type-0 row
				// exists, or that the check was skipped because the import button is hidden or the
				// type is not 0.
				if (m_iType == 0)
				{
					if (btnImportLastYear.Visible == true)
					{
						// Looks for a saved type-0 report one year before m_dDate, using the full
						// timestamp format stored in DailyDate.
						strSQL1 = "select 1 from COST_DailyReport_Value where iType=" + m_iType + " and DailyDate='" + m_dDate.AddYears(-1).ToString("yyyy-MM-dd HH:mm:ss") + "'";
						strSQL1 = Common.Data.GetOneResult(strSQL1);
					}
					else
					{
						strSQL1 = "1";
					}
				}
				else
				{
					strSQL1 = "1";
				}
				// When last year's row is missing, the form switches to import mode: the date
				// moves back a year, Collect is disabled and Import Last Year is enabled.
				// Otherwise only Collect is available.
				if (strSQL1 != "1")
				{
					m_dDate = m_dDate.AddYears(-1);
					btnCollect.Enabled = false;
					btnImportLastYear.Enabled = true;
				}
				else
				{
					btnCollect.Enabled = true;
					btnImportLastYear.Enabled = false;
				}
				//形成报表结构、取得归集的基本数据
                CollectData(m_dDate,m_iType,0,m_iCollectType);
			}
            else if (m_iCollectType == 2)//修改
            {
                if (m_iType == 0)
                {
                    msg = this.GetMsg("msg_FrmDRCollect_MD_iType0");
                    if (msg.ToLower() == "not found")
                        msg = "日报表修改";
                    Title = msg;
                }
                else if (m_iType == 1)
                {
                    msg = this.GetMsg("msg_FrmDRCollect_MD_iType1");
                    if (msg.ToLower() == "not found")
                        msg = "月调整修改";
                    Title = msg; 
                }
                else if (m_iType == 2)
                {
                    msg = this.GetMsg("msg_FrmDRCollect_MD_iType2");
                    if (msg.ToLower() == "not found")
                        msg = "周调整修改";
                    Title = msg;
                }
                else if (m_iType == 3)
                {
                    msg = this.GetMsg("msg_FrmDRCollect_MD_iType3");
                    if (msg.ToLower() == "not found")
                        msg = "天调整修改";
                    Title = msg;
                }
                this.Text = Title;
                btnSave.Visible = true;
                btnSave.Enabled = true;
                btnSubmit.Visible = true;
                btnSubmit.Enabled = false;
                btnExport.Visible = false;
                btnExportALL.Visible = false;
                // Importing last year's data is not offered when modifying an existing report.
                btnImportLastYear.Enabled = false;
                //形成报表结构、取得归集的基本数据
                CollectData(m_dDate,m_iType,0,m_iCollectType);

                // Reads the rate stored with the saved report for this date and type; isnull turns
                // a null rate into 0.
                HuiLv =System.Convert.ToDecimal( Common.Data.GetOneResult("select isnull(iExchangeRate,0) from " +
                                                                            "COST_DailyReport_Value " +
                                                                            "where DailyDate='" + m_dDate.ToString("yyyy-MM-dd") + "' " +
                                                                            "and iType=" + m_iType + ""));
            }
            else if (m_iCollectType == 3)
            {
                if (m_iType_Real == 0)
                {
                    msg = this.GetMsg("msg_FrmDRCollect_Show_iType0");
                    if (msg.ToLower() == "not found")
                        msg = "日报表查看";
                    Title = msg; 
                }
                else if (m_iType_Real == 1)
                {
                    msg = this.GetMsg("msg_FrmDRCollect_Show_iType1");
                    if (msg.ToLower() == "not found")
                        msg = "月调整查看";
                    Title = msg;
                }
                else if (m_iType_Real == 2)
                {
                    msg = this.GetMsg("msg_FrmDRCollect_Show_iType2");
                    if (msg.ToLower() == "not found")
                        msg = "周调整查看";
                    Title = msg;
                }
                else if (m_iType_Real == 3)
                {
                    msg = this.GetMsg("msg_FrmDRCollect_Show_iType3");
                    if (msg.ToLower() == "not found")
                        msg = "天调整查看";
                    Title = msg;
                }
                this.Text = Title;

                // View mode hides Collect and Import and shows the approval-status button. It
                // moves both status buttons onto the Exit button's row.
                btnCollect.Visible = false;
                btnImportLastYear.Visible = false;
                btnShenPiStatus_SP.Visible = true;
                btnShenPiStatus_SP.Top = btnExit.Top;
                btnShenPiStatus_SP2.Top = btnExit.Top;
                checkBox1.Visible = true;

                // The date is concatenated with DateTime's default string format here, unlike the
                // yyyy-MM-dd format used elsewhere in Load.
                strSQL = "select iExchangeRate from COST_DailyReport_Value where iType=0 and DailyDate='" + m_dDate + "'";
                m_rate = Convert.ToDecimal(TELLEVAN.DataBase.Tools.GetNum(Common.Data.GetOneResult(strSQL)));
                if (m_rate == 0)
                {
                    checkBox1.Checked = false;
                    checkBox1.Enabled = false;
                }
                // showdata loads and computes the grid, so view mode never calls CollectData.
                showdata();

            }
            else if (m_iCollectType == 4)
            {
                if (m_iType == 0)
                {
                    msg = this.GetMsg("msg_FrmDRCollect_SP_iType0");
                    if (msg.ToLower() == "not found")
                        msg = "日报表审批";
                    Title = msg; 
                }
                else if (m_iType == 1)
                {
                    msg = this.GetMsg("msg_FrmDRCollect_SP_iType1");
                    if (msg.ToLower() == "not found")
                        msg = "月调整审批";
                    Title = msg; 
                }
                else if (m_iType == 2)
                {
                    msg = this.GetMsg("msg_FrmDRCollect_SP_iType2");
                    if (msg.ToLower() == "not found")
                        msg = "周调整审批";
                    Title = msg; 
                }
                else if (m_iType == 3)
                {
                    msg = this.GetMsg("msg_FrmDRCollect_SP_iType3");
                    if (msg.ToLower() == "not found")
                        msg = "天调整审批";
                    Title = msg; 
                }
                this.Text = Title;

                btnCollect.Visible = false;
                btnImportLastYear.Visible = false;
                btnShenPiStatus_SP.Visible = true;

                int iFlag = 0;
                // The procedure returns a permission flag for this bill and the current person,
                // and the buttons below follow it. Any value other than 1, 2 or 3 leaves the
                // buttons as the designer set them.
                strSQL = "HD_sp_DailyReport_GetBillOperate @p_BillID=" + m_DRID
                    + ",@p_PersonCode='" + SqlQuote(Common.CurrentPersonCode) + "'";
                iFlag = Converter.ParseToInt32(Common.Data.GetOneResult(strSQL));
                // Flag 1 hides every approval action and locks the opinion box. Flag 2 leaves only
                // the submit-opinion button.
                if (iFlag == 1)
                {
                    btnAgree.Visible = false;
                    btnNoAgree.Visible = false;
                    btnSubmitShenHeYiJian.Visible = false;
                    txtShenPiYiJian.Enabled = false;
                }
                else if (iFlag == 2)
                {
                    btnAgree.Visible = false;
                    btnNoAgree.Visible = false;
                    btnSubmitShenHeYiJian.Visible = true;
                }
                else if (iFlag == 3)//能审批同意或不同意
                {
                    btnAgree.Visible = true;
                    btnNoAgree.Visible = true;
                    btnSubmitShenHeYiJian.Visible = false;
                }

                lblShenPiYiJian.Visible = true;
                txtShenPiYiJian.Visible = true;
                // Exit takes the report button's vertical position, since the approval buttons now
                // occupy the panel.
                btnExit.Top = btnReport.Top;

                SearchData(m_dDate, m_iType, m_iCollectType);
                // After loading, the approval view recomputes the formula columns with a day count
                // of 1: columns 4 to 6 for type 0 and columns 4 to 9 for type 1.
                if (m_iType == 0)
                {
                    for (int i = 4; i < 7; i++)
                    {
                        ComputeFormula(i, 0, -1,1);
                    }
                }
                else if (m_iType == 1)
                {
                    for (int i = 4; i < 10; i++)
                    {
                        ComputeFormula(i, 0, -1,1);
                    }
                }

            }
			txtDate.Text = m_dDate.ToString("yyyy-MM-dd");
			
		}
        /// <summary>
        /// Loads the saved report with SearchData using m_iType_Real. It then fills each value
        /// column through ComputeFormula, passing as the day count the number of days from the
        /// start of that column's period up to m_dDate.
        /// </summary>
        private void showdata()
        {
            String strSQL = "";
            //查看数据
            SearchData(m_dDate, m_iType_Real, m_iCollectType);
            // m_days is not reset inside the loop. When a period query returns no row, the column
            // reuses the previous column's day count.
            int m_days = 1;
            DataTable dtDate = new DataTable();

            #region 计算公式
            if (m_iType == 0)
            {
                for (int i = 4; i < 9; i++)
                {
                    // Column 4 covers the report day alone, so it uses one day.
                    if (i == 4)//当月 
                    {
                        m_days = 1;
                    }
                    else
                    {
                        // Columns 5, 6 and 7 ask HD_fn_DailyReport_GetKJQJ for the period with
                        // modes 2, 1 and 0. Column 8 builds a window one year back, from the
                        // mode-0 start to the mode-3 end, both shifted by a year.
                        if (i == 5)
                        {
                            strSQL = "select beginDate,endDate from " +
                                     "dbo.HD_fn_DailyReport_GetKJQJ('" + m_dDate + "',2)";
                        }
                        else if (i == 6)
                        {
                            strSQL = "select beginDate,endDate from " +
                                     "dbo.HD_fn_DailyReport_GetKJQJ('" + m_dDate + "',1)";
                        }
                        else if (i == 7)
                        {
                            strSQL = "select beginDate,endDate from " +
                                     "dbo.HD_fn_DailyReport_GetKJQJ('" + m_dDate + "',0)";
                        }
                        else if (i == 8)
                        {
                            strSQL = "declare @p_Date datetime";
                            strSQL += " declare @endDate_Day datetime";
                            strSQL += " set @p_Date='" + m_dDate + "'";
                            strSQL += " select @endDate_Day=endDate from dbo.HD_fn_DailyReport_GetKJQJ(@p_Date,3)";
                            strSQL += " select DATEADD(year,-1,beginDate),DATEADD(year,-1,@endDate_Day) ";
                            strSQL += " from dbo.HD_fn_DailyReport_GetKJQJ(@p_Date,0)";
                        }
                        dtDate = Common.Data.GetDataTable(strSQL);
                        if (dtDate.Rows.Count != 0)
                        {
                            DateTime m_beginDate = Convert.ToDateTime(dtDate.Rows[0][0].ToString());
                            DateTime m_endDate = m_dDate;

                            // Column 8's start is a year earlier, so the end date is moved back a
                            // year as well to count days over the matching span.
                            if (i == 8)
                                m_endDate = m_endDate.AddYears(-1);

                            // The count is inclusive. If the period starts 10 days before the end
                            // date, S.Days is 10 and m_days is 11.
                            TimeSpan S = m_endDate - m_beginDate;
                            m_days = S.Days + 1;
                        }
                    }
                    ComputeFormula(i, 0, -1, m_days);
                }
            }
            else if (m_iType == 1)
            {
                for (int i = 4; i < 10; i++)
                {
                    // Type 1 uses the mode-1 period for columns 4 to 6 and the mode-0 period for
                    // columns 7 to 9.
                    if (i == 4 || i == 5 || i == 6)
                    {
                        strSQL = "select beginDate,endDate from " +
                                 "dbo.HD_fn_DailyReport_GetKJQJ('" + m_dDate + "',1)";
                    }
                    else if (i == 7 || i == 8 || i == 9)
                    {
                        strSQL = "select beginDate,endDate from " +
                                 "dbo.HD_fn_DailyReport_GetKJQJ('" + m_dDate + "',0)";
                    }
                    dtDate = Common.Data.GetDataTable(strSQL);
                    if (dtDate.Rows.Count != 0)
                    {
                        DateTime m_beginDate = Convert.ToDateTime(dtDate.Rows[0][0].ToString());
                        DateTime m_endDate = m_dDate;
                        TimeSpan S = m_endDate - m_beginDate;
                        m_days = S.Days + 1;
                    }

                    //月累计(调整前)
                    if (i == 6)
                    {
                        for (int j = 1; j < dg1.Rows.Count; j++)
                        {
                            int iDecimalDigit = TELLEVAN.Converter.ParseToInt32(dg1.Rows[j]["iDecimalDigit2"]);
                            dg1.Rows[j][6] = Common.ParseDecimalToString(Common.ParseStringToDecimal(dg1.Rows[j][5].ToString()) - Common.ParseStringToDecimal(dg1.Rows[j][4].ToString()), iDecimalDigit);                            
                        }
                    }
                    //月累计(调整后)
                    if (i == 9)
                    {
                        for (int j = 1; j < dg1.Rows.Count; j++)
                        {
                            int iDecimalDigit = TELLEVAN.Converter.ParseToInt32(dg1.Rows[j]["iDecimalDigit2"]);
                            dg1.Rows[j][9] = Common.ParseDecimalToString(Common.ParseStringToDecimal(dg1.Rows[j][8].ToString()) - Common.ParseStringToDecimal(dg1.Rows[j][7].ToString()), iDecimalDigit);
                        }
                    }
                    ComputeFormula(i, 0, -1, m_days);
                    
                }
            }
            #endregion
            //百分比符号
            for (int i = 1; i < dg1.Rows.Count; i++)
            {
                if (dg1.Rows[i]["单位"].ToString() == "%")
                {
                    for (int j = 4; j < 10; j++)
                    {
                        dg1.Rows[i][j] = dg1.Rows[i][j].ToString() + "%";
                    }
                }
            }
        }
        /// <summary>
        /// Runs HD_sp_DailyReport_Collect for the given date, type, collect flag and mode, plus the
        /// current language and HuiLv. It binds the first result table to dg1 and puts the first
        /// cell of the second table into the memo. When the grid has data rows, it sets the column
        /// layout and cell styles for the report type.
        /// </summary>
        private void CollectData(DateTime dDate, int iType, int bCollect,int iCollectType)
        {
            String strSQL = "";  
            DataTable dtDate = new DataTable();
          
            DataSet ds = new DataSet();
            // Opens the shared connection if it is closed, before the procedure call.
            if ((Common.Data.GetConnection() as System.Data.IDbConnection).State == System.Data.ConnectionState.Closed)
                (Common.Data.GetConnection() as System.Data.IDbConnection).Open();
            // The date is sent with its time part in yyyy-MM-dd HH:mm:ss form. The language goes
            // through SqlQuote, while the numeric arguments are concatenated as they are.
            strSQL = "dbzhiban.dbo.HD_sp_DailyReport_Collect @p_Date='" + dDate.ToString("yyyy-MM-dd HH:mm:ss") + "',"
                + "@p_Type=" + iType + ","
                + "@p_Collect=" + bCollect + ","
                + "@p_CollectType=" + iCollectType + ","
                + "@p_Language='" + SqlQuote(Common.CurrentLanguage) + "',"          
                + "@p_HuiLv=" + HuiLv + "";
            ds = Common.Data.GetDataSet(strSQL);
            if (ds.Tables.Count > 0)
            {
                dg1.DataSource = ds.Tables[0];
                // Column captions are reset right after binding, because the data table replaces
                // the grid's columns.
                this.ResetColumnNames(ref dg1);
            }
            if (ds.Tables.Count > 1)
            {
                if(ds.Tables[1].Rows.Count>0)
                   txtMemo.Text = ds.Tables[1].Rows[0][0].ToString();
            }
            // Count above 1 means at least one data row beyond the header. With no data, styling
            // and the adjustment calculations are skipped.
            if (dg1.Rows.Count > 1)
            {
                SetItemStyle();
                #region
                // Monthly adjustment layout: only columns 5 and 7 can be edited, and every column
                // after 7 is hidden.
                if (iType == 1)
                {

                    dg1.Cols[4].Width = 150;
                    dg1.Cols[5].Width = 150; 
                    dg1.Cols[6].Width = 150; //当月(调整前)
                    dg1.Cols[7].Width = 200;//调整金额
                    for (int i = 0; i < dg1.Cols.Count; i++)
                    {
                        if (i == 5 || i == 7)
                        {
                            dg1.Cols[i].AllowEditing = true;
                        }
                        else
                        {
                            dg1.Cols[i].AllowEditing = false;
                        }
                        if (i > 7)
                            dg1.Cols[i].Visible = false;

                    }
                    for (int j = 1; j < dg1.Rows.Count; j++)
                    {

                        int bModify = Converter.ParseToInt32(dg1.Rows[j]["bModify2"].ToString());
                        // Each row gets its own style. Rows whose bModify2 is not 1 get the
                        // control background colour, and all styled cells are right-aligned across
                        // columns 4 to 6.
                        CellStyle style = dg1.Styles.Add("Decimalstyle" + j);
                        if (bModify != 1)
                            style.BackColor = System.Drawing.SystemColors.Control;

                        style.TextAlign = TextAlignEnum.RightCenter;
                        CellRange cr = dg1.GetCellRange(j, 4);
                        cr.Style = style;
                        CellRange cr1 = dg1.GetCellRange(j, 5);
                        cr1.Style = style;
                        CellRange cr2 = dg1.GetCellRange(j, 6);
                        cr2.Style = style;
                    }
                    // In modify mode, column 6 is formatted with the row's decimal count and
                    // trailing zeros are then trimmed. With 2 digits, 1234.50 becomes "1,234.50",
                    // then "1,234.5". 1234.00 becomes "1,234.00", then "1,234.", then "1,234".
                    if (m_iCollectType == 2)
                    {
                        for (int j = 1; j < dg1.Rows.Count; j++)
                        {

                            int iDecimalDigit = Converter.ParseToInt32(dg1.Rows[j]["iDecimalDigit2"]);
                            dg1.Rows[j][6] = string.Format("{0:N" + iDecimalDigit + "}", Converter.ParseToDecimal(dg1.Rows[j][6]));

                            // Trimming only when digits exceed 0 stops an integer such as "1,200"
                            // from losing its zeros.
                            if (iDecimalDigit > 0)
                            {
                                dg1.Rows[j][6] = dg1.Rows[j][6].ToString().TrimEnd('0').TrimEnd('.');
                            }

                        }
                    }

                    int iROWNumber = 0;
                    String ItemCode = "";
                    DataTable OldData = new DataTable();
                    DataSet dsGetData = new DataSet();
                    // Fetches the monthly data with GetSearchData, and the pre-adjustment values
                    // are copied in only when it returns exactly two tables.
                    dsGetData = GetSearchData(m_dDate, 1, 1);
                    if (dsGetData.Tables.Count == 2)
                    {
                            int m_Days = 1;
                            // Day count from the start of the mode-1 period to m_dDate, inclusive.
                            // Without a period row it stays 1.
                            strSQL = "select beginDate,endDate from " +
                                     "dbo.HD_fn_DailyReport_GetKJQJ('" + m_dDate + "',1)";

                            dtDate = Common.Data.GetDataTable(strSQL);
                            if (dtDate.Rows.Count != 0)
                            {
                                DateTime m_beginDate = Convert.ToDateTime(dtDate.Rows[0][0].ToString());
                                DateTime m_endDate = m_dDate;
                                TimeSpan S = m_endDate - m_beginDate;
                                m_Days = S.Days + 1;
                            }
                            OldData = dsGetData.Tables[0];
                            for (int i = 1; i < dg1.Rows.Count; i++)
                            {
                                ItemCode = dg1.Rows[i]["ItemCode2"].ToString();

                                // Rows are matched on ItemCode2. A grid row with no match in the
                                // fetched data keeps its collected values.
                                DataRow[] PostdrCols = OldData.Select("ItemCode2='" + ItemCode + "'");
                                iROWNumber = PostdrCols.Length;

                                int iDecimalDigit = Converter.ParseToInt32(dg1.Rows[i]["iDecimalDigit2"]);
                                if (iROWNumber > 0)
                                {
                                    // For item D195, the pre-adjustment month value is taken from
                                    // the fiscal-year cumulative column rather than the monthly
                                    // one.
                                    if (ItemCode == "D195")
                                    {
                                        dg1.Rows[i]["当月累计(调整前)"] = Common.ParseDecimalToString(Common.ParseStringToDecimal(PostdrCols[0]["本财年累计(调整前)"].ToString()), iDecimalDigit);
                                    }
                                    else
                                    {
                                        dg1.Rows[i]["当月累计(调整前)"] = Common.ParseDecimalToString(Common.ParseStringToDecimal(PostdrCols[0]["当月累计(调整前)"].ToString()), iDecimalDigit);
                                    }


                                    // The matched row's formula and modify flag are copied too, so
                                    // the ComputeFormula call below uses the saved pre-adjustment
                                    // formulas.
                                    dg1.Rows[i]["cFormula"] = PostdrCols[0]["cFormula"].ToString();
                                    dg1.Rows[i]["bModify2"] = PostdrCols[0]["bModify2"].ToString();
                                }
                            }
                            ComputeFormula(4, 0, -1, m_Days);//根据公式计算

                            //计算调整后的值 
                            for (int i = 1; i < dg1.Rows.Count; i++)
                            {
                                // Before the adjusted column is computed, every row switches to
                                // its adjustment formula and modify flag from the TZ columns.
                                dg1.Rows[i]["cFormula"] = dg1.Rows[i]["cFormulaTZ"];
                                dg1.Rows[i]["bModify2"] = dg1.Rows[i]["bModify2TZ"];
                            }
                            for (int i = 1; i < dg1.Rows.Count; i++)
                            {
                                int iDecimalDigit = Converter.ParseToInt32(dg1.Rows[i]["iDecimalDigit2"]);
                                // Adjusted value = pre-adjustment value + adjustment amount,
                                // rounded to the row's digits. For example, 100 + 25 gives 125
                                // when the row has 0 digits.
                                dg1.Rows[i]["当月累计(调整后)"] = Common.ParseDecimalToString(Common.ParseStringToDecimal(dg1.Rows[i]["当月累计(调整前)"].ToString())
                                    + Common.ParseStringToDecimal(dg1.Rows[i]["调整金额"].ToString()), iDecimalDigit);
                            }
                            // Column 5 is then recomputed with the adjustment formulas and the
                            // same day count as column 4.
                            ComputeFormula(5, 0, -1, m_Days);//根据公式计算
                    }


                }
                else
                {
                    // For other types, columns 4 and 5 are editable, later columns are hidden, and
                    // only column 4 gets the per-row style.
                    dg1.Cols[4].Width = 150;
                    dg1.Cols[5].Width = 200;
                    for (int i = 0; i < dg1.Cols.Count; i++)
                    {
                        if (i == 4 || i == 5)
                        {
                            dg1.Cols[i].AllowEditing = true;
                        }
                        else
                        {
                            dg1.Cols[i].AllowEditing = false;
                        }
                        if (i > 5)
                            dg1.Cols[i].Visible = false;
                    }
                    for (int j = 1; j < dg1.Rows.Count; j++)
                    {

                        int bModify = Converter.ParseToInt32(dg1.Rows[j]["bModify2"].ToString());
                        CellStyle style = dg1.Styles.Add("Decimalstyle" + j);
                        if (bModify != 1)
                            style.BackColor = System.Drawing.SystemColors.Control;

                        style.TextAlign = TextAlignEnum.RightCenter;
                        CellRange cr = dg1.GetCellRange(j, 4);
                        cr.Style = style;
                    }
                    // Column 4 uses the same format-and-trim step as column 6 above, in modify
                    // mode only.
                    if (m_iCollectType == 2)
                    {
                        for (int j = 1; j < dg1.Rows.Count; j++)
                        {

                            int iDecimalDigit = Converter.ParseToInt32(dg1.Rows[j]["iDecimalDigit2"]);
                            dg1.Rows[j][4] = string.Format("{0:N" + iDecimalDigit + "}", Converter.ParseToDecimal(dg1.Rows[j][4]));

                            if (iDecimalDigit > 0)
                            {
                                dg1.Rows[j][4] = dg1.Rows[j][4].ToString().TrimEnd('0').TrimEnd('.');
                            }

                        }
                    }
                }
                #endregion
            }
        }
    }
    
}

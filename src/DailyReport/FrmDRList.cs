/*
 * Lists daily cost reports by date and drives their collection, adjustment, editing, viewing,
 * deletion and bulk import from Excel. A query fills the left grid with rows that carry a date, a
 * weekday and a report status. Clicking a left row loads that date's report values into the right
 * grid and stores the date in m_dDate; the right-grid menu handlers act on that stored date. The
 * left-grid menu handlers check database state before opening FrmDRCollect with a type and a mode,
 * then reload both grids. Bulk import reads the first worksheet on a thread-pool thread, builds an
 * XML document of per-date item values and passes it to a stored procedure; a completion callback
 * then restores the buttons on the UI thread.
 */
using System;
using Excel = Microsoft.Office.Interop.Excel;
using System.Collections;
using System.Collections.Generic;
using C1.Win.C1FlexGrid;
using ZhiBanCommon;
using TELLEVAN.CommonClass;
using System.Reflection;
using TELLEVAN;

namespace DailyReport.DailyReport
{
    /// <summary>
    /// Form with two grids side by side. The left grid lists report dates for the chosen range. The
    /// right grid lists the report values for the left grid's selected date.
    /// </summary>
    public class FrmDRList : ZhiBanCommon.Form
    {
        /// <summary>
        /// Date of the left row last loaded by getdata_left. 修改, 查看 and 删除 use it for the
        /// right-grid row instead of reading a date from dgRight, so it must be set before those
        /// menus act.
        /// </summary>
        DateTime m_dDate;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Button btnQuery;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.DateTimePicker dateTimePickerEnd;
        private System.Windows.Forms.DateTimePicker dateTimePickerBegin;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.SplitContainer splitContainer1;
        private System.Windows.Forms.Label lblTips;
        private ZhiBanCommon.MyC1FlexGrid dgLeft;
        private ZhiBanCommon.MyC1FlexGrid dgRight;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip1;
        private System.Windows.Forms.ToolStripMenuItem 日报表ToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem 月调整ToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem 周调整ToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem 天调整ToolStripMenuItem;
        private System.Windows.Forms.ContextMenuStrip contextMenuStrip2;
        private System.Windows.Forms.ToolStripMenuItem 查看ToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem 修改ToolStripMenuItem;
        private System.Windows.Forms.Button btnBatchImportDR;
        private System.Windows.Forms.Panel pnlStatus;
        private System.Windows.Forms.Label lblStatus;
        internal System.Windows.Forms.PictureBox picRunning;
        private System.Windows.Forms.Button btnDelBatchImportDR;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.ToolStripMenuItem 删除ToolStripMenuItem;
        /// <summary>
        /// Signature of the background import. It gets the open Excel application, workbook and
        /// sheet plus the importing person's ID, and returns the message shown to the user.
        /// </summary>
        private delegate string m_ExecQuery(Excel.ApplicationClass AppExcel, Excel.Workbook objWorkBook, Excel.Worksheet tempSheet, int m_PersonID);
        /// <summary>
        /// Bound to the static import method so it can be set in a field initializer. Because the
        /// method is static it touches no control of this form, which is what lets it run off the
        /// UI thread through BeginInvoke.
        /// </summary>
        m_ExecQuery m_Query = new m_ExecQuery(BatchImportDR_Click);
        /// <summary>
        /// Left-grid row index captured on the last click. Every reload after a dialog closes uses
        /// it to refresh the right grid for the same row, even if the left grid's current row has
        /// moved.
        /// </summary>
        int m_CurrentIndex = 0;
        /// <summary>
        /// sysPerID of the logged-in person, resolved in FrmDRList_Load. It is passed to the batch
        /// import save procedure. It stays 0 if the lookup yields nothing that parses.
        /// </summary>
        int m_PersonID = 0;
        /// <summary>
        /// Shared buffer for localized message text. Each handler overwrites it before showing a
        /// message box.
        /// </summary>
        string msg = "";
        private System.ComponentModel.IContainer components = null;
        public FrmDRList()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Sets the default query range from the database clock rather than the local one. The end
        /// is the server's yesterday. The begin is the start of the finance month that yesterday
        /// belongs to. Both pickers are capped at yesterday, so no date after it can be picked.
        /// </summary>
        private void FrmDRList_Load(object sender, EventArgs e)
        {
            // Yesterday on the database server, returned as a string. Both picker defaults are
            // derived from it.
            string date = ZhiBanCommon.Common.Data.GetOneResult("select DATEADD(DD,-1,GETDATE())");
            // Two steps. First find which finance month yesterday falls in, then take that month's
            // first day, which can lie in the previous calendar month.
            dateTimePickerBegin.Value = TELLEVAN.CommonClass.ModCommon.get_SingleMonthFinanceBeginDate(TELLEVAN.CommonClass.ModCommon.get_ShouldInFinanceMonth(date));
            dateTimePickerEnd.Value = Convert.ToDateTime(date);
            dateTimePickerBegin.MaxDate = dateTimePickerEnd.Value;
            dateTimePickerEnd.MaxDate = dateTimePickerEnd.Value;

            //获取当前登录人的ID
            string strsql = "select sysPerID from dbo.sb_person2_0 where cFeature1='" + (Common.CurrentPersonCode ?? "").Replace("'", "''") + "' and cFeature90<>1";
            // Login code is matched against cFeature1, with single quotes doubled so the literal
            // stays intact; rows with cFeature90 equal to 1 are excluded.
            m_PersonID = Common.ParseToInt32(Common.Data.GetOneResult(strsql));
        }

        private void btnQuery_Click(object sender, EventArgs e)
        {
            getdata();
        }

        /// <summary>
        /// Reloads the left grid for the picker range and the current language through a stored
        /// procedure. The status code and Chinese weekday columns are hidden rather than removed,
        /// because the menu handlers read them by name from each row. The label shows the last
        /// update time held in cFree9 of the COST_DailyReport row with ID 1, in SQL style 20
        /// (yyyy-mm-dd hh:mi:ss).
        /// </summary>
        private void getdata()
        {
            string strsql = "dbo.HD_sp_DailyReport_GetDRList_Left @p_BeginDate='" + dateTimePickerBegin.Value.ToString("yyyy-MM-dd") + "',@p_EndDate='" + dateTimePickerEnd.Value.ToString("yyyy-MM-dd") + "',@p_Language='" + (Common.CurrentLanguage ?? "").Replace("'", "''") + "'";
            System.Data.DataTable dt = ZhiBanCommon.Common.Data.GetDataTable(strsql);
            dgLeft.DataSource = dt;
            dgLeft.Cols["日报表状态编号"].Visible = false;
            dgLeft.Cols["星期中文"].Visible = false;
            // Serial numbers go in before column names are reset. Both helpers act on the freshly
            // bound data source.
            ZhiBanCommon.Common.SetSerial(dgLeft);
            base.ResetColumnNames(ref dgLeft);
            label3.Text = "日报表项目最后更新时间：" + ZhiBanCommon.Common.Data.GetOneResult("select convert(varchar(20),cFree9,20) from COST_DailyReport where ID=1");
        }

        private void dgLeft_Click(object sender, EventArgs e)
        {
            // Stored before loading so that later reloads after a dialog closes return to this
            // row.
            m_CurrentIndex = dgLeft.Row;
            getdata_left(m_CurrentIndex);
        }

        /// <summary>
        /// Loads the right grid with every report value row for the selected left-row date. Each
        /// row is joined to its type name, its status name, and the names of the creator, modifier,
        /// submitter and final approver. It does nothing for index 0, which is the grid's fixed
        /// header row, so a header click leaves the right grid unchanged.
        /// </summary>
        private void getdata_left(int index)
        {
            if (index > 0)
            {
                DateTime dDate = Convert.ToDateTime(dgLeft.Rows[index]["日期"].ToString());
                m_dDate = dDate;
                // For week and day adjustments (iType 2 and 3) the status column is shown blank.
                // Their editability is judged from the same day's daily report instead, as 修改
                // does. Missing people or statuses fall back to empty text through the left joins
                // and isnull.
                string strsql = @"
                        select B.ID,A.cCode 类型编号,A.cText 类型,C.cCode 状态编号,case when B.iType=2 or B.iType=3 then '' else C.cText end 状态,cast(B.iExchangeRate as float) 汇率,isnull(D.cFeature3,'') 创建人,CONVERT(varchar(100),B.dCreateDate, 20) 创建时间,isnull(E.cFeature3,'') 最后修改人,CONVERT(varchar(100),B.dModifyDate, 20) 最后修改时间,isnull(F.cFeature3,'') 提交人,CONVERT(varchar(100),B.dSubmitDate, 20) 提交时间,isnull(G.cFeature3,'') 最后审批人,CONVERT(varchar(100),B.dApproverDate, 20) 最后审批时间,isnull(B.cApproverExplain,'') 审批意见
                        from dbo.COST_DailyReport_Value B 
                            inner join dbo.sb_NormalType A on A.cType='COST_DailyReportType' and A.cCode=cast(B.iType as varchar) 
                            left join dbo.sb_NormalType C on isnull(B.istatus,0) = C.cCode and C.cType='COST_DailyReportStatus'
                            left join dbo.sb_Person2_0 D on isnull(B.cCreater,0) = D.sysPerID
                            left join dbo.sb_Person2_0 E on isnull(B.cModifier,0) = E.sysPerID
                            left join dbo.sb_Person2_0 F on isnull(B.cSubmitter,0) = F.sysPerID
                            left join dbo.sb_Person2_0 G on isnull(B.cFinalApprover,0) = G.sysPerID
                        where DailyDate='" + dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                // Sorting by type code puts the daily report (type 0) first, followed by the
                // month, week and day adjustments.
                strsql = strsql + " order by A.cCode";
                System.Data.DataTable dt = ZhiBanCommon.Common.Data.GetDataTable(strsql);
                dgRight.DataSource = dt;
                dgRight.Cols["ID"].Visible = false;
                dgRight.Cols["类型编号"].Visible = false;
                dgRight.Cols["状态编号"].Visible = false;
                ZhiBanCommon.Common.SetSerial(dgRight);
                base.ResetColumnNames(ref dgRight);
            }
        }

        /// <summary>
        /// Decides which collect menu items may be used. All four are disabled first, and all four
        /// are then enabled together or not at all. They are enabled when no non-imported daily
        /// report (iType 0) exists yet. Otherwise they are enabled only when the selected date is
        /// exactly one day after the latest non-imported daily report in status 3, 5 or 6. For
        /// example, if that latest date is D, the menu is live only on the row for D plus one day.
        /// The click handlers still run their own checks.
        /// </summary>
        private void contextMenuStrip1_Opening(object sender, System.ComponentModel.CancelEventArgs e)
        {
            日报表ToolStripMenuItem.Enabled = false;
            月调整ToolStripMenuItem.Enabled = false;
            周调整ToolStripMenuItem.Enabled = false;
            天调整ToolStripMenuItem.Enabled = false;
            int index = dgLeft.Row;
            if (index > 0)
            {
                int iStatus = Converter.ParseToInt32(dgLeft.Rows[index]["日报表状态编号"].ToString());
                string strsql = "select 1 from dbo.COST_DailyReport_Value where isnull(iImported,0)=0 and iType=0";
                // GetOneResult gives the first cell as a string; the code treats "" as no row
                // found.
                strsql = Common.Data.GetOneResult(strsql);
                if (strsql != "1")
                {
                    日报表ToolStripMenuItem.Enabled = true;
                    月调整ToolStripMenuItem.Enabled = true;
                    周调整ToolStripMenuItem.Enabled = true;
                    天调整ToolStripMenuItem.Enabled = true;
                }
                else if (iStatus != 3 || iStatus != 5 || iStatus != 6)
                {
                    DateTime dDate = Convert.ToDateTime(dgLeft.Rows[index]["日期"].ToString());
                    // DATEADD on max(DailyDate) returns the next day, or NULL when no report
                    // qualifies. The code reads that case as "".
                    strsql = "select DATEADD(DD,1,max(DailyDate)) from dbo.COST_DailyReport_Value where iType=0 and istatus in(3,5,6) and isnull(iImported,0)=0";
                    strsql = Common.Data.GetOneResult(strsql);
                    if (strsql != "")
                    {
                        // Both sides are formatted to the same text pattern, so the comparison is
                        // exact to the second.
                        if (Convert.ToDateTime(strsql).ToString("yyyy-MM-dd HH:mm:ss") == dDate.ToString("yyyy-MM-dd HH:mm:ss"))
                        {
                            日报表ToolStripMenuItem.Enabled = true;
                            月调整ToolStripMenuItem.Enabled = true;
                            周调整ToolStripMenuItem.Enabled = true;
                            天调整ToolStripMenuItem.Enabled = true;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Collects the daily report (type 0) for the selected date. The report must still be
        /// uncollected (status 0), and the date must be later than every imported daily report.
        /// Before the dialog opens, every schedule type without a completed schedule for that date
        /// is listed. The material, electricity and personnel schedules among them are collected
        /// automatically. If any schedule is still incomplete after that, their names are shown and
        /// the collect dialog is not opened.
        /// </summary>
        private void 日报表ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            int index = dgLeft.Row;
            if (index <= 0)
            {
                // GetMsg returns the text "not found" in some letter case when the key is missing.
                // Every lookup in this form then falls back to a built-in Chinese message.
                msg = GetMsg("msg_FrmDRVerifyList_NotSelect");
                if (msg.ToLower() == "not found")
                    msg = "请选择要操作的记录！";
                System.Windows.Forms.MessageBox.Show(msg);
            }
            else
            {
                int iStatus = Converter.ParseToInt32(dgLeft.Rows[index]["日报表状态编号"].ToString());
                DateTime dDate = Convert.ToDateTime(dgLeft.Rows[index]["日期"].ToString());
                if (iStatus != 0)
                {
                    msg = GetMsg("msg_FrmDRList_MenuMsg1");
                    if (msg.ToLower() == "not found")
                        msg = "日报表必须未汇总！";
                    System.Windows.Forms.MessageBox.Show(msg);
                }
                else
                {
                    // The date is embedded as a T-SQL variable so that the batch below can compare
                    // it with the latest imported daily report.
                    string strsql = "declare @mDate datetime='" + dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                    strsql = strsql + @"--是否允许汇总日报表,0-不允许，1-允许
                    declare @bCollect tinyint=1
                    --导入的日报表中最大的日期
                    declare @maxImportDate datetime
                    select @maxImportDate=max(DailyDate) from COST_DailyReport_Value where iType=0 and iImported=1
                    if((@maxImportDate is not null) and (@maxImportDate>=@mDate))
                    begin
	                    set @bCollect=0
                    end
                    select @bCollect";
                    // The batch returns 1 when nothing was imported, or when all imported dates
                    // are earlier than the selected date. It returns 0 when any imported date is
                    // on or after it.
                    strsql = Common.Data.GetOneResult(strsql);
                    if (strsql != "1")
                    {
                        msg = GetMsg("msg_FrmDRList_MenuMsg2");
                        if (msg.ToLower() == "not found")
                            msg = "汇总日期必须在导入最大日期之后！";
                        System.Windows.Forms.MessageBox.Show(msg);
                    }
                    else
                    {
                        //汇总前，检查日程表，如果日程表未完成，则不允许汇总，反之继续
                        strsql = @"
                    select A.cText
                    from dbo.sb_NormalType A
                        left join dbo.COST_Schedule B on A.cCode=cast(B.iType as varchar) and B.DailyDate='" + dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                        // Lists each schedule type that has no schedule row for the date, or whose
                        // row has status 0 or null. The left join keeps types that have no row at
                        // all.
                        strsql = strsql + " where A.cType='COST_ScheduleType' and isnull(B.istatus,0)=0";
                        FrmDRCollect DRCollect = new FrmDRCollect();
                        DRCollect.m_dDate = Convert.ToDateTime(dDate);
                        DRCollect.m_iType = 0;
                        // Collect mode 1 is the value that each of the four collect handlers
                        // passes. 修改 uses 2 and 查看 uses 3.
                        DRCollect.m_iCollectType = 1;
                        System.Data.DataTable tbl = ZhiBanCommon.Common.Data.GetDataTable(strsql);
                        if (tbl.Rows.Count > 0)
                        {
                            string str = "";
                            for (int i = 0; i < tbl.Rows.Count; i++)
                            {
                                if (str != "")
                                    str = str + ",";
                                str = str + tbl.Rows[i][0].ToString();
                            }
                            // Matching is by substring of the comma-joined type names. Each of the
                            // three known schedules is collected and saved for the same date
                            // through its own form, without showing that form.
                            if (str.Contains("材料附表"))
                            {
                                FrmScheduleMaterial DR = new FrmScheduleMaterial();
                                DR.m_date = Convert.ToDateTime(dgLeft.Rows[index]["日期"].ToString());
                                DR.m_operate = Common.DateTimePickerOperatorEnum.OperatorEnum.Save;
                                DR.CollectAndSaveData(dgLeft.Rows[index]["日期"].ToString());
                            }
                            if (str.Contains("电费附表"))
                            {
                                FrmScheduleElectricityFees DR = new FrmScheduleElectricityFees();
                                DR.m_date = Convert.ToDateTime(dgLeft.Rows[index]["日期"].ToString());
                                DR.m_operate = Common.DateTimePickerOperatorEnum.OperatorEnum.Save;
                                DR.CollectAndSaveData(dgLeft.Rows[index]["日期"].ToString());
                            }
                            if (str.Contains("人员附表"))
                            {
                                FrmScheduleArtificial DR = new FrmScheduleArtificial();
                                DR.m_date = Convert.ToDateTime(dgLeft.Rows[index]["日期"].ToString());
                                DR.m_operate = Common.DateTimePickerOperatorEnum.OperatorEnum.Save;
                                DR.CollectAndSaveData(dgLeft.Rows[index]["日期"].ToString());
                            }
                        }
                        // The same query runs again after the automatic collection, so that only
                        // schedules that are still incomplete block the collect dialog.
                        tbl = ZhiBanCommon.Common.Data.GetDataTable(strsql);
                        if (tbl.Rows.Count > 0)
                        {
                            string str = "";
                            for (int i = 0; i < tbl.Rows.Count; i++)
                            {
                                if (str != "")
                                    str = str + ",";
                                str = str + tbl.Rows[i][0].ToString();
                            }
                            System.Windows.Forms.MessageBox.Show(str);
                        }
                        else
                        {
                            // The grids are reloaded only after the modal dialog closes, so any
                            // status changes it saved show up in the list.
                            DRCollect.ShowDialog();
                            getdata();
                            getdata_left(m_CurrentIndex);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Collects the month adjustment (type 1). The selected left-row date is only used to find
        /// the accounting period returned by HD_fn_DailyReport_GetKJQJ. The adjustment is stored on
        /// the day before that period's beginDate. The collect is refused if a type 1 row already
        /// exists on that derived date.
        /// </summary>
        private void 月调整ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            int index = dgLeft.Row;
            if (index <= 0)
            {
                msg = GetMsg("msg_FrmDRVerifyList_NotSelect");
                if (msg.ToLower() == "not found")
                    msg = "请选择要操作的记录！";
                System.Windows.Forms.MessageBox.Show(msg);
            }
            else
            {
                DateTime dDate = Convert.ToDateTime(dgLeft.Rows[index]["日期"].ToString());
                string strsql = "select dateadd(DD,-1,beginDate) from dbo.HD_fn_DailyReport_GetKJQJ('" + dDate.ToString("yyyy-MM-dd HH:mm:ss") + "',1)";
                // From here on dDate is the derived day before the period start, not the selected
                // row's date. Both the existence check and the dialog use it.
                dDate = Convert.ToDateTime(ZhiBanCommon.Common.Data.GetOneResult(strsql));
                strsql = "select 1 from dbo.COST_DailyReport_Value where iType=1 and DailyDate='" + dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                strsql = Common.Data.GetOneResult(strsql);
                if (strsql == "1")
                {
                    msg = GetMsg("msg_FrmDRList_MenuMsg4");
                    if (msg.ToLower() == "not found")
                        msg = "月调整必须未汇总！";
                    System.Windows.Forms.MessageBox.Show(msg);
                }
                else
                {
                    FrmDRCollect DRCollect = new FrmDRCollect();
                    DRCollect.m_dDate = Convert.ToDateTime(dDate);
                    DRCollect.m_iType = 1;
                    DRCollect.m_iCollectType = 1;
                    DRCollect.ShowDialog();
                    getdata();
                    getdata_left(m_CurrentIndex);
                }
            }
        }

        /// <summary>
        /// Collects the week adjustment (type 2) for the selected date. It is allowed only on rows
        /// whose weekday text is 星期日. It is refused if a week or a day adjustment already exists on
        /// that date, because the two types are exclusive on the same day. It is also refused if
        /// that day's daily report is in any status other than 1 or 4.
        /// </summary>
        private void 周调整ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            int index = dgLeft.Row;
            if (index <= 0)
            {
                msg = GetMsg("msg_FrmDRVerifyList_NotSelect");
                if (msg.ToLower() == "not found")
                    msg = "请选择要操作的记录！";
                System.Windows.Forms.MessageBox.Show(msg);
            }
            else
            {
                int iStatus = Converter.ParseToInt32(dgLeft.Rows[index]["日报表状态编号"].ToString());
                DateTime dDate = Convert.ToDateTime(dgLeft.Rows[index]["日期"].ToString());
                string strWeek = dgLeft.Rows[index]["星期中文"].ToString();
                // The check uses the hidden 星期中文 column that getdata keeps in the left grid, so it
                // depends on the stored procedure's weekday text.
                if (strWeek != "星期日")
                {
                    msg = GetMsg("msg_FrmDRList_MenuMsg5");
                    if (msg.ToLower() == "not found")
                        msg = "周调整时，必须是星期日！";
                    System.Windows.Forms.MessageBox.Show(msg);
                }
                else
                {
                    string strsql = "select 1 from dbo.COST_DailyReport_Value where iType=2 and DailyDate='" + dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                    strsql = Common.Data.GetOneResult(strsql);
                    if (strsql == "1")
                    {
                        msg = GetMsg("msg_FrmDRList_MenuMsg6");
                        if (msg.ToLower() == "not found")
                            msg = "周调整必须未汇总！";
                        System.Windows.Forms.MessageBox.Show(msg);
                    }
                    else
                    {
                        strsql = "select 1 from dbo.COST_DailyReport_Value where iType=3 and DailyDate='" + dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                        strsql = Common.Data.GetOneResult(strsql);
                        if (strsql == "1")
                        {
                            msg = GetMsg("msg_FrmDRList_MenuMsg7");
                            if (msg.ToLower() == "not found")
                                msg = "天调整必须未汇总！";
                            System.Windows.Forms.MessageBox.Show(msg);
                        }
                        else
                        {
                            // Returns the status name of that day's daily report when its status
                            // is not 1 or 4. The empty result, which includes having no daily
                            // report at all, lets the collect go on.
                            strsql = "select B.cText from dbo.COST_DailyReport_Value A inner join dbo.sb_NormalType B on isnull(A.istatus,0)= B.cCode and B.cType='COST_DailyReportStatus' where A.iType=0 and istatus not in(1,4) and DailyDate='" + dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                            strsql = Common.Data.GetOneResult(strsql);
                            if (strsql != "")
                            {
                                // The status name is passed to GetMsg as an argument so the
                                // localized text can include it. The fallback builds the same
                                // sentence in Chinese.
                                msg = GetMsg("msg_FrmDRList_MenuMsg8", strsql);
                                if (msg.ToLower() == "not found")
                                    msg = "日报表" + strsql + "，不能汇总周调整！";
                                System.Windows.Forms.MessageBox.Show(msg);
                            }
                            else
                            {
                                FrmDRCollect DRCollect = new FrmDRCollect();
                                DRCollect.m_dDate = Convert.ToDateTime(dDate);
                                DRCollect.m_iType = 2;
                                DRCollect.m_iCollectType = 1;
                                DRCollect.ShowDialog();
                                getdata();
                                getdata_left(m_CurrentIndex);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Collects the day adjustment (type 3). It mirrors the week adjustment with the weekday
        /// rule reversed: Sundays are refused. It is also refused when a day or week adjustment
        /// already exists on the date, or when the day's daily report is in a status other than 1
        /// or 4.
        /// </summary>
        private void 天调整ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            int index = dgLeft.Row;
            if (index <= 0)
            {
                msg = GetMsg("msg_FrmDRVerifyList_NotSelect");
                if (msg.ToLower() == "not found")
                    msg = "请选择要操作的记录！";
                System.Windows.Forms.MessageBox.Show(msg);
            }
            else
            {
                string strsql = "";
                int iStatus = Converter.ParseToInt32(dgLeft.Rows[index]["日报表状态编号"].ToString());
                DateTime dDate = Convert.ToDateTime(dgLeft.Rows[index]["日期"].ToString());
                string strWeek = dgLeft.Rows[index]["星期中文"].ToString();
                if (strWeek == "星期日")
                {
                    msg = GetMsg("msg_FrmDRList_MenuMsg9");
                    if (msg.ToLower() == "not found")
                        msg = "星期日不允许天调整！";
                    System.Windows.Forms.MessageBox.Show(msg);
                }
                else
                {
                    strsql = "select 1 from dbo.COST_DailyReport_Value where iType=3 and DailyDate='" + dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                    strsql = Common.Data.GetOneResult(strsql);
                    if (strsql == "1")
                    {
                        msg = GetMsg("msg_FrmDRList_MenuMsg10");
                        if (msg.ToLower() == "not found")
                            msg = "天调整必须未汇总！";
                        System.Windows.Forms.MessageBox.Show(msg);
                    }
                    else
                    {
                        strsql = "select 1 from dbo.COST_DailyReport_Value where iType=2 and DailyDate='" + dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                        strsql = Common.Data.GetOneResult(strsql);
                        if (strsql == "1")
                        {
                            msg = GetMsg("msg_FrmDRList_MenuMsg11");
                            if (msg.ToLower() == "not found")
                                msg = "周调整必须未汇总！";
                            System.Windows.Forms.MessageBox.Show(msg);
                        }
                        else
                        {
                            strsql = "select B.cText from dbo.COST_DailyReport_Value A inner join dbo.sb_NormalType B on isnull(A.istatus,0)= B.cCode and B.cType='COST_DailyReportStatus' where A.iType=0 and istatus not in(1,4) and DailyDate='" + dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                            strsql = Common.Data.GetOneResult(strsql);
                            if (strsql != "")
                            {
                                // Unlike the week case, the status name is not passed to GetMsg
                                // here; only the Chinese fallback includes it.
                                msg = GetMsg("msg_FrmDRList_MenuMsg12");
                                if (msg.ToLower() == "not found")
                                    msg = "日报表" + strsql + "，不能汇总天调整！";
                                System.Windows.Forms.MessageBox.Show(msg);
                            }
                            else
                            {
                                FrmDRCollect DRCollect = new FrmDRCollect();
                                DRCollect.m_dDate = Convert.ToDateTime(dDate);
                                DRCollect.m_iType = 3;
                                DRCollect.m_iCollectType = 1;
                                DRCollect.ShowDialog();
                                getdata();
                                getdata_left(m_CurrentIndex);
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Opens the selected right-grid row for editing in collect mode 2, with its ID as m_DRID
        /// and the stored m_dDate as the date. Daily reports and month adjustments need their own
        /// status to be 1 or 4. Week and day adjustments are judged by the status of the daily
        /// report on m_dDate, and it must be 0, 1 or 4. A missing daily report row counts as 0.
        /// </summary>
        private void 修改ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            int index = dgRight.Row;
            if (index <= 0)
            {
                msg = GetMsg("msg_FrmDRVerifyList_NotSelect");
                if (msg.ToLower() == "not found")
                    msg = "请选择要操作的记录！";
                System.Windows.Forms.MessageBox.Show(msg);
            }
            else
            {
                string strsql = "";
                int iType = Converter.ParseToInt32(dgRight.Rows[index]["类型编号"].ToString());
                int iStatus = Converter.ParseToInt32(dgRight.Rows[index]["状态编号"].ToString());
                if (iType == 0)
                {
                    if (iStatus != 1 && iStatus != 4)
                    {
                        msg = GetMsg("msg_FrmDRList_MenuMsg13");
                        if (msg.ToLower() == "not found")
                            msg = "日报表的状态为未提交、审批未通过时，才允许修改！";
                        System.Windows.Forms.MessageBox.Show(msg);
                        return;
                    }
                }
                else if (iType == 1)
                {
                    if (iStatus != 1 && iStatus != 4)
                    {
                        msg = GetMsg("msg_FrmDRList_MenuMsg14");
                        if (msg.ToLower() == "not found")
                            msg = "月调整的状态为未提交、审批未通过时，才允许修改！";
                        System.Windows.Forms.MessageBox.Show(msg);
                        return;
                    }
                }
                else
                {
                    // A missing daily report row yields "" and is treated as status 0, so the
                    // adjustment may still be edited before the daily report exists.
                    int iStatusType = 0;
                    strsql = "select isnull(istatus,0) from dbo.COST_DailyReport_Value where iType=0 and DailyDate='" + m_dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                    strsql = Common.Data.GetOneResult(strsql);
                    if (strsql == "")
                    {
                        iStatusType = 0;
                    }
                    else
                    {
                        iStatusType = Converter.ParseToInt32(strsql);
                    }
                    if (iStatusType != 0 && iStatusType != 1 && iStatusType != 4)
                    {
                        // Each adjustment type has its own message. Whatever the type, the method
                        // returns without opening the dialog.
                        if (iType == 2)
                        {
                            msg = GetMsg("msg_FrmDRList_MenuMsg15");
                            if (msg.ToLower() == "not found")
                                msg = "周调整时，当天的日报表状态为未汇总、未提交、审批未通过时，才允许修改！";
                            System.Windows.Forms.MessageBox.Show(msg);
                        }
                        else if (iType == 3)
                        {
                            msg = GetMsg("msg_FrmDRList_MenuMsg16");
                            if (msg.ToLower() == "not found")
                                msg = "天调整时，当天的日报表状态为未汇总、未提交、审批未通过时，才允许修改！";
                            System.Windows.Forms.MessageBox.Show(msg);
                        }
                        return;
                    }
                }
                FrmDRCollect DRCollect = new FrmDRCollect();
                DRCollect.m_dDate = Convert.ToDateTime(m_dDate);
                DRCollect.m_iType = iType;
                DRCollect.m_iCollectType = 2;
                DRCollect.m_DRID = Converter.ParseToDecimal(dgRight.Rows[index]["ID"].ToString());
                DRCollect.ShowDialog();
                getdata();
                getdata_left(m_CurrentIndex);
            }
        }

        /// <summary>
        /// Opens the selected right-grid row read-only in mode 3. Week and day adjustments are
        /// opened with m_iType 0, the daily report layout. m_iType_Real carries their actual type
        /// alongside. For example, a row with type 2 opens with m_iType 0 and m_iType_Real 2.
        /// </summary>
        private void 查看ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            int index = dgRight.Row;
            if (index <= 0)
            {
                msg = GetMsg("msg_FrmDRVerifyList_NotSelect");
                if (msg.ToLower() == "not found")
                    msg = "请选择要操作的记录！";
                System.Windows.Forms.MessageBox.Show(msg);
            }
            else
            {
                int iType = Converter.ParseToInt32(dgRight.Rows[index]["类型编号"].ToString());
                int iType_Real = iType;
                if (iType == 2 || iType == 3)
                    iType = 0;
                FrmDRCollect DRCollect = new FrmDRCollect();
                DRCollect.m_dDate = Convert.ToDateTime(m_dDate);
                DRCollect.m_iType = iType;
                DRCollect.m_iType_Real = iType_Real;
                DRCollect.m_iCollectType = 3;
                DRCollect.m_DRID = Converter.ParseToDecimal(dgRight.Rows[index]["ID"].ToString());
                DRCollect.ShowDialog();
            }
        }

        /// <summary>
        /// Starts a batch import of historical daily reports. It asks for an .xlsx or .xls file,
        /// opens it in a new Excel instance and takes the first worksheet. It then disables the
        /// three buttons and shows the status panel. The import itself runs through
        /// m_Query.BeginInvoke on a thread-pool thread, and BatchImportDR_Complete is called when
        /// it ends. From that point the worker owns the Excel objects and closes them in its
        /// finally block.
        /// </summary>
        private void btnBatchImportDR_Click(object sender, EventArgs e)
        {
            Excel.ApplicationClass AppExcel = null;//EXECL函数
            Excel.Workbook objWorkBook = null;
            Excel.Worksheet tempSheet = null;
            try
            {
                System.Windows.Forms.OpenFileDialog oFileDialog = new System.Windows.Forms.OpenFileDialog();
                msg = GetMsg("msg_FrmDRList_Import");
                if (msg.ToLower() == "not found")
                    msg = "导入历史日报表";
                oFileDialog.Title = msg;//导入
                oFileDialog.Filter = "Excel文件(*.xlsx)|*.xlsx|Excel文件(*.xls)|*.xls";
                if (oFileDialog.ShowDialog() != System.Windows.Forms.DialogResult.OK) return;
                //创建Execl对象
                AppExcel = new Excel.ApplicationClass();
                string strFile = oFileDialog.FileName;
                if (strFile == null || strFile == "")
                {
                    return;
                }
                // Turning off alerts keeps Excel from raising prompts during open and close that
                // no user could answer.
                AppExcel.DisplayAlerts = false;
                object Missing = System.Reflection.Missing.Value;

                // Workbooks.Open takes fifteen optional COM parameters; Missing.Value leaves each
                // one at Excel's default.
                objWorkBook = AppExcel.Workbooks.Open(strFile, Missing, Missing, Missing, Missing, Missing,
                                               Missing, Missing, Missing, Missing, Missing, Missing, Missing, Missing, Missing);
                tempSheet = (Excel.Worksheet)objWorkBook.Worksheets[1];

                btnBatchImportDR.Enabled = false;
                btnQuery.Enabled = false;
                btnDelBatchImportDR.Enabled = false;
                pnlStatus.Visible = true;
                AsyncCallback ac = new AsyncCallback(BatchImportDR_Complete);
                // The last argument, the async state object, is unused, so null is passed. The
                // callback reads the result through m_Query.EndInvoke instead.
                m_Query.BeginInvoke(AppExcel, objWorkBook, tempSheet, m_PersonID, ac, null);
                
            }
            catch (Exception ex)
            {
                msg = GetMsg("msg_FrmDRList_ImportError");
                if (msg.ToLower() == "not found")
                    msg = "导入历史日报表时出现错误。";
                System.Windows.Forms.MessageBox.Show(msg + ex.Message.ToString());
            }
        }

        /// <summary>
        /// Turns an eight-digit yyyyMMdd string into yyyy-MM-dd HH:mm:ss text, or returns "" when
        /// it cannot. Non-numeric input fails Convert.ToInt32 and is caught. Input of any other
        /// length falls through to "". For example, "abcdefgh" returns "", "12341301" returns ""
        /// because month 13 exceeds 12, and "12340230" passes the range check but fails
        /// Convert.ToDateTime, which is caught and gives "".
        /// </summary>
        public static string GetDate(string date)
        {
            //检验日期格式是否合法：如盘点，不合法返回""，合法返回date
            try
            {
                int esi = Convert.ToInt32(date);
                if (date.Length == 8)
                {
                    string xd = date.Substring(0, 4);
                    string sw = date.Substring(4, 2);
                    string hh = date.Substring(6, 2);
                    // Only month over 12 and day over 31 are rejected here. Month or day 0 and
                    // impossible day-month pairs are left for Convert.ToDateTime to reject.
                    if (Convert.ToInt32(sw) > 12 || Convert.ToInt32(hh) > 31)
                    {
                        return "";
                    }
                    else
                    {
                        date = Convert.ToDateTime(xd + "-" + sw + "-" + hh).ToString("yyyy-MM-dd HH:mm:ss");
                        return date;
                    }
                }
            }
            catch
            {
                return "";
            }
            return "";
        }

        /// <summary>
        /// Runs on a worker thread. It checks the sheet layout, turns the sheet into XML and saves
        /// it through HD_sp_DailyReport_BatchImportSave, returning one message for every outcome.
        /// Column A of rows 1 to 3 must read 项目. Row 2 holds one item code per column from B
        /// onward. Each row from 4 down holds a yyyyMMdd date in column A and that date's item
        /// values across the row. A new ZhiBanCommon.Form is created only so that GetMsg can be
        /// called without touching the UI form.
        /// </summary>
        private static string BatchImportDR_Click(Excel.ApplicationClass AppExcel, Excel.Workbook objWorkBook, Excel.Worksheet tempSheet, int m_PersonID)
        {
            ZhiBanCommon.Form f = new ZhiBanCommon.Form();
            string msg = "";
            try
            {
                string sValue = "", project2 = "", project3 = "";
                decimal dEValue = 0;
                string sEValue = "0";
                int iValue = 0;
                msg = f.GetMsg("msg_FrmDRList_BatchImport");
                if (msg.ToLower() == "not found")
                    msg = "第一行第一列、第二行第一列、第三行第一列必须都是“项目”！";
                string errormsg = msg;
                //项目行
                int rIProject = 2;
                string strDate = "", strDailyDate = "", strDailyValue = "";
                // Row 1 is read as a plain cell, but rows 2 and 3 may be merged. For those the
                // value is taken from the top-left cell of the merge area, because the other cells
                // of a merged range hold no value.
                if (((Excel.Range)tempSheet.Cells[1, 1]).Value2 != null)
                    sValue = ((Excel.Range)tempSheet.Cells[1, 1]).Value2.ToString();
                if (sValue != "项目")
                    return errormsg;
                if (((Excel.Range)tempSheet.Cells[2, 1]).MergeCells)
                {
                    project2 = Converter.ParseToString(((Excel.Range)tempSheet.Cells[((Excel.Range)tempSheet.Cells[2, 1]).MergeArea.Row, ((Excel.Range)tempSheet.Cells[2, 1]).MergeArea.Column]).Value2);
                }
                else
                {
                    project2 = Converter.ParseToString(((Excel.Range)tempSheet.Cells[2, 1]).Value2);
                }
                if (project2 != "项目")
                    return errormsg;
                if (((Excel.Range)tempSheet.Cells[3, 1]).MergeCells)
                {
                    project3 = Converter.ParseToString(((Excel.Range)tempSheet.Cells[((Excel.Range)tempSheet.Cells[3, 1]).MergeArea.Row, ((Excel.Range)tempSheet.Cells[3, 1]).MergeArea.Column]).Value2);
                }
                else
                {
                    project3 = Converter.ParseToString(((Excel.Range)tempSheet.Cells[3, 1]).Value2);
                }
                if (project3 != "项目")
                    return errormsg;
                //获取列数
                int colCount = tempSheet.UsedRange.Columns.Count;
                //获取行数
                int rowCount = tempSheet.UsedRange.Rows.Count;
                // strItemCode[j - 1] holds the row 2 text of column j. ItemCodes joins the codes
                // of columns B onward with commas and is sent as its own element after the values.
                string[] strItemCode = new string[colCount];
                string ItemCodes = "";
                for (int j = 1; j <= colCount; j++)
                {
                    //英文名
                    strItemCode[j - 1] = Converter.ParseToString(((Excel.Range)tempSheet.Cells[rIProject, j]).Value2).Trim();
                    if (j > 1)
                    {
                        if (ItemCodes != "")
                            ItemCodes = ItemCodes + ",";
                        ItemCodes = ItemCodes + strItemCode[j - 1].ToString();
                    }
                }
                //将横向显示改为纵向显示
                int rowCount1 = rowCount;
                // Drops trailing rows whose column A is empty, working up from the bottom and
                // never past row 4. For example, with 10 used rows where rows 9 and 10 have no
                // date, rowCount becomes 8. A blank date above the last dated row is not trimmed
                // and is reported by the loop below.
                for (int i = rowCount; i > 3; i--)
                {
                    strDate = "";
                    strDate = Converter.ParseToString(((Excel.Range)tempSheet.Cells[i, 1]).Value2).Trim();
                    if (string.IsNullOrEmpty(strDate) || strDate == "")
                    {
                        rowCount1 = rowCount1 - 1;
                        continue;
                    }
                    else
                    {
                        break;
                    }
                }
                rowCount = rowCount1;
                //导入日报表日期格式不合法的日期
                string DatesError = "";
                string strXml = "";
                strXml = strXml + "<BatchImportDR>";
                //日期
                for (int i = 4; i <= rowCount; i++)
                {
                    strDate = "";
                    strDailyDate = "";
                    strDate = Converter.ParseToString(((Excel.Range)tempSheet.Cells[i, 1]).Value2).Trim();
                    if (string.IsNullOrEmpty(strDate) || strDate == "")
                    {
                        msg = f.GetMsg("msg_FrmDRList_BatchImportMsg1", i);
                        if (msg.ToLower() == "not found")
                            msg = "第" + i + "行，日期不能为空！";
                        return msg;
                    }
                    strDailyDate = GetDate(strDate);
                    if (strDailyDate == "")
                    {
                        if (DatesError != "")
                            DatesError = DatesError + "、";
                        DatesError = DatesError + strDate;
                        // The raw text is kept as DailyDate so the element is still complete. The
                        // save is never reached while DatesError is non-empty.
                        strDailyDate = strDate;
                    }
                    // Index j runs from 1 to colCount - 1. The value comes from column j + 1, and
                    // strItemCode[j] is that same column's row 2 code.
                    for (int j = 1; j < colCount; j++)
                    {
                        sValue = "";
                        dEValue = 0;
                        sEValue = "";
                        sValue = strItemCode[j].ToString();
                        if (((Excel.Range)tempSheet.Cells[i, j + 1]).Value2 != null)
                            sEValue = Converter.ParseToString(((Excel.Range)tempSheet.Cells[i, j + 1]).Value2.ToString());
                        // Percent signs are removed before parsing, so "12.5%" is stored as 12.5.
                        // Empty cells stay "" and are passed through Converter.ParseToDecimal as
                        // they are.
                        sEValue = sEValue.Replace("%", "").Trim();
                        dEValue = Converter.ParseToDecimal(sEValue);
                        strXml = strXml + "<ValueDetail";
                        strXml = strXml + " rowIndex=\"" + i + "\"";
                        strXml = strXml + " sDailyDate=\"" + strDate + "\"";
                        strXml = strXml + " DailyDate=\"" + strDailyDate + "\"";
                        strXml = strXml + " ItemCode=\"" + sValue + "\"";
                        // Invariant culture keeps the decimal point a dot whatever the client's
                        // regional settings are.
                        strXml = strXml + " iValue=\"" + dEValue.ToString(System.Globalization.CultureInfo.InvariantCulture) + "\"";
                        strXml = strXml + " />";
                        iValue++;
                    }
                }
                strXml = strXml + "<ItemCodes>" + ItemCodes + "</ItemCodes>";
                strXml = strXml + "</BatchImportDR>";
                // iValue counts the ValueDetail elements written. It stays 0 when the sheet has no
                // data rows past row 3 or only column A, and the user is then told there is no
                // data.
                if (iValue == 0)
                {

                    msg = f.GetMsg("msg_FrmDRList_BatchImportMsg2");
                    if (msg.ToLower() == "not found")
                        msg = "导入的历史日报表没有数据";
                    return msg;
                }
                if (DatesError != "")
                {
                    msg = f.GetMsg("msg_FrmDRList_BatchImportMsg3");
                    if (msg.ToLower() == "not found")
                        msg = "格式不合法！";
                    return DatesError + msg;
                }
                // The whole XML goes in as one string parameter with single quotes doubled,
                // together with the person ID resolved at load.
                string strsql = "dbo.HD_sp_DailyReport_BatchImportSave @P_DailyReport='" + strXml.Replace("'", "''") + "',@P_PersonID=" + m_PersonID;
                System.Data.DataTable ttble = ZhiBanCommon.Common.Data.GetDataTable(strsql);
                if (ttble != null)
                {
                    if (ttble.Rows.Count > 0)
                    {
                        // The procedure's first cell carries the result: "-1" means failure and ""
                        // means success. Any other value is a code, and the code is appended to
                        // the key msg_FrmDRList_BatchImportSave_.
                        if (ttble.Rows[0][0].ToString() == "-1")
                        {
                            msg = f.GetMsg("msg_FrmDRList_BatchImportMsg4");
                            if (msg.ToLower() == "not found")
                                msg = "导入失败！";
                            return msg;
                        }
                        else if (ttble.Rows[0][0].ToString() == "")//成功
                        {
                            msg = f.GetMsg("msg_FrmDRList_BatchImportMsg5");
                            if (msg.ToLower() == "not found")
                                msg = "导入成功！";
                            return msg;
                        }
                        else
                        {
                            // The column count decides how many extra values are passed into the
                            // localized text. With 2 columns there are none and column 1 is the
                            // fallback text. With 3 columns, column 2 is passed and the fallback
                            // joins columns 1 and 2. With 4 columns, columns 2 and 3 are passed
                            // and the fallback joins columns 1 to 3.
                            if (ttble.Columns.Count == 2)
                            {
                                msg = f.GetMsg("msg_FrmDRList_BatchImportSave_" + ttble.Rows[0][0].ToString());
                                if (msg.ToLower() == "not found")
                                    msg = ttble.Rows[0][1].ToString();
                            }
                            else if (ttble.Columns.Count == 3)
                            {
                                msg = f.GetMsg("msg_FrmDRList_BatchImportSave_" + ttble.Rows[0][0].ToString(), ttble.Rows[0][2].ToString());
                                if (msg.ToLower() == "not found")
                                    msg = ttble.Rows[0][1].ToString() + ttble.Rows[0][2].ToString();
                            }
                            else if (ttble.Columns.Count == 4)
                            {
                                msg = f.GetMsg("msg_FrmDRList_BatchImportSave_" + ttble.Rows[0][0].ToString(), ttble.Rows[0][2].ToString(), ttble.Rows[0][3].ToString());
                                if (msg.ToLower() == "not found")
                                    msg = ttble.Rows[0][1].ToString() + ttble.Rows[0][2].ToString() + ttble.Rows[0][3].ToString();
                            }
                            return msg;
                        }
                    }
                    else
                    {
                        msg = f.GetMsg("msg_FrmDRList_BatchImportMsg4");
                        if (msg.ToLower() == "not found")
                            msg = "导入失败！";
                        return msg;
                    }
                }
                else
                {
                    msg = f.GetMsg("msg_FrmDRList_BatchImportMsg4");
                    if (msg.ToLower() == "not found")
                        msg = "导入失败！";
                    return msg;
                }
            }
            catch (Exception ex)
            {
                msg = f.GetMsg("msg_FrmDRList_BatchImportMsg6");
                if (msg.ToLower() == "not found")
                    msg = "导入历史日报表时出现错误。";
                return msg + ex.Message.ToString();
            }
            finally
            {
                // Cleanup runs on the worker thread once the import returns or throws. It closes
                // the workbook, quits Excel and releases the three COM references. The two
                // GC.Collect calls then let the runtime finalize any leftover interop wrappers so
                // the Excel process can exit.
                if (objWorkBook != null && tempSheet != null)
                {
                    objWorkBook.Close(null, null, null);
                    AppExcel.Application.Workbooks.Close();
                    AppExcel.Quit();
                    if (System.Runtime.InteropServices.Marshal.IsComObject(AppExcel)) System.Runtime.InteropServices.Marshal.ReleaseComObject(AppExcel);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(objWorkBook)) System.Runtime.InteropServices.Marshal.ReleaseComObject(objWorkBook);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(tempSheet)) System.Runtime.InteropServices.Marshal.ReleaseComObject(tempSheet);
                    AppExcel = null;
                    objWorkBook = null;
                    tempSheet = null;
                    GC.Collect();GC.Collect(); 
                }
            }
        }

        /// <summary>
        /// Thread-pool callback for the import. EndInvoke yields the message returned by the
        /// import. Grid reloads and button changes are run through Invoke on btnBatchImportDR,
        /// because controls may only be touched on the thread that created them. After that the
        /// result message is shown.
        /// </summary>
        private void BatchImportDR_Complete(IAsyncResult ia)
        {
            if (!ia.IsCompleted)
                return;
            string msg = m_Query.EndInvoke(ia);
            System.Windows.Forms.MethodInvoker action = delegate
            {
                getdata();
                getdata_left(m_CurrentIndex);
                pnlStatus.Visible = false;
                btnBatchImportDR.Enabled = true;
                btnQuery.Enabled = true;
                btnDelBatchImportDR.Enabled = true;
            };
            if (btnBatchImportDR.InvokeRequired)
                btnBatchImportDR.Invoke(action);
            else
                action();
            System.Windows.Forms.MessageBox.Show(msg);
        }

        /// <summary>
        /// After the base reset, the column names of both grids are set again. Their headers come
        /// from ResetColumnNames, not from the base reset.
        /// </summary>
        public override void ResetText()
        {
            base.ResetText();
            base.ResetColumnNames(ref dgLeft);
            base.ResetColumnNames(ref dgRight);
        }

        /// <summary>
        /// After a Yes/No confirmation, deletes every imported daily report, meaning rows with
        /// iImported 1, together with their detail rows. The two statements go to
        /// ExecuteNonQueryMulti as one list, and its boolean result picks the message. The finally
        /// block reloads both grids whatever the outcome.
        /// </summary>
        private void btnDelBatchImportDR_Click(object sender, EventArgs e)
        {
            string msgtitle = GetMsg("msg_FrmDRList_DelBatchImportMsg1");
            if (msgtitle.ToLower() == "not found")
                msgtitle = "确定要删除导入的历史日报表吗?";
            string msg = GetMsg("msg_FrmDRList_DelBatchImportMsg2");
            if (msg.ToLower() == "not found")
                msg = "是否删除";
            //询问是否删除，如果选择否，则跳出函数
            System.Windows.Forms.DialogResult dr = System.Windows.Forms.MessageBox.Show(msgtitle,
                                           msg,
                                            System.Windows.Forms.MessageBoxButtons.YesNo,
                                            System.Windows.Forms.MessageBoxIcon.Question);
            if (dr == System.Windows.Forms.DialogResult.No)
            {
                return;
            }
            try
            {
                ArrayList arrsql = new ArrayList();
                string strsql = "";
                //删除导入的日报表数据
                //先删除明细表，再删除主表
                strsql = "delete A from dbo.COST_DailyReport_ValueDetail A inner join dbo.COST_DailyReport_Value B on A.DRTVID=B.ID where isnull(B.iImported,0)=1";
                arrsql.Add(strsql);
                strsql = "delete from dbo.COST_DailyReport_Value where isnull(iImported,0)=1";
                arrsql.Add(strsql);
                if (arrsql.Count > 0)
                {
                    // The result decides which message is shown. An exception is reported with its
                    // full text, including the stack trace.
                    if (Common.Data.ExecuteNonQueryMulti(arrsql))
                    {
                        msg = GetMsg("msg_FrmDRList_DelBatchImportMsg3");
                        if (msg.ToLower() == "not found")
                            msg = "删除成功！";
                        System.Windows.Forms.MessageBox.Show(msg);
                    }
                    else
                    {
                        msg = GetMsg("msg_FrmDRList_DelBatchImportMsg4");
                        if (msg.ToLower() == "not found")
                            msg = "删除失败！";
                        System.Windows.Forms.MessageBox.Show(msg);
                    }
                }
            }
            catch (Exception ex)
            {
                msg = GetMsg("msg_FrmDRList_DelBatchImportMsg4");
                if (msg.ToLower() == "not found")
                    msg = "删除失败！";
                System.Windows.Forms.MessageBox.Show(msg + ex.ToString());
            }
            finally
            {
                getdata();
                getdata_left(m_CurrentIndex);
            }
        }

        /// <summary>
        /// Only daily reports (type 0) in status 1 can be deleted. Other types are refused. The
        /// delete statements themselves are limited to type 0 in status 1 on m_dDate, so rows of
        /// other types are not removed.
        /// </summary>
        private void 删除ToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // A row index of 0 is the header row of dgRight and is treated as no selection.
            int index = dgRight.Row;
            if (index <= 0)
            {
                System.Windows.Forms.MessageBox.Show(GetMsg("msg_msg_FrmDRList_delmsg1"));
                return;
            }
            else
            {
                int iType = Converter.ParseToInt32(dgRight.Rows[index]["类型编号"].ToString());
                int iStatus = Converter.ParseToInt32(dgRight.Rows[index]["状态编号"].ToString());
                if (iType == 0)
                {
                    if (iStatus != 1)
                    {
                        System.Windows.Forms.MessageBox.Show(GetMsg("msg_msg_FrmDRList_delmsg2"));
                        return;
                    }
                }
                else
                {
                    System.Windows.Forms.MessageBox.Show(GetMsg("msg_msg_FrmDRList_delmsg2"));
                    return;
                }
            }
            System.Windows.Forms.DialogResult dr = System.Windows.Forms.MessageBox.Show(GetMsg("msg_msg_FrmDRList_delmsg3"), "",
                                                System.Windows.Forms.MessageBoxButtons.YesNo,
                                                System.Windows.Forms.MessageBoxIcon.Question);

            if (dr == System.Windows.Forms.DialogResult.No)
            {
                return;
            }
            try
            {
                // The detail rows are deleted before the header rows, because the detail delete
                // finds its rows by joining to those headers. These statements name the database
                // dbzhiban outright, while the other statements in this form use only the dbo
                // schema.
                ArrayList arrsql = new ArrayList();
                string strsql = "";
                strsql = "delete A from dbzhiban.dbo.COST_DailyReport_ValueDetail A inner join dbzhiban.dbo.COST_DailyReport_Value B on A.DRTVID=B.ID where iType=0 and istatus=1 and DailyDate='" + m_dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                arrsql.Add(strsql);
                strsql = "delete from dbzhiban.dbo.COST_DailyReport_Value where iType=0 and istatus=1 and DailyDate='" + m_dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                arrsql.Add(strsql);
                if (arrsql.Count > 0)
                {
                    if (Common.Data.ExecuteNonQueryMulti(arrsql))
                    {
                        System.Windows.Forms.MessageBox.Show(GetMsg("msg_FrmDRList_DelBatchImportMsg3"));
                    }
                    else
                    {
                        System.Windows.Forms.MessageBox.Show(GetMsg("msg_FrmDRList_DelBatchImportMsg4"));
                    }
                }
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(GetMsg("msg_FrmDRList_DelBatchImportMsg4") + ex.ToString());
            }
            finally
            {
                getdata();
                getdata_left(m_CurrentIndex);
            }
        }

        /// <summary>
        /// Standard designer disposal of the components container, which owns the two context
        /// menus.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. The left grid's context menu is wired to an Opening handler that
        /// enables its items. The right grid's menu has none, so its items stay enabled. Only the
        /// left grid has a Click handler, so the right grid refreshes only through a left-row click
        /// or a reload. Both grids start with Rows.Count 1, the fixed header row, which is why the
        /// handlers treat row index 0 as no selection. The import status panel starts hidden.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmDRList));
            this.panel1 = new System.Windows.Forms.Panel();
            this.label3 = new System.Windows.Forms.Label();
            this.btnDelBatchImportDR = new System.Windows.Forms.Button();
            this.btnBatchImportDR = new System.Windows.Forms.Button();
            this.btnQuery = new System.Windows.Forms.Button();
            this.label2 = new System.Windows.Forms.Label();
            this.dateTimePickerEnd = new System.Windows.Forms.DateTimePicker();
            this.dateTimePickerBegin = new System.Windows.Forms.DateTimePicker();
            this.label1 = new System.Windows.Forms.Label();
            this.panel2 = new System.Windows.Forms.Panel();
            this.lblTips = new System.Windows.Forms.Label();
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.dgLeft = new ZhiBanCommon.MyC1FlexGrid();
            this.contextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.日报表ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.月调整ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.周调整ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.天调整ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.pnlStatus = new System.Windows.Forms.Panel();
            this.lblStatus = new System.Windows.Forms.Label();
            this.picRunning = new System.Windows.Forms.PictureBox();
            this.dgRight = new ZhiBanCommon.MyC1FlexGrid();
            this.contextMenuStrip2 = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.查看ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.修改ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.删除ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.panel1.SuspendLayout();
            this.panel2.SuspendLayout();
            this.splitContainer1.Panel1.SuspendLayout();
            this.splitContainer1.Panel2.SuspendLayout();
            this.splitContainer1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dgLeft)).BeginInit();
            this.contextMenuStrip1.SuspendLayout();
            this.pnlStatus.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picRunning)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dgRight)).BeginInit();
            this.contextMenuStrip2.SuspendLayout();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.label3);
            this.panel1.Controls.Add(this.btnDelBatchImportDR);
            this.panel1.Controls.Add(this.btnBatchImportDR);
            this.panel1.Controls.Add(this.btnQuery);
            this.panel1.Controls.Add(this.label2);
            this.panel1.Controls.Add(this.dateTimePickerEnd);
            this.panel1.Controls.Add(this.dateTimePickerBegin);
            this.panel1.Controls.Add(this.label1);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(1048, 63);
            this.panel1.TabIndex = 0;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(742, 34);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(149, 12);
            this.label3.TabIndex = 12;
            this.label3.Text = "日报表项目最后更新时间：";
            // 
            // btnDelBatchImportDR
            // 
            this.btnDelBatchImportDR.Location = new System.Drawing.Point(582, 29);
            this.btnDelBatchImportDR.Name = "btnDelBatchImportDR";
            this.btnDelBatchImportDR.Size = new System.Drawing.Size(154, 23);
            this.btnDelBatchImportDR.TabIndex = 11;
            this.btnDelBatchImportDR.Text = "删除导入历史日报表";
            this.btnDelBatchImportDR.UseVisualStyleBackColor = true;
            this.btnDelBatchImportDR.Click += new System.EventHandler(this.btnDelBatchImportDR_Click);
            // 
            // btnBatchImportDR
            // 
            this.btnBatchImportDR.Location = new System.Drawing.Point(416, 29);
            this.btnBatchImportDR.Name = "btnBatchImportDR";
            this.btnBatchImportDR.Size = new System.Drawing.Size(154, 23);
            this.btnBatchImportDR.TabIndex = 10;
            this.btnBatchImportDR.Text = "批量导入历史日报表";
            this.btnBatchImportDR.UseVisualStyleBackColor = true;
            this.btnBatchImportDR.Click += new System.EventHandler(this.btnBatchImportDR_Click);
            // 
            // btnQuery
            // 
            this.btnQuery.Location = new System.Drawing.Point(258, 29);
            this.btnQuery.Name = "btnQuery";
            this.btnQuery.Size = new System.Drawing.Size(140, 23);
            this.btnQuery.TabIndex = 9;
            this.btnQuery.Text = "查  询";
            this.btnQuery.UseVisualStyleBackColor = true;
            this.btnQuery.Click += new System.EventHandler(this.btnQuery_Click);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(115, 37);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(11, 12);
            this.label2.TabIndex = 8;
            this.label2.Text = "~";
            // 
            // dateTimePickerEnd
            // 
            this.dateTimePickerEnd.CustomFormat = "yyyy-MM-dd";
            this.dateTimePickerEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dateTimePickerEnd.Location = new System.Drawing.Point(131, 30);
            this.dateTimePickerEnd.Name = "dateTimePickerEnd";
            this.dateTimePickerEnd.Size = new System.Drawing.Size(93, 21);
            this.dateTimePickerEnd.TabIndex = 7;
            // 
            // dateTimePickerBegin
            // 
            this.dateTimePickerBegin.CustomFormat = "yyyy-MM-dd";
            this.dateTimePickerBegin.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.dateTimePickerBegin.Location = new System.Drawing.Point(16, 30);
            this.dateTimePickerBegin.Name = "dateTimePickerBegin";
            this.dateTimePickerBegin.Size = new System.Drawing.Size(93, 21);
            this.dateTimePickerBegin.TabIndex = 6;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(16, 12);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(41, 12);
            this.label1.TabIndex = 5;
            this.label1.Text = "日  期";
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.lblTips);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel2.Location = new System.Drawing.Point(0, 422);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(1048, 80);
            this.panel2.TabIndex = 1;
            // 
            // lblTips
            // 
            this.lblTips.AutoSize = true;
            this.lblTips.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.lblTips.ForeColor = System.Drawing.Color.Red;
            this.lblTips.Location = new System.Drawing.Point(12, 14);
            this.lblTips.Name = "lblTips";
            this.lblTips.Size = new System.Drawing.Size(630, 48);
            this.lblTips.TabIndex = 1;
            this.lblTips.Tag = "9999";
            this.lblTips.Text = "注：\r\n1、汇总日报表时，必须材料附表、人员附表、电费附表已汇总；2、提交周日日报表前，必须先汇总周调整；\r\n\r\n3、提交日报表前，可以汇总天调整；4、必须在月调整最后上报日之前汇总月调整；";
            // 
            // splitContainer1
            // 
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer1.Location = new System.Drawing.Point(0, 63);
            this.splitContainer1.Name = "splitContainer1";
            // 
            // splitContainer1.Panel1
            // 
            this.splitContainer1.Panel1.Controls.Add(this.dgLeft);
            // 
            // splitContainer1.Panel2
            // 
            this.splitContainer1.Panel2.Controls.Add(this.pnlStatus);
            this.splitContainer1.Panel2.Controls.Add(this.dgRight);
            this.splitContainer1.Size = new System.Drawing.Size(1048, 359);
            this.splitContainer1.SplitterDistance = 256;
            this.splitContainer1.TabIndex = 2;
            // 
            // dgLeft
            // 
            this.dgLeft.AllowEditing = false;
            this.dgLeft.AutoResize = true;
            this.dgLeft.ColumnInfo = resources.GetString("dgLeft.ColumnInfo");
            this.dgLeft.ContextMenuStrip = this.contextMenuStrip1;
            this.dgLeft.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dgLeft.Location = new System.Drawing.Point(0, 0);
            this.dgLeft.Name = "dgLeft";
            this.dgLeft.Rows.Count = 1;
            this.dgLeft.Rows.DefaultSize = 18;
            this.dgLeft.Size = new System.Drawing.Size(256, 359);
            this.dgLeft.TabIndex = 23;
            this.dgLeft.Click += new System.EventHandler(this.dgLeft_Click);
            // 
            // contextMenuStrip1
            // 
            this.contextMenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.日报表ToolStripMenuItem,
            this.月调整ToolStripMenuItem,
            this.周调整ToolStripMenuItem,
            this.天调整ToolStripMenuItem});
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Size = new System.Drawing.Size(113, 92);
            this.contextMenuStrip1.Opening += new System.ComponentModel.CancelEventHandler(this.contextMenuStrip1_Opening);
            // 
            // 日报表ToolStripMenuItem
            // 
            this.日报表ToolStripMenuItem.Name = "日报表ToolStripMenuItem";
            this.日报表ToolStripMenuItem.Size = new System.Drawing.Size(112, 22);
            this.日报表ToolStripMenuItem.Text = "日报表";
            this.日报表ToolStripMenuItem.Click += new System.EventHandler(this.日报表ToolStripMenuItem_Click);
            // 
            // 月调整ToolStripMenuItem
            // 
            this.月调整ToolStripMenuItem.Name = "月调整ToolStripMenuItem";
            this.月调整ToolStripMenuItem.Size = new System.Drawing.Size(112, 22);
            this.月调整ToolStripMenuItem.Text = "月调整";
            this.月调整ToolStripMenuItem.Click += new System.EventHandler(this.月调整ToolStripMenuItem_Click);
            // 
            // 周调整ToolStripMenuItem
            // 
            this.周调整ToolStripMenuItem.Name = "周调整ToolStripMenuItem";
            this.周调整ToolStripMenuItem.Size = new System.Drawing.Size(112, 22);
            this.周调整ToolStripMenuItem.Text = "周调整";
            this.周调整ToolStripMenuItem.Click += new System.EventHandler(this.周调整ToolStripMenuItem_Click);
            // 
            // 天调整ToolStripMenuItem
            // 
            this.天调整ToolStripMenuItem.Name = "天调整ToolStripMenuItem";
            this.天调整ToolStripMenuItem.Size = new System.Drawing.Size(112, 22);
            this.天调整ToolStripMenuItem.Text = "天调整";
            this.天调整ToolStripMenuItem.Click += new System.EventHandler(this.天调整ToolStripMenuItem_Click);
            // 
            // pnlStatus
            // 
            this.pnlStatus.BackColor = System.Drawing.Color.Transparent;
            this.pnlStatus.Controls.Add(this.lblStatus);
            this.pnlStatus.Controls.Add(this.picRunning);
            this.pnlStatus.Location = new System.Drawing.Point(294, 155);
            this.pnlStatus.Name = "pnlStatus";
            this.pnlStatus.Size = new System.Drawing.Size(200, 68);
            this.pnlStatus.TabIndex = 112;
            this.pnlStatus.Visible = false;
            // 
            // lblStatus
            // 
            this.lblStatus.BackColor = System.Drawing.Color.Transparent;
            this.lblStatus.Location = new System.Drawing.Point(1, 32);
            this.lblStatus.Name = "lblStatus";
            this.lblStatus.Size = new System.Drawing.Size(198, 34);
            this.lblStatus.TabIndex = 111;
            this.lblStatus.Text = "正在进行导入...";
            this.lblStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            // 
            // picRunning
            // 
            this.picRunning.BackColor = System.Drawing.Color.Transparent;
            this.picRunning.Image = ((System.Drawing.Image)(resources.GetObject("picRunning.Image")));
            this.picRunning.Location = new System.Drawing.Point(28, 12);
            this.picRunning.Name = "picRunning";
            this.picRunning.Size = new System.Drawing.Size(152, 16);
            this.picRunning.TabIndex = 110;
            this.picRunning.TabStop = false;
            // 
            // dgRight
            // 
            this.dgRight.AllowEditing = false;
            this.dgRight.AutoResize = true;
            this.dgRight.ColumnInfo = resources.GetString("dgRight.ColumnInfo");
            this.dgRight.ContextMenuStrip = this.contextMenuStrip2;
            this.dgRight.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dgRight.Location = new System.Drawing.Point(0, 0);
            this.dgRight.Name = "dgRight";
            this.dgRight.Rows.Count = 1;
            this.dgRight.Rows.DefaultSize = 18;
            this.dgRight.Size = new System.Drawing.Size(788, 359);
            this.dgRight.TabIndex = 23;
            // 
            // contextMenuStrip2
            // 
            this.contextMenuStrip2.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.查看ToolStripMenuItem,
            this.修改ToolStripMenuItem,
            this.删除ToolStripMenuItem});
            this.contextMenuStrip2.Name = "contextMenuStrip1";
            this.contextMenuStrip2.Size = new System.Drawing.Size(153, 92);
            // 
            // 查看ToolStripMenuItem
            // 
            this.查看ToolStripMenuItem.Name = "查看ToolStripMenuItem";
            this.查看ToolStripMenuItem.Size = new System.Drawing.Size(152, 22);
            this.查看ToolStripMenuItem.Text = "查看";
            this.查看ToolStripMenuItem.Click += new System.EventHandler(this.查看ToolStripMenuItem_Click);
            // 
            // 修改ToolStripMenuItem
            // 
            this.修改ToolStripMenuItem.Name = "修改ToolStripMenuItem";
            this.修改ToolStripMenuItem.Size = new System.Drawing.Size(152, 22);
            this.修改ToolStripMenuItem.Text = "修改";
            this.修改ToolStripMenuItem.Click += new System.EventHandler(this.修改ToolStripMenuItem_Click);
            // 
            // 删除ToolStripMenuItem
            // 
            this.删除ToolStripMenuItem.Name = "删除ToolStripMenuItem";
            this.删除ToolStripMenuItem.Size = new System.Drawing.Size(152, 22);
            this.删除ToolStripMenuItem.Text = "删除";
            this.删除ToolStripMenuItem.Click += new System.EventHandler(this.删除ToolStripMenuItem_Click);
            // 
            // FrmDRList
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(1048, 502);
            this.Controls.Add(this.splitContainer1);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.panel1);
            this.Name = "FrmDRList";
            this.Text = "日报表";
            this.Load += new System.EventHandler(this.FrmDRList_Load);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.panel2.PerformLayout();
            this.splitContainer1.Panel1.ResumeLayout(false);
            this.splitContainer1.Panel2.ResumeLayout(false);
            this.splitContainer1.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.dgLeft)).EndInit();
            this.contextMenuStrip1.ResumeLayout(false);
            this.pnlStatus.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.picRunning)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dgRight)).EndInit();
            this.contextMenuStrip2.ResumeLayout(false);
            this.ResumeLayout(false);
        }
    }
}

/*
 * Saves, submits and approves one daily cost report record from the collection form, with all data
 * work done through SQL text and stored procedures. Save runs an existence check and SaveCheck,
 * turns the grid rows into an XML string and passes it to the save procedure. A positive result
 * from that procedure becomes m_DRID. Submit needs that ID, applies status and calendar rules for
 * daily reports, calls the submit procedure and may approve the record at once when the operate
 * query returns 3. The three approval buttons all go through VerifyDR with an operate code. The
 * form fields m_DRID, m_iType, m_dDate and m_isLastYearImport, together with the enabled state of
 * the Save and Submit buttons, are shared by these handlers and keep the order save, then submit,
 * then approve.
 */
using System;
using System.Data;
using System.Windows.Forms;
using System.Data.SqlClient;
using System.Globalization;
using YCH;
using C1.Win.C1FlexGrid;
using ZhiBanCommon;
using ZhiBanCommon.ExportExcel;
using YCH.DataBase;
using ZhiBanCommon.Static;
using DailyReport.DailyReport;


namespace DailyReport.DailyReport
{
    public partial class FrmDRCollect : ZhiBanCommon.Form
    {
        #region   收集检查
        //增加  '单据是否存在'的检查逻辑
        private String SaveCheck()
        {
            // Returns an empty string when saving may go ahead, otherwise a ready-to-show message
            // built from the status text of the blocking record or records. btnSave_Click treats
            // any non-empty result as a refusal, and it calls this again to explain a -2 result
            // from the save procedure.
            string msg = "";
            string strSql = "";
            DataTable dt = null;
            // Collect type 1 blocks on any record for the date whose status is not 1. Collect type
            // 2 runs the same check but also lets status 4 through, as the "not in(1,4)" filter
            // shows.
            if (m_iCollectType == 1)
            {
                if ((m_iType == 0) || (m_iType == 1))//只检查 '日报表'和'月调整'
                {
                    // The join turns the numeric status into its display text. isnull maps a null
                    // status to 0, so a record that has never been given a status still matches
                    // the text for code 0. The date is written with its full time part to match
                    // the stored DailyDate.
                    strSql = @"select B.cText 
                        from dbo.COST_DailyReport_Value A
                            inner join dbo.sb_NormalType B on isnull(A.istatus,0)= B.cCode and B.cType='COST_DailyReportStatus' 
                        where A.iType=" + m_iType + " and istatus<>1 and DailyDate='" + m_dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                }
                else if ((m_iType == 2) || (m_iType == 3))//只检查 '周调整'和'天调整'
                {
                    // Week and day adjustments are checked together, so either type on this date
                    // blocks saving the other. The second column returns each row's iType so the
                    // message can name which adjustment is blocking.
                    strSql = @"select B.cText,A.iType
                        from dbo.COST_DailyReport_Value A
                            inner join dbo.sb_NormalType B on isnull(A.istatus,0)= B.cCode and B.cType='COST_DailyReportStatus' 
                        where A.iType in(2,3) and istatus<>1 and DailyDate='" + m_dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                }

                dt = Common.Data.GetDataTable(strSql);

                // No rows means nothing blocks the save, and control falls through to return the
                // empty msg.
                if (dt.Rows.Count > 0)
                {
                    if (m_iType == 0)
                    {
                        // GetMsg looks up a localized text by key, and a result of "not found"
                        // (compared case-insensitively) switches to the built-in Chinese text.
                        // Only the first row's status text is reported.
                        msg = GetMsg("msg_FrmDRCollect_SaveMsg1", txtDate.Text, dt.Rows[0][0].ToString());
                        if (msg.ToLower() == "not found")
                            msg = txtDate.Text + "的日报表" + dt.Rows[0][0].ToString() + "，不允许保存！";

                        return msg;
                    }
                    else if (m_iType == 1)
                    {
                        msg = GetMsg("msg_FrmDRCollect_SaveMsg2", txtDate.Text, dt.Rows[0][0].ToString());
                        if (msg.ToLower() == "not found")
                            msg = txtDate.Text + "的月调整" + dt.Rows[0][0].ToString() + "，不允许保存！";

                        return msg;
                    }
                    else if ((m_iType == 2) || (m_iType == 3))
                    {
                        msg = GetMsg("msg_FrmDRCollect_SaveMsg3", txtDate.Text);
                        if (msg.ToLower() == "not found")
                            msg = txtDate.Text + "的";

                        string msgType = "";
                        string TempMsg = "";

                        // Builds one entry per blocking row and puts a separator before every
                        // entry after the first. For example, rows (statusA, 2) and (statusB, 3)
                        // give the week-adjustment label + statusA, the separator, then the
                        // day-adjustment label + statusB. The closing "not allowed to save" text
                        // is appended after the loop.
                        for (int i = 0; i < dt.Rows.Count; i++)
                        {
                            TempMsg = "";
                            if (msgType != "")
                                msgType += "、";

                            if (dt.Rows[i][1].ToString() == "2")
                            {
                                TempMsg = GetMsg("msg_FrmDRCollect_SaveMsg4");
                                if (TempMsg.ToLower() == "not found")
                                    TempMsg = "周调整";
                                msgType = msgType + TempMsg + dt.Rows[i][0].ToString();
                            }
                            else if (dt.Rows[i][1].ToString() == "3")
                            {
                                TempMsg = GetMsg("msg_FrmDRCollect_SaveMsg5");
                                if (TempMsg.ToLower() == "not found")
                                    TempMsg = "天调整";
                                msgType = msgType + TempMsg + dt.Rows[i][0].ToString();
                            }
                        }

                        TempMsg = GetMsg("msg_FrmDRCollect_SaveMsg6");
                        if (TempMsg.ToLower() == "not found")
                            TempMsg = "不允许保存！";
                        msg = msg + msgType + "，" + TempMsg;
                        return msg;
                    }
                }
            }
            else if (m_iCollectType == 2)
            {
                // Same checks as collect type 1, except that records in status 4 do not block the
                // save.
                if ((m_iType == 0) || (m_iType == 1))//只检查 '日报表'和'月调整'
                {
                    strSql = @"select B.cText 
                        from dbo.COST_DailyReport_Value A
                            inner join dbo.sb_NormalType B on isnull(A.istatus,0)= B.cCode and B.cType='COST_DailyReportStatus' 
                        where A.iType=" + m_iType + " and istatus not in(1,4) and DailyDate='" + m_dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                }
                else if ((m_iType == 2) || (m_iType == 3))//只检查 '周调整'和'天调整'
                {
                    strSql = @"select B.cText,A.iType
                        from dbo.COST_DailyReport_Value A
                            inner join dbo.sb_NormalType B on isnull(A.istatus,0)= B.cCode and B.cType='COST_DailyReportStatus' 
                        where A.iType in(2,3) and istatus not in(1,4) and DailyDate='" + m_dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                }
                dt = Common.Data.GetDataTable(strSql);

                if (dt.Rows.Count > 0)
                {
                    if (m_iType == 0)
                    {
                        msg = GetMsg("msg_FrmDRCollect_SaveMsg1", txtDate.Text, dt.Rows[0][0].ToString());
                        if (msg.ToLower() == "not found")
                            msg = txtDate.Text + "的日报表" + dt.Rows[0][0].ToString() + "，不允许保存！";

                        return msg;
                    }
                    else if (m_iType == 1)
                    {
                        msg = GetMsg("msg_FrmDRCollect_SaveMsg2", txtDate.Text, dt.Rows[0][0].ToString());
                        if (msg.ToLower() == "not found")
                            msg = txtDate.Text + "的月调整" + dt.Rows[0][0].ToString() + "，不允许保存！";

                        return msg;
                    }
                    else if ((m_iType == 2) || (m_iType == 3))
                    {
                        // Same message assembly as the collect type 1 branch. TempMsg is assigned
                        // in both branches before it is used, so not clearing it between rows does
                        // not change the result.
                        msg = GetMsg("msg_FrmDRCollect_SaveMsg3", txtDate.Text);
                        if (msg.ToLower() == "not found")
                            msg = txtDate.Text + "的";

                        string msgType = "";
                        string TempMsg = "";
                        for (int i = 0; i < dt.Rows.Count; i++)
                        {
                            if (msgType != "")
                                msgType += "、";

                            if (dt.Rows[i][1].ToString() == "2")
                            {
                                TempMsg = GetMsg("msg_FrmDRCollect_SaveMsg4");
                                if (TempMsg.ToLower() == "not found")
                                    TempMsg = "周调整";
                                msgType = msgType + TempMsg + dt.Rows[i][0].ToString();
                            }
                            else if (dt.Rows[i][1].ToString() == "3")
                            {
                                TempMsg = GetMsg("msg_FrmDRCollect_SaveMsg5");
                                if (TempMsg.ToLower() == "not found")
                                    TempMsg = "天调整";
                                msgType = msgType + TempMsg + dt.Rows[i][0].ToString();
                            }
                        }

                        TempMsg = GetMsg("msg_FrmDRCollect_SaveMsg6");
                        if (TempMsg.ToLower() == "not found")
                            TempMsg = "不允许保存！";
                        msg = msg + msgType + "，" + TempMsg;
                        return msg;
                    }
                }
            }
            // Also reached with an empty msg when m_iCollectType is neither 1 nor 2, and in that
            // case no query runs at all.
            return msg;
        }

        #endregion

        /// <summary>
        /// Flow: duplicate check for new records, then SaveCheck, then build the XML, then call the
        /// save procedure. A positive result becomes the record ID and enables Submit. Each refusal
        /// shows a message and returns without writing anything.
        /// </summary>
        private void btnSave_Click(object sender, EventArgs e)
        {
            String msg = "";
            try
            {
                string strSql = "";
                // m_DRID of -1 means the form holds no saved record yet. A record that already
                // exists for the same date and type (with DRTID 1) stops a second insert. This
                // check reads the date from txtDate, while SaveCheck and the save call use
                // m_dDate.
                if (this.m_DRID == -1)
                {
                    strSql = "select 1 from dbzhiban.dbo.COST_DailyReport_Value where DailyDate='" + Convert.ToDateTime(this.txtDate.Text).ToString() + "' and DRTID=1 and iType=" + this.m_iType;
                    // strSql is reused to hold the scalar result; "1" means a matching row exists.
                    strSql = Common.Data.GetOneResult(strSql);
                    if (strSql == "1")
                    {
                        msg = GetMsg("msg_FrmDRCollect_Exist", Convert.ToDateTime(this.txtDate.Text).ToString("yyyy-MM-dd"));
                        if (msg.ToLower() == "not found")
                            msg = Convert.ToDateTime(this.txtDate.Text).ToString("yyyy-MM-dd") + "日报表已存在，不能再次保存";
                        MessageBox.Show(msg);
                        return;
                    }
                }

                // Runs before any XML is built, so a record whose status blocks saving never
                // reaches the save procedure.
                msg = SaveCheck();
                if (msg != "")
                {
                    MessageBox.Show(msg);
                    return;
                }


                string XMLData = "";

                XMLData = XMLData + "<DailyReport>";

                int iItemID = 0;
                string cUnit = "";
                string TempSTR = "";
                decimal iTemp = 0;
                string cMemo = "";

                // Starts at 1 to skip the header row. Each data row becomes one ValueDetail
                // element carrying the item ID, the value and the row memo.
                for (int i = 1; i < this.dg1.Rows.Count; i++)
                {
                    iItemID = Converter.ParseToInt32(this.dg1.Rows[i]["ID"].ToString());
                    cUnit = Converter.ParseToString(this.dg1.Rows[i]["单位"].ToString());

                    // Month adjustments (type 1) take their value from the 调整金额 column, and every
                    // other type uses 当日. For a "%" unit the entered percent is stored as a
                    // fraction, so 12.5 becomes 0.125.
                    if (this.m_iType == 1)
                    {
                        if (cUnit == "%")
                            TempSTR = (Converter.ParseToDouble(this.dg1.Rows[i]["调整金额"].ToString()) / 100).ToString();
                        else
                            TempSTR = this.dg1.Rows[i]["调整金额"].ToString();
                    }
                    else
                    {
                        if (cUnit == "%")
                            TempSTR = (Converter.ParseToDouble(this.dg1.Rows[i]["当日"].ToString()) / 100).ToString();
                        else
                            TempSTR = this.dg1.Rows[i]["当日"].ToString();
                    }

                    // An empty cell is saved as 0. The allowed number styles accept a sign, a
                    // decimal point and thousands separators, so "-1,234.50" parses to -1234.50.
                    // Parsing follows the current culture.
                    if (TempSTR == "")
                        TempSTR = "0";
                    iTemp = Converter.ParseToDecimal(decimal.Parse(TempSTR,
                           NumberStyles.AllowLeadingSign | NumberStyles.AllowDecimalPoint | NumberStyles.AllowThousands));
                    cMemo = Converter.ParseToString(this.dg1.Rows[i]["备注"].ToString());

                    XMLData = XMLData + "<ValueDetail";
                    XMLData = XMLData + " ItemID=\"" + iItemID + "\"";
                    // Writes the value with the invariant culture so the XML always uses "." as
                    // the decimal separator, whatever culture parsed it.
                    XMLData = XMLData + " iValue=\"" + iTemp.ToString(CultureInfo.InvariantCulture) + "\"";
                    // SecurityElement.Escape replaces XML special characters such as quotes, &, <
                    // and > with entities, so a memo like a"b still leaves a well-formed
                    // attribute.
                    XMLData = XMLData + " cMemo=\"" + System.Security.SecurityElement.Escape(cMemo) + "\"";
                    XMLData = XMLData + " />";
                }

                // The report-level memo and the import flag follow the detail rows inside the
                // DailyReport root element.
                XMLData = XMLData + "<DRcMemo>" + System.Security.SecurityElement.Escape(this.txtMemo.Text) + "</DRcMemo>";
                XMLData = XMLData + "<iImported>" + this.m_isLastYearImport + "</iImported>";
                XMLData = XMLData + "</DailyReport>";

                // The whole XML is passed as one quoted string argument. @P_DRID is -1 for a new
                // record or the saved ID for an update, and HuiLv is passed through as it stands.
                strSql = "dbo.HD_sp_DailyReport_Save "
                        + "@P_DRID=" + this.m_DRID
                        + ",@P_Date='" + this.m_dDate.ToString("yyyy-MM-dd HH:mm:ss")
                        + "',@P_Type=" + this.m_iType
                        + ",@P_DailyReport='" + XMLData + "'"
                        + ",@P_PersonID=" + m_PersonID + ""
                        + ",@p_HuiLv=" + HuiLv + "";

                // The procedure's first result drives the outcome. A positive value is the saved
                // record's ID. -2 re-runs SaveCheck so the user sees which status blocks the save.
                // -3 is the 上交管理费 sum check. Anything else, 0 included, is reported as a save
                // failure.
                int iStatus = Converter.ParseToInt32(Common.Data.GetOneResult(strSql));

                if (iStatus > 0)
                {
                    msg = GetMsg("msg_saveSucess");
                    if (msg.ToLower() == "not found")
                        msg = "保存成功！";
                    MessageBox.Show(msg);
                }
                else
                {
                    if (iStatus == -2)
                    {
                        msg = SaveCheck();
                        MessageBox.Show(msg);
                        return;
                    }
                    else if (iStatus == -3)
                    {
                        msg = GetMsg("msg_ShangJiaoGuanLiFeiCheckFail");
                        if (msg.ToLower() == "not found")
                            msg = "上交管理费与承担上级管理部门费用四项之和不相等，不允许保存！";
                        MessageBox.Show(msg);
                        return;
                    }
                    else
                    {
                        msg = GetMsg("msg_saveFail");
                        if (msg.ToLower() == "not found")
                            msg = "保存失败！";
                        MessageBox.Show(msg);
                        return;
                    }
                }

                // Storing the returned ID makes later saves update this record instead of
                // inserting a new one, and btnSubmit_Click needs it to be greater than 0.
                m_DRID = iStatus;

                // Only daily reports and month adjustments can be submitted from here, so Submit
                // is enabled only for those two types.
                if (this.m_iType == 0 || this.m_iType == 1)
                {
                    this.btnSubmit.Enabled = true;
                }

            }
            catch (Exception ee)
            {
                // Shows the full exception text, stack trace included, after the failure message.
                msg = GetMsg("msg_saveFail");
                if (msg.ToLower() == "not found")
                    msg = "保存失败！";
                MessageBox.Show(msg + ee.ToString());
            }
        }

        /// <summary>
        /// Flow: require a saved ID, check the record's status, apply the Sunday and month-end
        /// rules for non-imported daily reports, then call the submit procedure. After a successful
        /// submit, Save is locked, the record may be approved at once, and a last-year import
        /// resets the form for the real date.
        /// </summary>
        private void btnSubmit_Click(object sender, EventArgs e)
        {
            string msg = "";

            string strSql = "";
            DataTable dt = null;

            try
            {
                // Covers both an unsaved form (-1) and any non-positive ID, so submitting always
                // comes after a successful save.
                if (this.m_DRID <= 0)
                {
                    msg = GetMsg("msg_FrmDRCollect_SubmitFail1");
                    if (msg.ToLower() == "not found")
                        msg = "提交失败，请先保存汇总数据！";
                    MessageBox.Show(msg);
                    return;
                }


                if (m_iType == 0)
                {
                    // Any status other than 1 returns its display text, and that text is shown as
                    // the reason the submit fails; an empty result means the record can be
                    // submitted.
                    strSql = @"select B.cText 
                        from dbo.COST_DailyReport_Value A
                            inner join dbo.sb_NormalType B on isnull(A.istatus,0)= B.cCode and B.cType='COST_DailyReportStatus' 
                        where A.ID=" + m_DRID + " and istatus<>1";
                    strSql = Common.Data.GetOneResult(strSql);
                    if (strSql != "")
                    {
                        msg = GetMsg("msg_FrmDRCollect_SubmitFail2", txtDate.Text, strSql);
                        if (msg.ToLower() == "not found")
                            msg = "提交失败," + txtDate.Text + "的日报表" + strSql;
                        MessageBox.Show(msg);
                        return;
                    }

                    // Records imported from last year's data skip both calendar rules below.
                    strSql = @"select 1 from dbo.COST_DailyReport_Value where ID=" + m_DRID + " and isnull(iImported,0)=1";
                    strSql = Common.Data.GetOneResult(strSql);
                    if (strSql != "1")
                    {
                        // Returns 1, which blocks the submit, when the date is a Sunday, the
                        // Saturday before has a daily report, and no week adjustment (type 2)
                        // exists for that Sunday. The weekday is compared by the name DATENAME
                        // returns, and that name follows the session language.
                        strSql = "declare @mDate datetime='" + m_dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                        strSql += @"declare @WeekDay nvarchar(50)
                            select @WeekDay=datename(weekday,@mDate)
                            declare @value tinyint=0
                            if(@WeekDay='星期日')--是周日
                                and exists(select 1 from dbo.COST_DailyReport_Value where iType=0 and DailyDate=DATEADD(DD,-1,@mDate))--周六有日报表
                                and not exists(select 1 from dbo.COST_DailyReport_Value where iType=2 and DailyDate=@mDate)--没有已提交的周调整
                            begin
                                set @value=1
                            end
                            select @value";
                        strSql = Common.Data.GetOneResult(strSql);
                        if (strSql == "1")
                        {
                            msg = GetMsg("msg_FrmDRCollect_SubmitFail3", txtDate.Text);
                            if (msg.ToLower() == "not found")
                                msg = "提交失败," + txtDate.Text + "是周日，周调整表必须已汇总！";
                            MessageBox.Show(msg);
                            return;
                        }

                        // Returns 1 when the day of the month plus one equals the configured last
                        // reporting day (cFree1 of report 001), the last day before the current
                        // period begins has a daily report, and that day has no month adjustment
                        // in status 2 to 5. For example, with a last reporting day of 5, a report
                        // dated the 4th is checked because 4 + 1 = 5. The second column returns
                        // that day number for the message.
                        strSql = "declare @mDate datetime='" + m_dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                        strSql += @"--传入时间天的部分
                            declare @CurrentDay int
                            set @CurrentDay=Datename(day,@mDate)
                            --月调整表最后上报日
                            declare @LastDay int
                            select @LastDay=isnull(cFree1,0) from dbo.COST_DailyReport where cCode='001'
                            --传入日期的上月最后一天
                            declare @LastMonth datetime
                            select @LastMonth=dateadd(DD,-1,beginDate) from dbo.HD_fn_DailyReport_GetKJQJ(@mDate,1)
                            --返回值
                            declare @Value int
                            set @Value=0
                            if(@CurrentDay+1=@LastDay)--月调整表最后上报日
	                            and exists(select 1 from dbo.COST_DailyReport_Value where iType=0 and DailyDate=@LastMonth) --上月最后一天有日报表
	                            and not exists(select 1 from dbo.COST_DailyReport_Value where iType=1 and istatus in(2,3,4,5) and DailyDate=@LastMonth)--上月最后一天
                            begin
                                set @Value=1
                            end
                            select @Value,@LastDay";
                        dt = Common.Data.GetDataTable(strSql);
                        if (dt.Rows[0][0].ToString() == "1")
                        {
                            msg = GetMsg("msg_FrmDRCollect_SubmitFail4", dt.Rows[0][1].ToString());
                            if (msg.ToLower() == "not found")
                                msg = "提交失败," + dt.Rows[0][1].ToString() + "号是月调整表最后上报日，必须先提交月调整表！";
                            MessageBox.Show(msg);
                            return;
                        }
                    }
                }
                else if (m_iType == 1)
                {
                    // Month adjustments are only checked for status; the calendar rules apply to
                    // daily reports alone.
                    strSql = @"select B.cText 
                        from dbo.COST_DailyReport_Value A
                            inner join dbo.sb_NormalType B on isnull(A.istatus,0)= B.cCode and B.cType='COST_DailyReportStatus' 
                        where A.ID=" + m_DRID + " and istatus<>1";
                    strSql = Common.Data.GetOneResult(strSql);
                    if (strSql != "")
                    {
                        msg = GetMsg("msg_FrmDRCollect_SubmitFail5", txtDate.Text, strSql);
                        if (msg.ToLower() == "not found")
                            msg = "提交失败," + txtDate.Text + "的月调整" + strSql;
                        MessageBox.Show(msg);
                        return;
                    }
                }

                strSql = "dbo.HD_sp_DailyReport_Submit "
                        + "@P_DRID=" + m_DRID
                        + ",@P_Type=" + m_iType
                        + ",@P_PersonID=" + m_PersonID + ""
                        + ",@p_HuiLv=" + HuiLv + "";

                // -3, -2 and -1 each have their own message. A result of 0 is a failure only for
                // types 0 and 1; other types fall through and show success. Any positive result
                // counts as success.
                int iStatus = Converter.ParseToInt32(Common.Data.GetOneResult(strSql));

                if (iStatus == -3)
                {
                    msg = GetMsg("msg_FrmDRCollect_SubmitFail6");
                    if (msg.ToLower() == "not found")
                        msg = "提交失败，没有设置相应的基本流程！";
                    MessageBox.Show(msg);
                    return;
                }
                else if (iStatus == -2)
                {
                    msg = GetMsg("msg_FrmDRCollect_SubmitFail7");
                    if (msg.ToLower() == "not found")
                        msg = "提交失败，单据已提交！";
                    MessageBox.Show(msg);
                    return;
                }
                else if (iStatus == -1)
                {
                    msg = GetMsg("msg_FrmDRCollect_SubmitFail8");
                    if (msg.ToLower() == "not found")
                        msg = "提交失败，单据不存在！";
                    MessageBox.Show(msg);
                    return;
                }
                else if (iStatus == 0)
                {
                    if (this.m_iType == 0 || this.m_iType == 1)
                    {
                        msg = GetMsg("msg_FrmDRCollect_SubmitFail9");
                        if (msg.ToLower() == "not found")
                            msg = "提交失败！";
                        MessageBox.Show(msg);
                        return;
                    }
                }
                msg = GetMsg("msg_FrmDRCollect_SubmitSuccess");
                if (msg.ToLower() == "not found")
                    msg = "提交成功！";

                // Locks Save once the record has been submitted, so its values cannot be changed
                // from this form.
                this.btnSave.Enabled = false;

                //判断当前用户是否有权限进行审批
                int iEnableTemp = 0;
                // An operate result of 3 for the current person starts an automatic approval of
                // the record just submitted.
                strSql = "HD_sp_DailyReport_GetBillOperate @p_BillID=" + m_DRID + ",@p_PersonCode='" + Common.CurrentPersonCode + "'";
                iEnableTemp = Converter.ParseToInt32(Common.Data.GetOneResult(strSql));

                if (iEnableTemp == 3)
                {
                    string p_UserName = Common.CurrentUserName;            //操作人
                    string p_UserNumber = Common.CurrentPersonCode;       //操作人工号
                    string p_RoleIDs = Common.Data.GetOneResult("select dbo.YCH_fn_GetUserRoles(" + Common.CurrentUserID + ",2)");  //角色IDs
                    // Calls the same verify procedure as VerifyDR, with operate 1 and a fixed 自动审批
                    // opinion. Its outcome is appended to the success text, so one message box
                    // reports both steps.
                    strSql = "HD_sp_DailyReport_DRVerify @p_BillID=" + m_DRID + ",@p_RoleIDs='" + p_RoleIDs
                                        + "',@p_Operate=" + 1 + ",@p_Opinion='" + "自动审批" + "',@P_UserName='" + p_UserName
                                        + "',@p_UserNumber='" + p_UserNumber + "'";
                    string tempMsg = "";
                    // The inner try keeps an approval error from being reported as a submit
                    // failure, because the record has already been submitted at this point.
                    try
                    {
                        dt = Common.Data.GetDataTable(strSql);
                        if (dt.Rows.Count != 0)
                        {
                            if (dt.Rows[0][0].ToString() == "1")
                            {
                                tempMsg = GetMsg("msg_FrmDRCollect_AuditSuccess");
                                if (tempMsg.ToLower() == "not found")
                                    tempMsg = "审核成功！";
                                msg += tempMsg;
                            }
                            else
                            {
                                tempMsg = GetMsg("msg_FrmDRCollect_AuditFail");
                                if (tempMsg.ToLower() == "not found")
                                    tempMsg = "审核失败！";
                                msg += tempMsg;
                            }
                        }
                    }
                    catch (Exception ee)
                    {
                        tempMsg = GetMsg("msg_FrmDRCollect_AuditFail");
                        if (tempMsg.ToLower() == "not found")
                            tempMsg = "审核失败！";
                        msg += tempMsg + ee.Message;
                    }
                }

                MessageBox.Show(msg);

                // After a last-year import is submitted, the form moves back to the real report
                // date and is cleared for a new entry. m_DRID is set to -1 so the next save
                // inserts a new record, and Submit is disabled until that save succeeds.
                if (this.m_isLastYearImport == 1)
                {
                    m_isLastYearImport = 0;  //是否是'往年数据'导入

                    m_dDate = this.m_RealDate;  //真实的日报表的日期
                    this.txtDate.Text = this.m_dDate.ToString("yyyy-MM-dd");

                    btnCollect.Enabled = true;
                    this.btnImportLastYear.Enabled = false;

                    m_DRID = -1;
                    dg1.AllowEditing = true;
                    // Clears only the 当日 and 备注 columns from row 1 onward, leaving item IDs and
                    // units in place for the next entry.
                    for (int i = 1; i < dg1.Rows.Count; i++)
                    {
                        dg1.Rows[i]["当日"] = "";
                        dg1.Rows[i]["备注"] = "";
                    }
                    this.txtMemo.Text = "";

                    this.btnSave.Enabled = true;
                    this.btnSubmit.Enabled = false;
                }

            }
            catch (Exception ee)
            {
                // Shows the full exception text after the failure message.
                msg = GetMsg("msg_FrmDRCollect_SubmitFail9");
                if (msg.ToLower() == "not found")
                    msg = "提交失败！";
                MessageBox.Show(msg + ee.ToString() + "！");
            }
        }

        /// <summary>
        /// The two approval-status buttons work as a show/hide pair, with only one visible at a
        /// time. Showing the grid places it at the button's left edge, 100 pixels above the button,
        /// and then loads the approval steps.
        /// </summary>
        private void btnShenPiStatus_SP_Click(object sender, EventArgs e) //(_SP_)加载审批流信息
        {
            if (this.btnShenPiStatus_SP.Visible)
            {
                this.btnShenPiStatus_SP.Visible = false;
                this.btnShenPiStatus_SP2.Visible = true;
                this.dg.Visible = true;

                this.dg.Left = this.btnShenPiStatus_SP.Left;
                this.dg.Top = this.btnShenPiStatus_SP.Top - 100;

                try
                {
                    //设置简易审批流
                    string sDgListStrSql
                        = @"
                            declare @sysFlStID decimal(18,0)
	                        select @sysFlStID=ApproverID from COST_DailyReport_Value where ID = " + m_DRID + @"

                            select top 1 0 顺序,(case when a.cSubmitter='0' then '' else b.cFeature3 end) 岗位,'提交日报' 意见说明,CONVERT(varchar(100),dSubmitDate, 20) 操作时间
                            from dbo.COST_DailyReport_Value a 
                            left join dbo.sb_Person2_0 b on a.cCreater=b.cFeature1 and b.cFeature90=0  
                            where ID =" + m_DRID + @" and istatus<>1 
                            union all
                            select iStep,cRoleName,cMemo,CONVERT(varchar(100),dFinished, 20) 操作时间 from 
                            dbo.oo_StepState where sysFlStID=@sysFlStID";
                    // The first row, with order 0, stands for the submission and appears only when
                    // the record's status is not 1; its post column is blank when cSubmitter is
                    // '0'. The rows after it are the workflow steps from oo_StepState, found
                    // through the record's ApproverID.
                    dg.DataSource = Common.Data.GetDataTable(sDgListStrSql);
                    base.ResetColumnNames(ref dg); // 重设列头

                }
                catch (Exception ex)
                {
                    msg = GetMsg("msg_FrmDRCollect_SPLC");
                    if (msg.ToLower() == "not found")
                        msg = "审批流加载失败！";
                    MessageBox.Show(msg + ex.Message);
                }
            }
        }

        /// <summary>
        /// Reverses the show action: the open button comes back, and the grid and this close button
        /// are hidden.
        /// </summary>
        private void btnShenPiStatus_SP2_Click(object sender, EventArgs e) //(_SP_)关闭审批流信息
        {
            this.btnShenPiStatus_SP.Visible = true;
            this.btnShenPiStatus_SP2.Visible = false;
            this.dg.Visible = false;
        }
        private void btnAgree_Click(object sender, EventArgs e)//审核同意且结束审批
        {
            // Agreeing needs no opinion text, unlike the other two approval actions.
            VerifyDR(1);
        }

        private void btnNoAgree_Click(object sender, EventArgs e)//审核不同意且退回一步
        {
            // Disagreeing requires an opinion, which is passed to the verify procedure with
            // operate 0.
            if (this.txtShenPiYiJian.Text == "")
            {
                msg = GetMsg("msg_FrmDRCollect_SPNoAgree");
                if (msg.ToLower() == "not found")
                    msg = "请输入审批意见！";
                MessageBox.Show(msg);
                return;
            }
            VerifyDR(0);
        }

        private void btnSubmitShenHeYiJian_Click(object sender, EventArgs e)//提交审批意见（审批至下一步骤）
        {
            // Forwarding to the next step also requires an opinion, and it uses operate 2.
            if (this.txtShenPiYiJian.Text == "")
            {
                msg = GetMsg("msg_FrmDRCollect_SPNoAgree");
                if (msg.ToLower() == "not found")
                    msg = "请输入审批意见！";
                MessageBox.Show(msg);
                return;
            }

            VerifyDR(2);
        }
        /// <summary>
        /// Passes the operate code, the user's role IDs, the opinion and the user's name and number
        /// to the verify procedure. A first cell of "1" means success and closes the form. Any
        /// other value shows a failure message, and an empty result shows nothing. Single quotes in
        /// the opinion are doubled, so it's becomes it''s inside the SQL literal.
        /// </summary>
        private void VerifyDR(int Operate)
        {
            string p_UserName = Common.CurrentUserName;            //操作人
            string p_UserNumber = Common.CurrentPersonCode;       //操作人工号
            string p_RoleIDs = Common.Data.GetOneResult("select dbo.YCH_fn_GetUserRoles(" + Common.CurrentUserID + ",2)");  //角色IDs
            string strSql = "HD_sp_DailyReport_DRVerify @p_BillID=" + m_DRID + ",@p_RoleIDs='" + p_RoleIDs
                                + "',@p_Operate=" + Operate + ",@p_Opinion='" + this.txtShenPiYiJian.Text.Replace("'", "''") + "',@P_UserName='" + p_UserName
                                + "',@p_UserNumber='" + p_UserNumber + "'";
            DataTable dt = new DataTable();
            try
            {
                dt = Common.Data.GetDataTable(strSql);
                if (dt.Rows.Count != 0)
                {
                    if (dt.Rows[0][0].ToString() == "1")
                    {
                        msg = GetMsg("msg_FrmDRCollect_AuditSuccess");
                        if (msg.ToLower() == "not found")
                            msg = "审核成功！";
                        MessageBox.Show(msg);
                        this.Close();
                    }
                    else
                    {
                        msg = GetMsg("msg_FrmDRCollect_AuditFail");
                        if (msg.ToLower() == "not found")
                            msg = "审核失败！";
                        MessageBox.Show(msg);
                    }
                }
            }
            catch (Exception ee)
            {
                msg = GetMsg("msg_FrmDRCollect_AuditFail");
                if (msg.ToLower() == "not found")
                    msg = "审核失败！";
                MessageBox.Show(msg + ee.Message);
            }
        }

        private void btnReport_Click(object sender, EventArgs e)
        {
        }

    }
}

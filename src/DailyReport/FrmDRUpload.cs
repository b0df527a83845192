/*
 * Lists daily reports for a chosen date range, lets the user tick reports of one type, and uploads
 * them on a background thread. Load sets the range from server time, looks up the current person's
 * ID and fills the grid through getdata. btnReport_Click gathers the ticked IDs into m_DRIDs, and
 * Report reads the profit-centre code and adds IDs already logged today. Report then starts
 * Report_Click through the m_Report delegate. Report_Complete runs when that call ends, marks the
 * rows uploaded or failed and logs each ID. It then returns to the UI thread to reset the status
 * panel and reload the grid.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using System.Drawing.Printing;
using System.Reflection;
using System.Net;
using System.Data.SqlClient;
using System.Diagnostics;
using C1.Win.C1FlexGrid.Util;
using Excel = Microsoft.Office.Interop.Excel;

using YCH.CommonClass;
using System.IO;
using System.Data;
using YCH.DataBase;
using YCH.Windows.Forms;
using System.Threading;

namespace DailyReport.DailyReport
{
    public class FrmDRUpload : ZhiBanCommon.Form
    {
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Button btnQuery;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.DateTimePicker dateTimePicker2;
        private System.Windows.Forms.DateTimePicker dateTimePicker1;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Button btnReport;
        private ZhiBanCommon.MyC1FlexGrid dg1;

        /// <summary>
        /// Comma-separated IDs of the ticked rows, for example "12,15". btnReport_Click writes it,
        /// and Report and Report_Complete read it while an upload is running, so it must not change
        /// before the callback finishes.
        /// </summary>
        private string m_DRIDs = "";
        /// <summary>
        /// Matches Report_Click so the upload can run through BeginInvoke/EndInvoke off the UI
        /// thread; the reply comes back as a string.
        /// </summary>
        private delegate string m_ExecReport(string cDRTVIDs, int iType, string cProfit);

        /// <summary>
        /// Bound to the static Report_Click, which touches no controls; everything it needs arrives
        /// as arguments.
        /// </summary>
        m_ExecReport m_Report = new m_ExecReport(Report_Click);   			//上报数据
        private System.Windows.Forms.Panel pnlStatus;
        private System.Windows.Forms.Label lblStatus2;
        private System.Windows.Forms.Label lblStatus;
        internal System.Windows.Forms.PictureBox picRunning;
        /// <summary>
        /// Filled in Load and written as cUploader on COST_DailyReport_Value and into each
        /// upload-log row.
        /// </summary>
        int m_PersonID = 0;
        /// <summary>
        /// Holds the text from GetMsg; wherever it reads "not found" (any case), the built-in
        /// Chinese message is shown instead.
        /// </summary>
        string msg = "";
        private System.ComponentModel.IContainer components = null;

        public FrmDRUpload()										//初步构造函数
        {
            InitializeComponent();
        }

        private void FrmDRUpload_Load(object sender, System.EventArgs e)
        {
            // Uses database server time rather than the local clock, so the range and MaxDate
            // follow the server's date.
            string CurDateTime = Common.Data.GetOneResult("select getdate()");
            // The start date is the finance-month begin date for the month that the server date
            // minus ten days falls in, as worked out by the ModCommon helpers.
            dateTimePicker1.Value = ModCommon.get_SingleMonthFinanceBeginDate(
                ModCommon.get_ShouldInFinanceMonth(Convert.ToDateTime(CurDateTime).AddDays(-10).ToString()));
            dateTimePicker2.Value = Convert.ToDateTime(CurDateTime);
            // Stops the end date being set later than the server's current date.
            dateTimePicker2.MaxDate = dateTimePicker2.Value;
            // Single quotes in the person code are doubled before being put into the SQL text, and
            // rows with cFeature90 equal to 1 are excluded.
            string cmdText = "select sysPerID from dbo.sb_person2_0 where cFeature1='" + ("" + Common.CurrentPersonCode).Replace("'", "''") + "' and cFeature90<>1";
            m_PersonID = Common.ParseToInt32(Common.Data.GetOneResult(cmdText));
            getdata();
        }

        private void btnQuery_Click(object sender, System.EventArgs e)
        {
            getdata();
        }

        private void getdata()
        {
            // Both dates are sent as yyyy-MM-dd, and quotes in the language code are doubled
            // because the call is built as plain SQL text.
            string cmdText = "dbo.HD_sp_DailyReport_GetDRReportList @p_BeginDate='"
                + dateTimePicker1.Value.ToString("yyyy-MM-dd") + "',@p_EndDate='"
                + dateTimePicker2.Value.ToString("yyyy-MM-dd") + "',@p_Language='"
                + ("" + Common.CurrentLanguage).Replace("'", "''") + "'";
            System.Data.DataTable dt = Common.Data.GetDataTable(cmdText);
            dg1.DataSource = dt;
            // Columns are looked up by the captions the procedure returns. ID is hidden but still
            // read by btnReport_Click and dg1_DoubleClick. The 选择 column is not locked, so its
            // tick box stays editable.
            dg1.Cols["ID"].Visible = false;
            dg1.Cols["日期"].AllowEditing = false;
            dg1.Cols["类型"].AllowEditing = false;
            dg1.Cols["状态"].AllowEditing = false;
            dg1.Cols["上报次数"].AllowEditing = false;
            dg1.Cols["最后上报人"].AllowEditing = false;
            dg1.Cols["最后上报时间"].AllowEditing = false;
            dg1.Cols["审核人"].AllowEditing = false;
            dg1.Cols["审核时间"].AllowEditing = false;
            Common.SetSerial(dg1);
            // Columns are renamed again after every rebind, because setting DataSource replaces
            // the grid's columns.
            ResetColumnNames(ref dg1);
        }

        private void btnReport_Click(object sender, System.EventArgs e)
        {
            int iRow = 0;
            string sTemp = "";
            string sTemp2 = "";
            string sTemp3 = "";
            m_DRIDs = "";
            // Starts at 1 to skip the grid's fixed header row.
            for (int i = 1; i < dg1.Rows.Count; i++)
            {
                // The tick box is compared as the string "True", so an empty or false cell counts
                // as not ticked.
                if (dg1.Rows[i]["选择"].ToString() == "True")
                {
                    iRow = iRow + 1;
                    // The first ticked row fixes the type. A later row of another type stops the
                    // whole click, so Report is never called with mixed types.
                    if (sTemp == "")
                    {
                        sTemp = dg1.Rows[i]["类型"].ToString();
                    }
                    else
                    {
                        if (sTemp != dg1.Rows[i]["类型"].ToString())
                        {
                            MessageBox.Show("请选择相同类型的日报");
                            return;
                        }
                    }
                    if (m_DRIDs == "")
                    {
                        m_DRIDs = dg1.Rows[i]["ID"].ToString();
                    }
                    else
                    {
                        m_DRIDs = m_DRIDs + "," + dg1.Rows[i]["ID"].ToString();
                    }
                }
            }
            // With nothing ticked, a message is shown and no upload starts.
            if (iRow == 0)
            {
                msg = GetMsg("msg_FrmDRUpload_NoSelect");
                if (msg.ToLower() == "not found") msg = "选中的行数必须大于1";
                MessageBox.Show(msg);
                return;
            }
            else
            {
                Report();
            }
        }

        private void Report()
        {
            // Disabled until Report_Complete or an error path re-enables it, so a second click
            // cannot change m_DRIDs during a running upload.
            btnReport.Enabled = false;
            string cProfit = "";
            string sTemp = "";
            string sTemp2 = "";
            try
            {
                // The profit-centre code of company 1 names the CSV files and is sent to the
                // service. If it is missing or empty, the upload stops.
                sTemp = "select cProfit from dbo.sb_Company where sysCompID=1";
                cProfit = Common.Data.GetOneResult(sTemp);
                if (string.IsNullOrEmpty(cProfit))
                {
                    msg = GetMsg("msg_FrmDRUpload_NoProfit");
                    if (msg.ToLower() == "not found") msg = "请先设置利润中心编号！设置路径【设置】-【部门设置】-【公司名称】";
                    MessageBox.Show(msg);
                    btnReport.Enabled = true;
                    return;
                }
                // Gets the finance-day window that contains the server's current date.
                string sTimeNow = Convert.ToDateTime(Common.Data.GetOneResult("select getdate()")).ToString("yyyy-MM-dd");
                DateTime dBegin = ModCommon.get_SingleDayFinanceBeginDate(sTimeNow);
                DateTime dEnd = ModCommon.get_SingleDayFinanceEndDate(sTimeNow);

                // Finds the reports already logged as uploaded within today's finance-day window.
                sTemp = "select distinct DRTVID from dbo.COST_DailyReport_UploadLog where dCreateDate>='" + dBegin + "' and dCreateDate<'" + dEnd + "'";
                DataTable dt = Common.Data.GetDataTable(sTemp);
                if (dt == null)
                {
                    sTemp2 = m_DRIDs.ToString();
                }
                else
                {
                    if (dt.Rows.Count == 0)
                    {
                        sTemp2 = m_DRIDs.ToString();
                    }
                    else
                    {
                        // Starts from the ticked IDs and appends each logged ID not already
                        // listed. For example, m_DRIDs "3,5" with logged 5 and 8 gives "3,5,8".
                        // Only m_DRIDs, not this merged list, is later used for status updates.
                        sTemp2 = m_DRIDs.ToString();
                        string tempID = "";
                        string[] Ids = m_DRIDs.Split(',');
                        for (int i = 0; i < dt.Rows.Count; i++)
                        {
                            bool IsAdd = false;
                            tempID = dt.Rows[i][0].ToString();
                            for (int j = 0; j < Ids.Length; j++)
                            {
                                if (tempID == Ids[j])
                                {
                                    IsAdd = true;
                                    break;
                                }
                            }
                            if (!IsAdd)
                            {
                                if (sTemp2 != "") sTemp2 = sTemp2 + ",";
                                sTemp2 = sTemp2 + tempID;
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Any failure while preparing shows the exception, re-enables the button and
                // starts no upload.
                MessageBox.Show(ex.ToString());
                btnReport.Enabled = true;
                return;
            }
            // Shows the panel with the upload label (lblStatus2) in place of the summary label.
            pnlStatus.Visible = true;
            lblStatus.Visible = false;
            lblStatus2.Visible = true;
            AsyncCallback rc = new AsyncCallback(Report_Complete);
            // Report_Complete is called on completion; no state object is passed.
            m_Report.BeginInvoke(sTemp2, 0, cProfit, rc, null);
        }

        /// <summary>
        /// Runs on a worker thread. It writes the CSV files for the IDs and then reads five files
        /// into byte arrays. It sends them to a web service and returns the service reply. Any
        /// exception is caught and returned as text, so EndInvoke in Report_Complete gets a string
        /// instead of a rethrown error.
        /// </summary>
        private static string Report_Click(string DRTVIDs, int iType, string cProfit)
        {
            try
            {
                string m_Path = "";
                byte[] byFile, byFile_ren, byFile_df, byFile_cl, byFile_column;
                // The files go in a folder under the application's startup path, which is created
                // if it is missing.
                m_Path = Application.StartupPath + "\\BW日报";
                if (!Directory.Exists(m_Path))
                {
                    Directory.CreateDirectory(m_Path);
                }
                FileStream fs;
                BinaryReader br;
                DRCommon DRCom = new DRCommon();
                // The reads below open <cProfit>.csv, .renyuan.csv, .dianfei.csv, .cailiao.csv and
                // .log.csv in this folder. A missing file throws, and the error text becomes the
                // result.
                DRCom.SaveDRFile_CSV(DRTVIDs, 0, cProfit, m_Path);
                m_Path = m_Path + "\\" + cProfit + ".csv";
                fs = System.IO.File.Open(m_Path, System.IO.FileMode.Open, System.IO.FileAccess.Read);
                br = new System.IO.BinaryReader(fs);
                // Reads the whole file in one call; the length is cast to int.
                byFile = br.ReadBytes((int)fs.Length);
                br.Close();

                m_Path = Application.StartupPath + "\\BW日报" + "\\" + cProfit + ".renyuan.csv";
                fs = System.IO.File.Open(m_Path, System.IO.FileMode.Open, System.IO.FileAccess.Read);
                br = new System.IO.BinaryReader(fs);
                byFile_ren = br.ReadBytes((int)fs.Length);
                br.Close();

                m_Path = Application.StartupPath + "\\BW日报" + "\\" + cProfit + ".dianfei.csv";
                fs = System.IO.File.Open(m_Path, System.IO.FileMode.Open, System.IO.FileAccess.Read);
                br = new System.IO.BinaryReader(fs);
                byFile_df = br.ReadBytes((int)fs.Length);
                br.Close();

                m_Path = Application.StartupPath + "\\BW日报" + "\\" + cProfit + ".cailiao.csv";
                fs = System.IO.File.Open(m_Path, System.IO.FileMode.Open, System.IO.FileAccess.Read);
                br = new System.IO.BinaryReader(fs);
                byFile_cl = br.ReadBytes((int)fs.Length);

                br.Close();
                fs.Close();

                m_Path = Application.StartupPath + "\\BW日报" + "\\" + cProfit + ".log.csv";
                fs = System.IO.File.Open(m_Path, System.IO.FileMode.Open, System.IO.FileAccess.Read);
                br = new System.IO.BinaryReader(fs);
                byFile_column = br.ReadBytes((int)fs.Length); 
                br.Close(); 

                // Three system parameters choose the route: the relay address, the target address
                // and whether the relay is used.
                string m_SvrIP = Common.Data.GetOneResult("select [参数值] from dbo.[系统参数] where [参数名称]='日报中转服务IP'");
                string m_RemoteIP = Common.Data.GetOneResult("select [参数值] from dbo.[系统参数] where [参数名称]='日报服务IP'");
                string m_UseSvrCenter = Common.Data.GetOneResult("select [参数值] from 系统参数 where [参数名称]='日报使用中转'");
                string tempMsg = "";

                // With "1" the files go to the relay service at m_SvrIP, which is also given
                // m_RemoteIP. Otherwise they go straight to m_RemoteIP. 60000 * 10 ms is a
                // ten-minute timeout.
                if (m_UseSvrCenter == "1")
                {

                    global::DailyReport.RallaLia_LanService.RallaLia_LanService BWService = new global::DailyReport.RallaLia_LanService.RallaLia_LanService(m_SvrIP);
                    BWService.Credentials = System.Net.CredentialCache.DefaultCredentials;
                    BWService.Timeout = 60000 * 10;
                    tempMsg = BWService.ERP2BW(m_RemoteIP, cProfit, byFile, byFile_ren, byFile_df, byFile_cl, byFile_column);
                }
                else
                {
                    global::DailyReport.DailyReport_Service.DailyReport_Service BWService = new global::DailyReport.DailyReport_Service.DailyReport_Service(m_RemoteIP);
                    BWService.Credentials = System.Net.CredentialCache.DefaultCredentials;
                    BWService.Timeout = 60000 * 10;
                    tempMsg = BWService.ERP2BW(cProfit, byFile, byFile_ren, byFile_df, byFile_cl, byFile_column);
                }
                return tempMsg;
            }
            catch (Exception ex)
            {
                // Exception text is not "1", so Report_Complete treats it as a failure and logs
                // it.
                return ex.ToString();
            }
        }

        /// <summary>
        /// Runs on the worker thread that finished the upload. Control changes go through Invoke,
        /// while the database work and message boxes run here.
        /// </summary>
        private void Report_Complete(IAsyncResult ia)
        {
            if (!ia.IsCompleted) return;
            string sResult;
            // Collects Report_Click's return value; only "1" counts as success.
            sResult = m_Report.EndInvoke(ia);
            try
            {
                DRCommon DRCom = new DRCommon();
                string sTemp = "";
                string ip = "";
                // Keeps the last IPv4 ("InterNetwork") address of this host; it stays empty if
                // there is none.
                foreach (System.Net.IPAddress ipa in Dns.GetHostEntry(Dns.GetHostName()).AddressList)
                {
                    if (ipa.AddressFamily.ToString() == "InterNetwork")
                    {
                        ip = ipa.ToString();
                    }
                }
                // Version details for the program, the library and a database parameter are stored
                // with each log row.
                string ProgramVersion = System.Diagnostics.FileVersionInfo.GetVersionInfo("ZhiBan.exe").ProductVersion;
                string VersionLibrary_ERP = System.Diagnostics.FileVersionInfo.GetVersionInfo("DailyReport.dll").ProductVersion;
                string VersionLibrary_BW = Common.Data.GetOneResult("select 参数 from dbo.[参数表] where 参数名称='0000'");
                string reMsg = "";
                string tempstr = "";
                // Success sets istatus 5 and logs with flag 1. Any other reply sets istatus 6 and
                // logs with flag 0.
                if (sResult == "1")
                {
                    reMsg = "上报成功";
                    // m_DRIDs is placed straight into the IN list, so only the ticked IDs change
                    // status, not the merged ones.
                    sTemp = "update dbo.COST_DailyReport_Value set istatus=5,cUploader='"
                        + m_PersonID + "',dUploadDate=getdate() where ID in(" + m_DRIDs + ")";
                    Common.Data.ExecuteNonQuery(sTemp);
                    // Writes one log row per ID; "12,15" gives two rows.
                    for (int i = 0; i < m_DRIDs.Split(',').Length; i++)
                    {
                        DRCom.SaveDRUploadLog(Convert.ToDecimal(m_DRIDs.Split(',')[i]), 1, reMsg,
                            ProgramVersion, VersionLibrary_ERP, VersionLibrary_BW, m_PersonID.ToString(), ip);
                    }
                    // Control changes must run on the UI thread. Reloading the grid shows the new
                    // status.
                    this.Invoke((MethodInvoker)delegate()
                    {
                        pnlStatus.Visible = false;
                        lblStatus2.Visible = false;
                        btnReport.Enabled = true;
                        getdata();
                    });
                    msg = GetMsg("msg_UploadSucess");
                    if (msg.ToLower() == "not found") msg = "上报成功！";
                    MessageBox.Show(msg);
                }
                else
                {
                    // When the reply contains '|', only the second part is logged. For example,
                    // "0|timeout" is logged as "timeout".
                    if (sResult.Split('|').Length > 1)
                    {
                        reMsg = sResult.Split('|')[1];
                    }
                    else
                    {
                        reMsg = sResult;
                    }
                    sTemp = "update dbo.COST_DailyReport_Value set istatus=6,cUploader='"
                        + m_PersonID + "',dUploadDate=getdate() where ID in(" + m_DRIDs + ")";
                    Common.Data.ExecuteNonQuery(sTemp);
                    for (int i = 0; i < m_DRIDs.Split(',').Length; i++)
                    {
                        DRCom.SaveDRUploadLog(Convert.ToDecimal(m_DRIDs.Split(',')[i]), 0, reMsg,
                            ProgramVersion, VersionLibrary_ERP, VersionLibrary_BW, m_PersonID.ToString(), ip);
                    }
                    this.Invoke((MethodInvoker)delegate()
                    {
                        pnlStatus.Visible = false;
                        lblStatus2.Visible = false;
                        btnReport.Enabled = true;
                        getdata();
                    });
                    msg = GetMsg("msg_UploadFailed");
                    if (msg.ToLower() == "not found") msg = "上报失败！";
                    MessageBox.Show(msg);
                    return;
                }
            }
            catch (Exception ex)
            {
                // If the status update or logging fails, the panel is hidden and the button
                // re-enabled, but the grid is not reloaded.
                MessageBox.Show(ex.ToString());
                this.Invoke((MethodInvoker)delegate()
                {
                    pnlStatus.Visible = false;
                    lblStatus2.Visible = false;
                    btnReport.Enabled = true;
                });
            }
        }

        private void dg1_DoubleClick(object sender, EventArgs e)
        {
            // Opens the upload-log dialog for the ID in the grid's current row.
            string ID=dg1.Rows[dg1.Row]["ID"].ToString();
            FrmDRUploadLog frm = new FrmDRUploadLog();
            frm.ID=ID;
            frm.ShowDialog();
         }

        /// <summary>
        /// Reapplies the grid's column names whenever the form's text is reset.
        /// </summary>
        public override void ResetText()
        {
            base.ResetText();
            ResetColumnNames(ref dg1);
        }

        #region 窗体设计器生成的代码

        /// <summary>
        /// Disposes designer components before the base form.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

		#region Windows 窗体设计器生成的代码
		/// <summary>
		/// 设计器支持所需的方法 - 不要使用代码编辑器修改
		/// 此方法的内容。
		/// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmDRUpload));
            this.panel1 = new System.Windows.Forms.Panel();
            this.btnReport = new System.Windows.Forms.Button();
            this.btnQuery = new System.Windows.Forms.Button();
            this.label2 = new System.Windows.Forms.Label();
            this.dateTimePicker2 = new System.Windows.Forms.DateTimePicker();
            this.dateTimePicker1 = new System.Windows.Forms.DateTimePicker();
            this.label1 = new System.Windows.Forms.Label();
            this.dg1 = new ZhiBanCommon.MyC1FlexGrid();
            this.pnlStatus = new System.Windows.Forms.Panel();
            this.lblStatus2 = new System.Windows.Forms.Label();
            this.lblStatus = new System.Windows.Forms.Label();
            this.picRunning = new System.Windows.Forms.PictureBox();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dg1)).BeginInit();
            this.pnlStatus.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picRunning)).BeginInit();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.btnReport);
            this.panel1.Controls.Add(this.btnQuery);
            this.panel1.Controls.Add(this.label2);
            this.panel1.Controls.Add(this.dateTimePicker2);
            this.panel1.Controls.Add(this.dateTimePicker1);
            this.panel1.Controls.Add(this.label1);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(853, 50);
            this.panel1.TabIndex = 1;
            // 
            // btnReport
            // 
            this.btnReport.Anchor = System.Windows.Forms.AnchorStyles.Bottom;
            this.btnReport.Location = new System.Drawing.Point(414, 14);
            this.btnReport.Name = "btnReport";
            this.btnReport.Size = new System.Drawing.Size(75, 23);
            this.btnReport.TabIndex = 18;
            this.btnReport.Text = "上  报";
            this.btnReport.UseVisualStyleBackColor = true;
            this.btnReport.Click += new System.EventHandler(this.btnReport_Click);
            // 
            // btnQuery
            // 
            this.btnQuery.Location = new System.Drawing.Point(324, 14);
            this.btnQuery.Name = "btnQuery";
            this.btnQuery.Size = new System.Drawing.Size(75, 23);
            this.btnQuery.TabIndex = 4;
            this.btnQuery.Text = "查  询";
            this.btnQuery.UseVisualStyleBackColor = true;
            this.btnQuery.Click += new System.EventHandler(this.btnQuery_Click);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(181, 21);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(11, 12);
            this.label2.TabIndex = 3;
            this.label2.Text = "~";
            // 
            // dateTimePicker2
            // 
            this.dateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dateTimePicker2.Location = new System.Drawing.Point(197, 14);
            this.dateTimePicker2.Name = "dateTimePicker2";
            this.dateTimePicker2.Size = new System.Drawing.Size(93, 21);
            this.dateTimePicker2.TabIndex = 2;
            // 
            // dateTimePicker1
            // 
            this.dateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dateTimePicker1.Location = new System.Drawing.Point(82, 14);
            this.dateTimePicker1.Name = "dateTimePicker1";
            this.dateTimePicker1.Size = new System.Drawing.Size(93, 21);
            this.dateTimePicker1.TabIndex = 1;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(22, 18);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(53, 12);
            this.label1.TabIndex = 0;
            this.label1.Text = "报表日期";
            // 
            // dg1
            // 
            this.dg1.AutoResize = true;
            this.dg1.ColumnInfo = resources.GetString("dg1.ColumnInfo");
            this.dg1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dg1.Location = new System.Drawing.Point(0, 50);
            this.dg1.Name = "dg1";
            this.dg1.Rows.Count = 1;
            this.dg1.Rows.DefaultSize = 18;
            this.dg1.Size = new System.Drawing.Size(853, 412);
            this.dg1.TabIndex = 23;
            this.dg1.DoubleClick += new System.EventHandler(this.dg1_DoubleClick);
            // 
            // pnlStatus
            // 
            this.pnlStatus.BackColor = System.Drawing.Color.Transparent;
            this.pnlStatus.Controls.Add(this.lblStatus2);
            this.pnlStatus.Controls.Add(this.lblStatus);
            this.pnlStatus.Controls.Add(this.picRunning);
            this.pnlStatus.Location = new System.Drawing.Point(326, 197);
            this.pnlStatus.Name = "pnlStatus";
            this.pnlStatus.Size = new System.Drawing.Size(200, 68);
            this.pnlStatus.TabIndex = 112;
            this.pnlStatus.Visible = false;
            // 
            // lblStatus2
            // 
            this.lblStatus2.BackColor = System.Drawing.Color.Transparent;
            this.lblStatus2.Location = new System.Drawing.Point(1, 31);
            this.lblStatus2.Name = "lblStatus2";
            this.lblStatus2.Size = new System.Drawing.Size(198, 34);
            this.lblStatus2.TabIndex = 112;
            this.lblStatus2.Text = "正在进行上报...";
            this.lblStatus2.TextAlign = System.Drawing.ContentAlignment.TopCenter;
            this.lblStatus2.Visible = false;
            // 
            // lblStatus
            // 
            this.lblStatus.BackColor = System.Drawing.Color.Transparent;
            this.lblStatus.Location = new System.Drawing.Point(1, 32);
            this.lblStatus.Name = "lblStatus";
            this.lblStatus.Size = new System.Drawing.Size(198, 34);
            this.lblStatus.TabIndex = 111;
            this.lblStatus.Text = "正在进行汇总...";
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
            // FrmDRUpload
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(853, 462);
            this.Controls.Add(this.pnlStatus);
            this.Controls.Add(this.dg1);
            this.Controls.Add(this.panel1);
            this.Name = "FrmDRUpload";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "日报上报";
            this.Load += new System.EventHandler(this.FrmDRUpload_Load);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dg1)).EndInit();
            this.pnlStatus.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.picRunning)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion

        #endregion
    }
}

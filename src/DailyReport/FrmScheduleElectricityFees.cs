/*
 * Loads, edits, checks, saves and exports one date's electricity fee rows held in the grid dg1,
 * where row 1 is the day's total and data rows start at row 2. Data reaches the grid either from a
 * stored procedure through getdata (type 0 from the collect paths, 1 in import mode, 2 in export
 * mode) or from an Excel workbook in btnImport_Click, and every load ends in SetStyle, which locks
 * derived columns and normalizes number formats. CheckData paints bad cells red and disables
 * saving while any remain, and dg1_AfterEdit recomputes a row and the totals after each edit.
 * btnSave_Click and CollectAndSaveData write one header record and one detail record per data row
 * in a single batch, with m_ScheduleID deciding between insert and replace. Callers set m_date and
 * m_operate before the form loads, and GetExportList and CollectAndSaveData drive the same form
 * from outside by date.
 */
using System;
using Excel = Microsoft.Office.Interop.Excel;
using System.Collections;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Globalization;
using System.Text;
using System.Windows.Forms;
using YCH.DataBase;

namespace DailyReport.DailyReport
{
    public class FrmScheduleElectricityFees : ZhiBanCommon.Form
    {


        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Button btnExport;
        private System.Windows.Forms.Button btnCollect;
        private System.Windows.Forms.DateTimePicker dateTimePicker1;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.Button btnExit;
        private System.Windows.Forms.Button btnSave;
        private System.Windows.Forms.Button btnImport;
        private System.Windows.Forms.Panel panel3;
        private System.Windows.Forms.Label lblMsg;
        /// <summary>
        /// dg1 is the only data surface: every load, edit, check, save and export reads or writes
        /// its rows through the Chinese column names used throughout this class.
        /// </summary>
        private ZhiBanCommon.MyC1FlexGrid dg1;
        private System.Windows.Forms.Button btnQuery;
        private System.Windows.Forms.CheckBox checkBox1;
        private System.Windows.Forms.Label label2;

        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Disposes the designer's component container before handing off to the base form.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows 窗体设计器生成的代码

        /// <summary>
        /// Builds the layout: a top panel with the date picker and action buttons, the grid filling
        /// the middle, and two bottom panels for the validation notice and the save and exit
        /// buttons. btnImport and btnExport share one position, as do btnCollect and btnQuery, and
        /// FrmScheduleElectricityFees_Load decides which of each pair is visible. label2 starts
        /// hidden, and its Text is used only as the message shown when imported headers do not
        /// match.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmScheduleElectricityFees));
            this.panel1 = new System.Windows.Forms.Panel();
            this.label2 = new System.Windows.Forms.Label();
            this.checkBox1 = new System.Windows.Forms.CheckBox();
            this.btnQuery = new System.Windows.Forms.Button();
            this.btnImport = new System.Windows.Forms.Button();
            this.btnExport = new System.Windows.Forms.Button();
            this.btnCollect = new System.Windows.Forms.Button();
            this.dateTimePicker1 = new System.Windows.Forms.DateTimePicker();
            this.label1 = new System.Windows.Forms.Label();
            this.panel2 = new System.Windows.Forms.Panel();
            this.btnExit = new System.Windows.Forms.Button();
            this.btnSave = new System.Windows.Forms.Button();
            this.panel3 = new System.Windows.Forms.Panel();
            this.lblMsg = new System.Windows.Forms.Label();
            this.dg1 = new ZhiBanCommon.MyC1FlexGrid();
            this.panel1.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dg1)).BeginInit();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.label2);
            this.panel1.Controls.Add(this.checkBox1);
            this.panel1.Controls.Add(this.btnQuery);
            this.panel1.Controls.Add(this.btnImport);
            this.panel1.Controls.Add(this.btnExport);
            this.panel1.Controls.Add(this.btnCollect);
            this.panel1.Controls.Add(this.dateTimePicker1);
            this.panel1.Controls.Add(this.label1);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(878, 67);
            this.panel1.TabIndex = 2;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(283, 12);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(575, 12);
            this.label2.TabIndex = 10;
            this.label2.Text = "当前列标题格式不正确，正确列标题为：部门、度数、面积、单位度数、电费、基本/电损、合计电费、备注";
            this.label2.Visible = false;
            // 
            // checkBox1
            // 
            this.checkBox1.AutoSize = true;
            this.checkBox1.Location = new System.Drawing.Point(219, 11);
            this.checkBox1.Name = "checkBox1";
            this.checkBox1.Size = new System.Drawing.Size(60, 16);
            this.checkBox1.TabIndex = 9;
            this.checkBox1.Text = "人民币";
            this.checkBox1.UseVisualStyleBackColor = true;
            this.checkBox1.Visible = false;
            this.checkBox1.CheckedChanged += new System.EventHandler(this.checkBox1_CheckedChanged);
            // 
            // btnQuery
            // 
            this.btnQuery.Location = new System.Drawing.Point(218, 32);
            this.btnQuery.Name = "btnQuery";
            this.btnQuery.Size = new System.Drawing.Size(140, 23);
            this.btnQuery.TabIndex = 8;
            this.btnQuery.Text = "查  询";
            this.btnQuery.UseVisualStyleBackColor = true;
            this.btnQuery.Visible = false;
            this.btnQuery.Click += new System.EventHandler(this.btnQuery_Click);
            // 
            // btnImport
            // 
            this.btnImport.Location = new System.Drawing.Point(404, 32);
            this.btnImport.Name = "btnImport";
            this.btnImport.Size = new System.Drawing.Size(141, 23);
            this.btnImport.TabIndex = 6;
            this.btnImport.Text = "导  入";
            this.btnImport.UseVisualStyleBackColor = true;
            this.btnImport.Click += new System.EventHandler(this.btnImport_Click);
            // 
            // btnExport
            // 
            this.btnExport.Location = new System.Drawing.Point(404, 32);
            this.btnExport.Name = "btnExport";
            this.btnExport.Size = new System.Drawing.Size(141, 23);
            this.btnExport.TabIndex = 5;
            this.btnExport.Text = "导  出";
            this.btnExport.UseVisualStyleBackColor = true;
            this.btnExport.Click += new System.EventHandler(this.btnExport_Click);
            // 
            // btnCollect
            // 
            this.btnCollect.Location = new System.Drawing.Point(217, 32);
            this.btnCollect.Name = "btnCollect";
            this.btnCollect.Size = new System.Drawing.Size(141, 23);
            this.btnCollect.TabIndex = 4;
            this.btnCollect.Text = "汇  总";
            this.btnCollect.UseVisualStyleBackColor = true;
            this.btnCollect.Click += new System.EventHandler(this.btnCollect_Click);
            // 
            // dateTimePicker1
            // 
            this.dateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            this.dateTimePicker1.Location = new System.Drawing.Point(29, 34);
            this.dateTimePicker1.Name = "dateTimePicker1";
            this.dateTimePicker1.Size = new System.Drawing.Size(93, 21);
            this.dateTimePicker1.TabIndex = 1;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(27, 14);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(41, 12);
            this.label1.TabIndex = 0;
            this.label1.Text = "日  期";
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.btnExit);
            this.panel2.Controls.Add(this.btnSave);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel2.Location = new System.Drawing.Point(0, 550);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(878, 42);
            this.panel2.TabIndex = 3;
            // 
            // btnExit
            // 
            this.btnExit.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnExit.Location = new System.Drawing.Point(658, 9);
            this.btnExit.Name = "btnExit";
            this.btnExit.Size = new System.Drawing.Size(141, 23);
            this.btnExit.TabIndex = 1;
            this.btnExit.Text = "退 出";
            this.btnExit.UseVisualStyleBackColor = true;
            this.btnExit.Click += new System.EventHandler(this.btnExit_Click);
            // 
            // btnSave
            // 
            this.btnSave.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnSave.Location = new System.Drawing.Point(495, 9);
            this.btnSave.Name = "btnSave";
            this.btnSave.Size = new System.Drawing.Size(141, 23);
            this.btnSave.TabIndex = 0;
            this.btnSave.Text = "保 存";
            this.btnSave.UseVisualStyleBackColor = true;
            this.btnSave.Click += new System.EventHandler(this.btnSave_Click);
            // 
            // panel3
            // 
            this.panel3.Controls.Add(this.lblMsg);
            this.panel3.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel3.Location = new System.Drawing.Point(0, 517);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(878, 33);
            this.panel3.TabIndex = 4;
            this.panel3.Tag = "9999";
            // 
            // lblMsg
            // 
            this.lblMsg.AutoSize = true;
            this.lblMsg.Location = new System.Drawing.Point(15, 11);
            this.lblMsg.Name = "lblMsg";
            this.lblMsg.Size = new System.Drawing.Size(605, 12);
            this.lblMsg.TabIndex = 0;
            this.lblMsg.Text = "非法数据显示为红色；部门不能为空，必须为程序中已设置的合法名称；除部门、备注外必须为合法的数字类型；";
            // 
            // dg1
            // 
            this.dg1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None;
            this.dg1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            this.dg1.AutoResize = true;
            this.dg1.ColumnInfo = resources.GetString("dg1.ColumnInfo");
            this.dg1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dg1.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.dg1.Location = new System.Drawing.Point(0, 67);
            this.dg1.Name = "dg1";
            this.dg1.Rows.Count = 1;
            this.dg1.Rows.DefaultSize = 20;
            this.dg1.Size = new System.Drawing.Size(878, 450);
            this.dg1.StyleInfo = resources.GetString("dg1.StyleInfo");
            this.dg1.TabIndex = 24;
            this.dg1.AfterEdit += new C1.Win.C1FlexGrid.RowColEventHandler(this.dg1_AfterEdit);
            // 
            // FrmScheduleElectricityFees
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(878, 592);
            this.Controls.Add(this.dg1);
            this.Controls.Add(this.panel3);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.panel1);
            this.Name = "FrmScheduleElectricityFees";
            this.Text = "电费附表";
            this.Load += new System.EventHandler(this.FrmScheduleElectricityFees_Load);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            this.panel3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dg1)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        /// <summary>
        /// Header record ID for the current date; 0 means none is known yet, which makes saving
        /// insert a new header instead of updating the existing one and replacing its details.
        /// </summary>
        private int m_ScheduleID = 0;
        /// <summary>
        /// Price per unit read at load time; dg1_AfterEdit multiplies it by 度数 to fill 电费.
        /// </summary>
        private decimal m_DianJia = 0;
        /// <summary>
        /// Report date set by the caller before the form loads; Load copies it into the locked
        /// picker, and export uses it in the default file name.
        /// </summary>
        public DateTime m_date; //时间
        /// <summary>
        /// Set by the caller before loading; Load handles only 1 and 2, and btnQuery_Click and
        /// checkBox1_CheckedChanged pass it straight on to getdata.
        /// </summary>
        public int m_operate;  //操作类型 1 导入 2 导出
        YCH.DataBase.Tools tools = new Tools();
        /// <summary>
        /// Exchange rate for the date, read in export mode; 0 locks the currency checkbox, and
        /// getdata sends it to the procedure only while the checkbox is ticked.
        /// </summary>
        public decimal m_rate = 0;
        public FrmScheduleElectricityFees()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Prepares the form for the mode in m_operate; any value other than 1 or 2 leaves the
        /// import layout with no data loaded.
        /// </summary>
        private void FrmScheduleElectricityFees_Load(object sender, EventArgs e)
        {
            dateTimePicker1.Value = m_date;
            dateTimePicker1.Enabled = false;
            btnImport.Visible = true;
            btnExport.Visible = false;
            lblMsg.ForeColor = Color.Red;
            // isnull turns a stored null price into 0, which later makes every recomputed 电费 zero.
            m_DianJia = Common.ParseToDecimal(Common.Data.GetOneResult("select isnull(iValue,0) from COST_BaseItem_Value where iSource=2 and cCode='P001'"));
            string sSql;
            if (m_operate == 1) //导入
            {
                // Only a header with iType 2 and istatus 1 for this date is looked up here; the
                // parsed ID then steers btnSave_Click between replacing that header's details and
                // inserting a new header.
                sSql = "select ID from dbo.COST_Schedule where iType = 2 and istatus =1 and DailyDate = '" + m_date + "'";
                m_ScheduleID = Common.ParseToInt32(Common.Data.GetOneResult(sSql));
                getdata(1);
            }
            else if (m_operate == 2)
            {
                checkBox1.Visible = true;
                sSql = "select iExchangeRate from COST_DailyReport_Value where iType=0 and DailyDate='" + m_date + "'";
                // A zero rate leaves the currency checkbox unticked and locked, so getdata never
                // appends @p_Rate for that date.
                m_rate = Convert.ToDecimal(Tools.GetNum(Common.Data.GetOneResult(sSql)));
                if (m_rate == 0)
                {
                    checkBox1.Checked = false;
                    checkBox1.Enabled = false;
                }
                getdata(2);
                // Export mode is read-only: editing is off, query and export replace collect and
                // import, and the bottom panels collapse while the form shrinks by their former
                // heights, so the grid keeps its height.
                dg1.AllowEditing = false;
                btnCollect.Visible = false;
                btnQuery.Visible = true;
                btnExport.Visible = true;
                btnImport.Visible = false;
                this.Height = this.Height - panel2.Height - panel3.Height;
                panel2.Height = 0;
                panel3.Height = 0;
            }
        }

        //保存汇总值
        public void CollectAndSaveData(string sCollectDate)
        {
            // Collects the data for the given date through getdata(0) and stores it with the same
            // statements as btnSave_Click, but shows no messages; every exception is caught and
            // discarded, so the caller gets neither a return value nor an exception back.
            try
            {
                // The picker drives both getdata and the SQL text here, so setting it first fixes
                // the date for the whole collect.
                dateTimePicker1.Value = Convert.ToDateTime(sCollectDate);
                getdata(0);
                string sSql = "";
                // The date goes into the SQL as the picker value's default ToString text, the same
                // form the header insert uses, so lookup and insert agree on it.
                sSql = "select ID from dbo.COST_Schedule where iType = 2 and istatus =1 and DailyDate = '" + dateTimePicker1.Value.ToString() + "'";
                m_ScheduleID = Common.ParseToInt32(Common.Data.GetOneResult(sSql));
                ArrayList arrList = new ArrayList();
                string sMsg, BMBH;
                decimal Degrees, Output, ElectricityFees, PowerLoss;
                string Memo;
                int person = 0;
                if (m_ScheduleID == 0)
                {
                    // A type 2 header for this date that the status-filtered lookup did not find
                    // still blocks a second insert; this path returns without saving anything.
                    sSql = "select 1 from dbzhiban.dbo.COST_Schedule where DailyDate='" + dateTimePicker1.Value.ToString() + "' and iType=2";
                    sSql = Common.Data.GetOneResult(sSql);
                    if (sSql == "1")
                    {
                        sMsg = GetMsg("msg_FrmScheduleElectricityFees_Exist", dateTimePicker1.Value.ToString("yyyy-MM-dd"));
                        if (sMsg.ToLower() == "not found") sMsg = dateTimePicker1.Value.ToString("yyyy-MM-dd") + "电费附表已存在，不能再次保存";
                        return;
                    }
                }
                BMBH = "";
                Degrees = 0;
                Output = 0;
                ElectricityFees = 0;
                PowerLoss = 0;
                Memo = "";
                person = 0;
                // Maps the current user's code to a person ID, recorded as both creator and
                // modifier.
                sSql = "select sysPerID from dbo.sb_person2_0 where cFeature1='" + Common.CurrentPersonCode + "' and cFeature90<>1";
                person = Common.ParseToInt32(Common.Data.GetOneResult(sSql));
                // With no header, a new one is inserted first and its details reference it through
                // IDENT_CURRENT, the latest identity value of that table. With a header, the batch
                // updates its modifier and deletes all its existing details, so the inserts that
                // follow replace them in full.
                if (m_ScheduleID == 0)
                {
                    sSql = "insert into dbo.COST_Schedule(iType,DailyDate,istatus,cCreater,dCreateDate,cModifier,dModifyDate)";
                    sSql = sSql + "values(2,'" + dateTimePicker1.Value.ToString() + "',1,'" + person + "',getdate(),'" + person + "',getdate())";
                    arrList.Add(sSql);
                }
                else
                {
                    sSql = "update dbo.COST_Schedule set cModifier='" + person + "',dModifyDate=getdate() where ID=" + m_ScheduleID;
                    arrList.Add(sSql);
                    sSql = "delete from dbo.COST_Schedule_ElectricityFees where SDID =" + m_ScheduleID;
                    arrList.Add(sSql);
                }
                // Rows start at 2 because row 0 is the column header and row 1 the totals row,
                // which is derived and not stored.
                for (int i = 2; i < dg1.Rows.Count; i++)
                {
                    BMBH = dg1.Rows[i]["部门编号"].ToString();
                    Degrees = Common.ParseStringToDecimal(dg1.Rows[i]["度数"].ToString());
                    Output = Common.ParseStringToDecimal(dg1.Rows[i]["面积"].ToString());
                    ElectricityFees = Common.ParseStringToDecimal(dg1.Rows[i]["电费"].ToString());
                    PowerLoss = Common.ParseStringToDecimal(dg1.Rows[i]["基本/电损"].ToString());
                    Memo = Common.ParseToString(dg1.Rows[i]["备注"].ToString());
                    // Doubling single quotes keeps a memo such as 5'A from ending the SQL string
                    // literal early.
                    if (Memo != null) Memo = Memo.Replace("'", "''");
                    if (m_ScheduleID == 0)
                    {
                        sSql = "insert into dbo.COST_Schedule_ElectricityFees(SDID,cDeptCode,iDegrees,iOutput,iElectricityFees,iPowerLoss,cMemo)";
                        // Invariant culture keeps the decimal point a dot, so 1234.5 is written as
                        // 1234.5 even where the current culture would print 1234,5 and shift the
                        // comma-separated values.
                        sSql = sSql + "values(IDENT_CURRENT('dbzhiban.dbo.COST_Schedule'),'" + BMBH + "'," + Degrees.ToString(CultureInfo.InvariantCulture) + "," + Output.ToString(CultureInfo.InvariantCulture) + "," + ElectricityFees.ToString(CultureInfo.InvariantCulture) + "," + PowerLoss.ToString(CultureInfo.InvariantCulture) + ",'" + Memo + "')";
                    }
                    else
                    {
                        sSql = "insert into dbo.COST_Schedule_ElectricityFees(SDID,cDeptCode,iDegrees,iOutput,iElectricityFees,iPowerLoss,cMemo)";
                        sSql = sSql + "values(" + m_ScheduleID + ",'" + BMBH + "'," + Degrees.ToString(CultureInfo.InvariantCulture) + "," + Output.ToString(CultureInfo.InvariantCulture) + "," + ElectricityFees.ToString(CultureInfo.InvariantCulture) + "," + PowerLoss.ToString(CultureInfo.InvariantCulture) + ",'" + Memo + "')";
                    }
                    arrList.Add(sSql);
                }
                if (arrList.Count > 0)
                {
                    sMsg = "";
                    // All statements run through one ExecuteNonQueryMulti call; on success a new
                    // header's ID is read back, so a later save updates instead of inserting
                    // again.
                    if (Common.Data.ExecuteNonQueryMulti(arrList))
                    {
                        if (m_ScheduleID == 0)
                        {
                            m_ScheduleID = Common.ParseToInt32(Common.Data.GetOneResult("select IDENT_CURRENT('dbzhiban.dbo.COST_Schedule')"));
                        }
                    }
                }
            }
            catch (Exception)
            {
            }

        }

        /// <summary>
        /// Reloads the grid for the picker date with procedure type 0, replacing anything typed
        /// into it.
        /// </summary>
        private void btnCollect_Click(object sender, EventArgs e)
        {
            getdata(0);
        }



        /// <summary>
        /// Reloads the grid with the type held in m_operate, using the current checkbox state.
        /// </summary>
        private void btnQuery_Click(object sender, EventArgs e)
        {
            getdata(m_operate);
        }


        private void getdata(int iType)
        {
            string sql = "dbo.HD_sp_DailyReport_GetScheduleElectricityFees @p_theDate='" + dateTimePicker1.Value.ToString("yyyy-MM-dd") + "',@p_iType=" + iType + ",@p_Language='" + Common.CurrentLanguage + "'";
            if (iType == 2 && checkBox1.Checked)
            {
                sql = sql + ",@p_Rate=" + m_rate;
            }
            DataTable dt = Common.Data.GetDataTable(sql);
            dg1.DataSource = dt;
            this.ResetColumnNames(ref dg1);
            // Save is re-enabled on every load, so a failed CheckData from earlier data no longer
            // blocks saving.
            btnSave.Enabled = true;
            SetStyle();
        }


        /// <summary>
        /// Applies column visibility, editability, number editors and row styles to whatever
        /// getdata or import bound, then rounds numeric cells and resizes columns.
        /// </summary>
        private void SetStyle()
        {
            // The code and hide-flag columns stay in the data for saving and checking but are
            // hidden; 部门 and the derived 单位度数, 电费 and 合计电费 are read-only, filled by the source or
            // by dg1_AfterEdit.
            dg1.Cols["部门编号"].Visible = false;
            dg1.Cols["是否隐藏"].Visible = false;
            dg1.Cols["部门"].AllowEditing = false;
            dg1.Cols["单位度数"].AllowEditing = false;
            dg1.Cols["电费"].AllowEditing = false;
            dg1.Cols["合计电费"].AllowEditing = false;
            Common.SetSerial(dg1);
            // Returns early only when the grid has no rows at all; otherwise styling continues
            // even if no data rows exist.
            if (dg1.Rows.Count == 0) return;

            //设置只能录入数字的单元格的样式 
            C1.Win.C1FlexGrid.CellStyle stylerow1 = dg1.Styles.Add("style1");
            // 面积 cells accept non-negative numbers with two decimals.
            YCH.Windows.Forms.TextBox styleedit1 = new YCH.Windows.Forms.TextBox();
            styleedit1.DecimalDigits = "2";//小数后2位
            styleedit1.NumericType = YCH.Windows.Forms.TextBox.NumericTypes.Real;
            styleedit1.OnlyNumber = true;
            styleedit1.LessThanZero = false;//不能小于0
            stylerow1.Editor = styleedit1;
            dg1.Cols["面积"].Style = stylerow1;

            C1.Win.C1FlexGrid.CellStyle stylerow10 = dg1.Styles.Add("style10");
            // 基本/电损 cells accept non-negative numbers with ten decimals.
            YCH.Windows.Forms.TextBox styleedit10 = new YCH.Windows.Forms.TextBox();
            styleedit10.DecimalDigits = "10";//小数后N位 
            styleedit10.NumericType = YCH.Windows.Forms.TextBox.NumericTypes.Real;
            styleedit10.OnlyNumber = true;
            styleedit10.LessThanZero = false;//不能小于0
            stylerow10.Editor = styleedit10;
            dg1.Cols["基本/电损"].Style = stylerow10;

            C1.Win.C1FlexGrid.CellStyle stylerow11 = dg1.Styles.Add("style11");
            // 度数 cells accept ten decimals and, unlike the other two editors, negative values.
            YCH.Windows.Forms.TextBox styleedit11 = new YCH.Windows.Forms.TextBox();
            styleedit11.DecimalDigits = "10";//小数后N位
            styleedit11.NumericType = YCH.Windows.Forms.TextBox.NumericTypes.Real;
            styleedit11.OnlyNumber = true;
            styleedit11.LessThanZero = true;//可以小于0
            stylerow11.Editor = styleedit11;
            dg1.Cols["度数"].Style = stylerow11;

            //数值列设置为右对齐方式
            dg1.Cols["度数"].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;
            dg1.Cols["面积"].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;
            dg1.Cols["单位度数"].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;
            dg1.Cols["电费"].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;
            dg1.Cols["基本/电损"].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;
            dg1.Cols["合计电费"].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;

            //设置汇总行格式
            C1.Win.C1FlexGrid.CellStyle st1 = dg1.Styles.Add("style2");
            st1.Font = new Font("宋体", 9, FontStyle.Bold);
            st1.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter;

            C1.Win.C1FlexGrid.CellStyle styleRow = dg1.Styles.Add("style3");
            styleRow.BackColor = Color.LightGray;
            styleRow.Font = new Font("宋体", 9, FontStyle.Bold);

            C1.Win.C1FlexGrid.CellStyle styleRow2 = dg1.Styles.Add("style4");
            styleRow2.BackColor = Color.LightGray;
            styleRow2.Font = new Font("宋体", 9, FontStyle.Bold);
            styleRow2.TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter;


            // Header row 0, columns 1 to 8, is made bold and centred; column 0 is left out.
            C1.Win.C1FlexGrid.CellRange rg = dg1.GetCellRange(0, 1, 0, 8);
            rg.Style = st1;


            // Rows whose 是否隐藏 is "0", and the row with code "1", become read-only, and those among
            // them with codes outside 1 to 4 are also greyed. Rows with codes 1 to 4 get the light
            // grey bold summary style across all columns from 1, with column 1 centred.
            for (int i = 1; i < dg1.Rows.Count; i++)
            {
                if (dg1.Rows[i]["是否隐藏"].ToString() == "0" || dg1.Rows[i]["部门编号"].ToString() == "1")
                {
                    dg1.Rows[i].AllowEditing = false;
                    if (dg1.Rows[i]["部门编号"].ToString() != "1" && dg1.Rows[i]["部门编号"].ToString() != "2" && dg1.Rows[i]["部门编号"].ToString() != "3" && dg1.Rows[i]["部门编号"].ToString() != "4")
                    {
                        C1.Win.C1FlexGrid.CellStyle styleRowGray = dg1.Styles.Add("styleGray");
                        styleRowGray.ForeColor = Color.Gray;
                        dg1.Rows[i].Style = styleRowGray;
                    }

                }

                //合计栏必须设置
                if (dg1.Rows[i]["部门编号"].ToString() == "1" || dg1.Rows[i]["部门编号"].ToString() == "2" || dg1.Rows[i]["部门编号"].ToString() == "3" || dg1.Rows[i]["部门编号"].ToString() == "4")
                {
                    rg = dg1.GetCellRange(i, 1, i, dg1.Cols.Count - 1);
                    rg.Style = styleRow;
                    rg = dg1.GetCellRange(i, 1);
                    rg.Style = styleRow2;
                }
                // Columns 2 to 7 hold 度数, 面积, 单位度数, 电费, 基本/电损 and 合计电费 in the order CheckData
                // paints them; 2 and 5 to 7 are shown with ten decimals and 3 and 4 with two,
                // matching the editors. Non-numeric text is left as it is, so CheckData can still
                // flag it.
                for (int j = 2; j < 8; j++)
                {
                    int iNum = 2;
                    if (j == 2 || j == 5 || j == 6 || j == 7)
                    {
                        iNum = 10;
                    }

                    if (Common.IsNumeric(dg1.Rows[i][j].ToString()))
                    {
                        dg1.Rows[i][j] = Common.ParseDecimalToString(Common.ParseToDecimal(dg1.Rows[i][j]), iNum);
                    }

                }

            }
            SetColWidth();
        }

        /// <summary>
        /// Runs after each cell edit on the cursor cell given by dg1.Row and dg1.Col. A 备注 edit
        /// only resizes columns; any other edit normalizes the value, recomputes that row's derived
        /// cells and rebuilds the totals in row 1.
        /// </summary>
        private void dg1_AfterEdit(object sender, C1.Win.C1FlexGrid.RowColEventArgs e)
        {
            int row = dg1.Row;
            int Col = dg1.Col;
            if (dg1.Cols[Col].Name == "备注")
            {
                SetColWidth();
            }
            else
            {
                // Text that ParseStringToDecimal turns into 0 is replaced by a plain 0 before
                // reformatting.
                if (Common.ParseStringToDecimal(dg1.Rows[row][Col].ToString()) == 0)
                {
                    dg1.Rows[row][Col] = 0;
                }
                decimal tempDecimal = 0;
                int iNum = 2;
                if (Col == 2 || Col == 5 || Col == 6 || Col == 7)
                {
                    iNum = 10;
                }
                tempDecimal = 0;
                tempDecimal = Common.ParseStringToDecimal(dg1.Rows[row][Col].ToString());
                dg1.Rows[row][Col] = Common.ParseDecimalToString(tempDecimal, iNum);

                // These are read after reformatting but before any recomputation, so for a 度数 edit
                // ElectricityFees still holds the old fee until it is reassigned.
                decimal Degrees = Common.ParseStringToDecimal(dg1.Rows[row]["度数"].ToString());
                decimal Output = Common.ParseStringToDecimal(dg1.Rows[row]["面积"].ToString());
                decimal ElectricityFees = Common.ParseStringToDecimal(dg1.Rows[row]["电费"].ToString());
                decimal PowerLoss = Common.ParseStringToDecimal(dg1.Rows[row]["基本/电损"].ToString());

                if (dg1.Cols[Col].Name == "度数" || dg1.Cols[Col].Name == "面积")
                {
                    // A zero 面积 yields 单位度数 0 instead of dividing by zero; otherwise 1250 over 500
                    // gives 2.50.
                    if (Common.ParseStringToDecimal(dg1.Rows[row]["面积"].ToString()) == 0)//面积为0
                    {
                        dg1.Rows[row]["单位度数"] = 0;
                    }
                    else
                    {
                        dg1.Rows[row]["单位度数"] = Common.ParseDecimalToString(Math.Round(Degrees / Output, 2), 2);
                    }
                    // Only a 度数 edit reprices: with a unit price of 0.8, 度数 1250 gives 电费 1000,
                    // and with 基本/电损 50 the 合计电费 becomes 1050. A 面积 edit leaves both fees
                    // untouched.
                    if (dg1.Cols[Col].Name == "度数")
                    {
                        ElectricityFees = Math.Round(m_DianJia * Degrees, 10);
                        dg1.Rows[row]["电费"] = Common.ParseDecimalToString(ElectricityFees, 10);
                        dg1.Rows[row]["合计电费"] = Common.ParseDecimalToString(Math.Round(ElectricityFees + PowerLoss, 10), 10);
                    }
                }
                // A 基本/电损 edit only rebuilds 合计电费 from the current 电费 plus the new value.
                if (dg1.Cols[Col].Name == "基本/电损")
                {
                    dg1.Rows[row]["合计电费"] = Common.ParseDecimalToString(Math.Round(ElectricityFees + PowerLoss, 10), 10);
                }
                // Totals are recomputed over every data row rather than adjusted by the edited
                // amount, and 单位度数 and 备注 are not totalled. The loop reuses row, so the edited row
                // index is gone after it.
                decimal TotalDegrees = 0, TotalOutput = 0, TotaElectricityFees = 0, TotalPowerLoss = 0, TolTalElectricityFees = 0;

                for (row = 2; row < dg1.Rows.Count; row++)
                {
                    TotalDegrees = TotalDegrees + Common.ParseStringToDecimal(dg1.Rows[row]["度数"].ToString());
                    TotalOutput = TotalOutput + Common.ParseStringToDecimal(dg1.Rows[row]["面积"].ToString());
                    TotaElectricityFees = TotaElectricityFees + Common.ParseStringToDecimal(dg1.Rows[row]["电费"].ToString());
                    TotalPowerLoss = TotalPowerLoss + Common.ParseStringToDecimal(dg1.Rows[row]["基本/电损"].ToString());
                    TolTalElectricityFees = TolTalElectricityFees + Common.ParseStringToDecimal(dg1.Rows[row]["合计电费"].ToString());
                }
                dg1.Rows[1]["度数"] = Common.ParseDecimalToString(TotalDegrees, 10);
                dg1.Rows[1]["面积"] = Common.ParseDecimalToString(TotalOutput, 10);
                dg1.Rows[1]["电费"] = Common.ParseDecimalToString(TotaElectricityFees, 10);
                dg1.Rows[1]["基本/电损"] = Common.ParseDecimalToString(TotalPowerLoss, 10);
                dg1.Rows[1]["合计电费"] = Common.ParseDecimalToString(TolTalElectricityFees, 10);
                SetColWidth();
                // Save is disabled only after a failed check, so re-checking here lets fixing the
                // last red cell re-enable saving. The null argument skips the department-name
                // test, which needs the import's department table.
                if (!btnSave.Enabled)
                {
                    CheckData(null);
                }
            }
        }

        /// <summary>
		/// 调整列宽
		/// </summary>
		private void SetColWidth()
		{
			// Fits columns to content, then widens any column from index 1 onward that is narrower
			// than 100 to exactly 100; column 0 keeps its fitted width.
			dg1.AutoSizeCols();
			for (int i=1;i<dg1.Cols.Count;i++)
			{
				if (dg1.Cols[i].Width < 100)
				{
					dg1.Cols[i].Width = 100;
				}				
			}
		}
        //保存数据
        private void btnSave_Click(object sender, EventArgs e)
        {
            // Saves the grid for the picker date as one batch. The button stays disabled while
            // statements are built and run, so a second click is not taken during the save, and it
            // is re-enabled on each path out.
            try
            {
                btnSave.Enabled = false;
                string sSql = "";
                ArrayList arrList = new ArrayList();
                string sMsg, BMBH;
                decimal Degrees, Output, ElectricityFees, PowerLoss;
                string Memo;
                int person = 0;
                if (m_ScheduleID == 0)
                {
                    // Before inserting, a type 2 header for this date in any status counts as
                    // existing; the user is told and nothing is written.
                    sSql = "select 1 from dbzhiban.dbo.COST_Schedule where DailyDate='" + dateTimePicker1.Value.ToString() + "' and iType=2";
                    sSql = Common.Data.GetOneResult(sSql);
                    if (sSql == "1")
                    {
                        // GetMsg results are compared with "not found" to fall back to the
                        // built-in Chinese text when no translation is returned.
                        sMsg = GetMsg("msg_FrmScheduleElectricityFees_Exist", dateTimePicker1.Value.ToString("yyyy-MM-dd"));
                        if (sMsg.ToLower() == "not found") sMsg = dateTimePicker1.Value.ToString("yyyy-MM-dd") + "电费附表已存在，不能再次保存";
                        MessageBox.Show(sMsg);
                        btnSave.Enabled = true;
                        return;
                    }
                }
                BMBH = "";
                Degrees = 0;
                Output = 0;
                ElectricityFees = 0;
                PowerLoss = 0;
                Memo = "";
                person = 0;
                sSql = "select sysPerID from dbo.sb_person2_0 where cFeature1='" + Common.CurrentPersonCode + "' and cFeature90<>1";
                person = Common.ParseToInt32(Common.Data.GetOneResult(sSql));
                if (m_ScheduleID == 0)
                {
                    sSql = "insert into dbo.COST_Schedule(iType,DailyDate,istatus,cCreater,dCreateDate,cModifier,dModifyDate)";
                    sSql = sSql + "values(2,'" + dateTimePicker1.Value.ToString() + "',1,'" + person + "',getdate(),'" + person + "',getdate())";
                    arrList.Add(sSql);
                }
                else
                {
                    sSql = "update dbo.COST_Schedule set cModifier='" + person + "',dModifyDate=getdate() where ID=" + m_ScheduleID;
                    arrList.Add(sSql);
                    sSql = "delete from dbo.COST_Schedule_ElectricityFees where SDID =" + m_ScheduleID;
                    arrList.Add(sSql);
                }
                for (int i = 2; i < dg1.Rows.Count; i++)
                {
                    BMBH = dg1.Rows[i]["部门编号"].ToString();
                    Degrees = Common.ParseStringToDecimal(dg1.Rows[i]["度数"].ToString());
                    Output = Common.ParseStringToDecimal(dg1.Rows[i]["面积"].ToString());
                    ElectricityFees = Common.ParseStringToDecimal(dg1.Rows[i]["电费"].ToString());
                    PowerLoss = Common.ParseStringToDecimal(dg1.Rows[i]["基本/电损"].ToString());
                    Memo = Common.ParseToString(dg1.Rows[i]["备注"].ToString());
                    if (Memo != null) Memo = Memo.Replace("'", "''");
                    if (m_ScheduleID == 0)
                    {
                        sSql = "insert into dbo.COST_Schedule_ElectricityFees(SDID,cDeptCode,iDegrees,iOutput,iElectricityFees,iPowerLoss,cMemo)";
                        sSql = sSql + "values(IDENT_CURRENT('dbzhiban.dbo.COST_Schedule'),'" + BMBH + "'," + Degrees.ToString(CultureInfo.InvariantCulture) + "," + Output.ToString(CultureInfo.InvariantCulture) + "," + ElectricityFees.ToString(CultureInfo.InvariantCulture) + "," + PowerLoss.ToString(CultureInfo.InvariantCulture) + ",'" + Memo + "')";
                    }
                    else
                    {
                        sSql = "insert into dbo.COST_Schedule_ElectricityFees(SDID,cDeptCode,iDegrees,iOutput,iElectricityFees,iPowerLoss,cMemo)";
                        sSql = sSql + "values(" + m_ScheduleID + ",'" + BMBH + "'," + Degrees.ToString(CultureInfo.InvariantCulture) + "," + Output.ToString(CultureInfo.InvariantCulture) + "," + ElectricityFees.ToString(CultureInfo.InvariantCulture) + "," + PowerLoss.ToString(CultureInfo.InvariantCulture) + ",'" + Memo + "')";
                    }
                    arrList.Add(sSql);
                }
                if (arrList.Count > 0)
                {
                    sMsg = "";
                    // On success the header ID is read back by date and status, not by identity,
                    // and getdata(1) refreshes the grid, so the user sees the stored values and
                    // the next save replaces them.
                    if (Common.Data.ExecuteNonQueryMulti(arrList))
                    {
                        sMsg = GetMsg("msg_save_success");
                        if (sMsg.ToLower() == "not found") sMsg = "保存成功！";
                        MessageBox.Show(sMsg);
                        btnSave.Enabled = true;
                        if (m_ScheduleID == 0)
                        {
                            m_ScheduleID = Common.ParseToInt32(Common.Data.GetOneResult("select ID from dbo.COST_Schedule where iType = 2 and istatus =1 and DailyDate = '" + dateTimePicker1.Value.ToString() + "'"));
                        }
                        getdata(1);
                    }
                    else
                    {
                        sMsg = GetMsg("msg_save_failure");
                        if (sMsg.ToLower() == "not found") sMsg = "保存失败！";
                        MessageBox.Show(sMsg);
                        btnSave.Enabled = true;
                    }
                }
            }
            catch (Exception sx)
            {
                // The full exception text is shown, and the button becomes usable again.
                MessageBox.Show(sx.ToString());
                btnSave.Enabled = true;
            }
        }


        //按钮功能，导入excel中的数据到当前dataGridView中
        private void btnImport_Click(object sender, EventArgs e)
        {
            // Reads the first worksheet of a chosen workbook into a fresh table of string columns
            // and binds it, after which CheckData marks every cell that fails validation. The
            // button is disabled during the read and re-enabled on each way out.
            btnImport.Enabled = false;

            Excel.ApplicationClass excelApp = null; //excel应用程序
            Excel.Workbook workBook = null; //excel工作簿
            Excel.Worksheet trueSheet = null; //excel工作表
            System.Data.DataTable dt = new DataTable();
            System.Data.DataTable dtBuMen = new DataTable();

            string sBM = "";
            string sDegrees = "0";
            string sOutput = "0";
            string sDanWei = "0";
            string sElectricityFees = "0";
            string sPowerLoss = "0";
            string sTolTal = "0";
            string sMemo = "";
            string sBianHao = "";
            string sHide = "";
            try
            {
                OpenFileDialog dlg = new OpenFileDialog();
                dlg.Title = "导入电费附表";
                dlg.Filter = "Excel文件(*.xlsx)|*.xlsx|Excel文件(*.xls)|*.xls";
                if (dlg.ShowDialog() != DialogResult.OK)
                {
                    btnImport.Enabled = true;
                    return;
                }
                // Excel is started only after the dialog returns OK.
                excelApp = new Excel.ApplicationClass();
                string strName = dlg.FileName;
                if (strName == null || strName == "")
                {
                    btnImport.Enabled = true;
                    return;
                }
                excelApp.DisplayAlerts = false;
                object oMissing = System.Reflection.Missing.Value;
                workBook = excelApp.Workbooks.Open(strName, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing);
                trueSheet = (Excel.Worksheet)workBook.Worksheets[1];

                // Row 1 must carry exactly the eight headers 部门 to 备注 in columns 1 to 8; the first
                // mismatch shows label2's text and returns, leaving the grid unchanged while the
                // finally block still closes the workbook.
                int i = 2;
                string sboxtitle = label2.Text;
                if (((Excel.Range)trueSheet.Cells[1, 1]).Value2 != null) sBM = ((Excel.Range)trueSheet.Cells[1, 1]).Value2.ToString();
                if (sBM != "部门")
                {
                    MessageBox.Show(sboxtitle);
                    btnImport.Enabled = true;
                    return;
                }
                if (((Excel.Range)trueSheet.Cells[1, 2]).Value2 != null) sDegrees = ((Excel.Range)trueSheet.Cells[1, 2]).Value2.ToString();
                if (sDegrees != "度数")
                {
                    MessageBox.Show(sboxtitle);
                    btnImport.Enabled = true;
                    return;
                }
                if (((Excel.Range)trueSheet.Cells[1, 3]).Value2 != null) sOutput = ((Excel.Range)trueSheet.Cells[1, 3]).Value2.ToString();
                if (sOutput != "面积")
                {
                    MessageBox.Show(sboxtitle);
                    btnImport.Enabled = true;
                    return;
                }
                if (((Excel.Range)trueSheet.Cells[1, 4]).Value2 != null) sDanWei = ((Excel.Range)trueSheet.Cells[1, 4]).Value2.ToString();
                if (sDanWei != "单位度数")
                {
                    MessageBox.Show(sboxtitle);
                    btnImport.Enabled = true;
                    return;
                }
                if (((Excel.Range)trueSheet.Cells[1, 5]).Value2 != null) sElectricityFees = ((Excel.Range)trueSheet.Cells[1, 5]).Value2.ToString();
                if (sElectricityFees != "电费")
                {
                    MessageBox.Show(sboxtitle);
                    btnImport.Enabled = true;
                    return;
                }
                if (((Excel.Range)trueSheet.Cells[1, 6]).Value2 != null) sPowerLoss = ((Excel.Range)trueSheet.Cells[1, 6]).Value2.ToString();
                if (sPowerLoss != "基本/电损")//电损
                {
                    MessageBox.Show(sboxtitle);
                    btnImport.Enabled = true;
                    return;
                }
                if (((Excel.Range)trueSheet.Cells[1, 7]).Value2 != null) sTolTal = ((Excel.Range)trueSheet.Cells[1, 7]).Value2.ToString();
                if (sTolTal != "合计电费")
                {
                    MessageBox.Show(sboxtitle);
                    btnImport.Enabled = true;
                    return;
                }
                if (((Excel.Range)trueSheet.Cells[1, 8]).Value2 != null) sMemo = ((Excel.Range)trueSheet.Cells[1, 8]).Value2.ToString();
                if (sMemo != "备注")
                {
                    MessageBox.Show(sboxtitle);
                    btnImport.Enabled = true;
                    return;
                }
                dt.Columns.Add("部门", System.Type.GetType("System.String"));
                dt.Columns.Add("度数", System.Type.GetType("System.String"));
                dt.Columns.Add("面积", System.Type.GetType("System.String"));
                dt.Columns.Add("单位度数", System.Type.GetType("System.String"));
                dt.Columns.Add("电费", System.Type.GetType("System.String"));
                dt.Columns.Add("基本/电损", System.Type.GetType("System.String"));
                dt.Columns.Add("合计电费", System.Type.GetType("System.String"));
                dt.Columns.Add("备注", System.Type.GetType("System.String"));
                dt.Columns.Add("部门编号", System.Type.GetType("System.String"));
                dt.Columns.Add("是否隐藏", System.Type.GetType("System.String"));
                // Departments eligible for import, with aliased columns for code, name and hide
                // flag; imported names are matched against the name column.
                string s = "select cDeptCode 当前节点编号,cDeptName 车间部门,bUse 是否隐藏 from sb_Department where bBase =1  and ((cFaCode ='001' and cDeptCode not in('012','019','020')) or cFaCode ='012')";
                dtBuMen = Common.Data.GetDataTable(s);
                // Data rows are read from row 2 up to the used-range row count, stopping at the
                // first row whose 部门 cell is empty, so rows after a blank department are ignored.
                for (i = 2; i <= trueSheet.UsedRange.Rows.Count; i++)
                {
                    sBM = "";
                    sDegrees = "0";
                    sOutput = "0";
                    sDanWei = "0";
                    sElectricityFees = "0";
                    sPowerLoss = "0";
                    sTolTal = "0";
                    sMemo = "";
                    sBianHao = "";
                    // Defaulting to "1" makes the 当日合计 row and unmatched names count as not
                    // hidden.
                    sHide = "1";   //是否隐藏 0是 1否


                    // Value2 only tests whether a cell holds anything; the stored string is the
                    // cell's displayed Text, so a formatted number arrives in that displayed form
                    // and CheckData judges it.
                    if (((Excel.Range)trueSheet.Cells[i, 1]).Value2 != null) sBM = ((Excel.Range)trueSheet.Cells[i, 1]).Text.ToString();
                    if (((Excel.Range)trueSheet.Cells[i, 2]).Value2 != null) sDegrees = ((Excel.Range)trueSheet.Cells[i, 2]).Text.ToString();
                    if (((Excel.Range)trueSheet.Cells[i, 3]).Value2 != null) sOutput = ((Excel.Range)trueSheet.Cells[i, 3]).Text.ToString();
                    if (((Excel.Range)trueSheet.Cells[i, 4]).Value2 != null) sDanWei = ((Excel.Range)trueSheet.Cells[i, 4]).Text.ToString();
                    if (((Excel.Range)trueSheet.Cells[i, 5]).Value2 != null) sElectricityFees = ((Excel.Range)trueSheet.Cells[i, 5]).Text.ToString();
                    if (((Excel.Range)trueSheet.Cells[i, 6]).Value2 != null) sPowerLoss = ((Excel.Range)trueSheet.Cells[i, 6]).Text.ToString();
                    if (((Excel.Range)trueSheet.Cells[i, 7]).Value2 != null) sTolTal = ((Excel.Range)trueSheet.Cells[i, 7]).Text.ToString();
                    if (((Excel.Range)trueSheet.Cells[i, 8]).Value2 != null) sMemo = ((Excel.Range)trueSheet.Cells[i, 8]).Text.ToString();

                    if (sBM == "")
                    {
                        break;
                    }
                    // The 当日合计 totals row is not looked up and keeps an empty code; CheckData
                    // expects it as the first imported row.
                    if (sBM != "" && sBM != "当日合计")
                    {
                        // When a name appears more than once in the department table, only its
                        // first match supplies the code and hide flag.
                        if (dtBuMen.Select("车间部门='" + sBM + "'").Length > 0)
                        {
                            sBianHao = dtBuMen.Select("车间部门='" + sBM + "'")[0]["当前节点编号"].ToString();
                            sHide = dtBuMen.Select("车间部门='" + sBM + "'")[0]["是否隐藏"].ToString();
                        }
                    }

                    DataRow row = dt.NewRow();
                    row["部门"] = sBM;
                    row["度数"] = sDegrees;
                    row["面积"] = sOutput;
                    row["单位度数"] = sDanWei;
                    row["电费"] = sElectricityFees;
                    row["基本/电损"] = sPowerLoss;
                    row["合计电费"] = sTolTal;
                    row["备注"] = sMemo;
                    row["部门编号"] = sBianHao;
                    row["是否隐藏"] = sHide;
                    dt.Rows.Add(row);
                }
            }
            catch (Exception ex)
            {
                // The catch does not return, so the rows read before the error stay in dt and are
                // still bound and checked after the finally.
                MessageBox.Show("导入时出现错误。" + ex.Message.ToString());
                btnImport.Enabled = true;
            }
            finally
            {
                // 释放Excel资源
                if (workBook != null && trueSheet != null)
                {
                    // Release runs only when both workbook and sheet were obtained: it closes
                    // them, quits Excel, releases each COM wrapper, drops the references and
                    // collects twice so that released wrappers are finalised.
                    workBook.Close(null, null, null);
                    excelApp.Application.Workbooks.Close();
                    excelApp.Quit();

                    if (System.Runtime.InteropServices.Marshal.IsComObject(excelApp)) System.Runtime.InteropServices.Marshal.ReleaseComObject(excelApp);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(workBook)) System.Runtime.InteropServices.Marshal.ReleaseComObject(workBook);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(trueSheet)) System.Runtime.InteropServices.Marshal.ReleaseComObject(trueSheet);
                    excelApp = null;
                    workBook = null;
                    trueSheet = null;
                    System.GC.Collect();
                    System.GC.Collect();
                }

            }
            // This point is reached after a full read or an exception, not after a cancel or
            // header mismatch. CheckData runs here rather than in SetStyle, so its result alone
            // decides whether save stays enabled.
            dg1.DataSource = dt;
            CheckData(dtBuMen);
            this.ResetColumnNames(ref dg1);
            SetStyle();
            btnImport.Enabled = true;
        }

        //导出报表,dg1内出果需要导出的数据
        private void btnExport_Click(object sender, EventArgs e)
        {
            // Writes the grid's bound table to a new .xls workbook: the first seven columns, 备注
            // left out, as typed values under a header row, bordered, with row 1 frozen. The
            // default file name joins the name of department 001, the report title and m_date as
            // yyyyMMdd.
            string strDanWeiName = "";
            string DanWeiName = "select cDeptName from dbo.sb_Department where cDeptCode ='001'";
            strDanWeiName = Common.Data.GetOneResult(DanWeiName);
            Excel.ApplicationClass excelApp = null; //excel应用程序
            Excel.Workbook workBook = null; //excel工作簿
            Excel.Worksheet trueSheet = null; //excel工作表
            Excel.Range range = null;
            try
            {
                SaveFileDialog dlg = new SaveFileDialog();
                dlg.AddExtension = true;
                dlg.CheckPathExists = true;
                dlg.Filter = "Excel文件(*.xls)|*.xls";
                dlg.DefaultExt = ".xlsx";
                dlg.FileName = strDanWeiName + "电费附表" + m_date.ToString("yyyyMMdd") + ".xls";
                if (dlg.ShowDialog() != DialogResult.OK)
                {
                    return;
                }
                excelApp = new Excel.ApplicationClass();
                excelApp.DisplayAlerts = false;
                workBook = excelApp.Workbooks.Add(true);
                object oMissing = System.Reflection.Missing.Value;
                //需要导出的数据
                System.Data.DataTable sourceDt = null; //出存数据信息的数据源
                System.Data.DataColumn dc = null;
                // The source is whatever table getdata or import last bound; values are re-parsed
                // to decimal so Excel receives numbers rather than the grid's formatted strings.
                sourceDt = (DataTable)dg1.DataSource;
                //表格的格式
                DataTable dtEx = new DataTable();
                dc = new DataColumn("部门", System.Type.GetType("System.String"));
                dtEx.Columns.Add(dc);
                dc = new DataColumn("度数", System.Type.GetType("System.Decimal"));
                dtEx.Columns.Add(dc);
                dc = new DataColumn("面积", System.Type.GetType("System.Decimal"));
                dtEx.Columns.Add(dc);
                dc = new DataColumn("单位度数", System.Type.GetType("System.Decimal"));
                dtEx.Columns.Add(dc);
                dc = new DataColumn("电费", System.Type.GetType("System.Decimal"));
                dtEx.Columns.Add(dc);
                dc = new DataColumn("基本/电损", System.Type.GetType("System.Decimal"));
                dtEx.Columns.Add(dc);
                dc = new DataColumn("合计电费", System.Type.GetType("System.Decimal"));
                dtEx.Columns.Add(dc);
                foreach (DataRow dr in sourceDt.Rows)
                {
                    DataRow row = dtEx.NewRow();
                    row["部门"] = dr["部门"];
                    row["度数"] = Common.ParseStringToDecimal(dr["度数"].ToString());
                    row["面积"] = Common.ParseStringToDecimal(dr["面积"].ToString());
                    row["单位度数"] = Common.ParseStringToDecimal(dr["单位度数"].ToString());
                    row["电费"] = Common.ParseStringToDecimal(dr["电费"].ToString());
                    row["基本/电损"] = Common.ParseStringToDecimal(dr["基本/电损"].ToString());
                    row["合计电费"] = Common.ParseStringToDecimal(dr["合计电费"].ToString());
                    dtEx.Rows.Add(row);
                }
                // Worksheets.Add with no position inserts the sheet before the active one and
                // activates it, so the ActiveWindow settings apply to this sheet.
                trueSheet = (Excel.Worksheet)workBook.Worksheets.Add(oMissing, oMissing, oMissing, oMissing);
                ((Excel.Worksheet)trueSheet).Name = "电费附表";
                for (int i = 0; i < dtEx.Columns.Count; i++)
                {
                    trueSheet.Cells[1, i + 1] = dtEx.Columns[i].ColumnName.ToString();
                }
                for (int i = 0; i < dtEx.Rows.Count; i++)
                {
                    for (int j = 0; j < dtEx.Columns.Count; j++)
                    {
                        // A DBNull 部门 value matches neither type test and leaves its cell empty.
                        if (dtEx.Rows[i][j].GetType() == typeof(string))
                        {
                            excelApp.Cells[i + 2, j + 1] = dtEx.Rows[i][j].ToString();
                        }
                        else if (dtEx.Rows[i][j].GetType() == typeof(decimal))
                        {
                            excelApp.Cells[i + 2, j + 1] = Common.ParseStringToDecimal(dtEx.Rows[i][j].ToString());
                        }
                    }

                }
                // The range spans columns A to G over the header and every data row, so 10 data
                // rows give A1:G11.
                int iRow = dtEx.Rows.Count + 1;
                range = trueSheet.get_Range("A1:G" + iRow, System.Type.Missing);
                range.Columns.AutoFit();
                range.Borders.LineStyle = 1;
                range.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic, System.Drawing.Color.Black.ToArgb());
                // Splitting after row 1 and then turning freezing back on keeps the header row
                // fixed while scrolling.
                excelApp.ActiveWindow.FreezePanes = false;
                excelApp.ActiveWindow.SplitColumn = 0;
                excelApp.ActiveWindow.SplitRow = 1;
                excelApp.ActiveWindow.FreezePanes = true;
                range.RowHeight = 18;
                // xlWorkbookNormal writes the classic workbook format that matches the .xls
                // filter.
                workBook.SaveAs(dlg.FileName, Excel.XlFileFormat.xlWorkbookNormal, System.Type.Missing, System.Type.Missing, System.Type.Missing, System.Type.Missing, Excel.XlSaveAsAccessMode.xlNoChange, System.Type.Missing, System.Type.Missing, System.Type.Missing, System.Type.Missing, System.Type.Missing);
                string sMsg = GetMsg("msg_dzd_success");
                if (sMsg.ToLower() == "not found") sMsg = "导出成功！";
                MessageBox.Show(sMsg);
            }
            catch (Exception ex)
            {
                MessageBox.Show("导出时出现错误。" + ex.Message.ToString());
            }
            finally
            {
                // 释放Excel资源
                if (workBook != null && trueSheet != null)
                {
                    workBook.Close(null, null, null);
                    excelApp.Application.Workbooks.Close();
                    excelApp.Quit();

                    if (System.Runtime.InteropServices.Marshal.IsComObject(excelApp)) System.Runtime.InteropServices.Marshal.ReleaseComObject(excelApp);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(workBook)) System.Runtime.InteropServices.Marshal.ReleaseComObject(workBook);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(trueSheet)) System.Runtime.InteropServices.Marshal.ReleaseComObject(trueSheet);
                    excelApp = null;
                    workBook = null;
                    trueSheet = null;
                    System.GC.Collect();
                    System.GC.Collect();
                }

            }
        }

        private void btnExit_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Checks every row from 1 and counts failures in iCommitRows; any failure disables btnSave
        /// and a clean pass enables it. Cells 1 to 8 are reset to white first, so fixed cells lose
        /// their earlier red. Passing the import's department table adds the name checks; null, as
        /// from dg1_AfterEdit, skips them.
        /// </summary>
        private void CheckData(DataTable dtBuMen)
        {
            string sBM = "";
            string sDegrees = "0";
            string sOutput = "0";
            string sDanWei = "0";
            string sElectricityFees = "0";
            string sPowerLoss = "0";
            string sTolTal = "0";
            string sMemo = "";
            string sBianHao = "";
            string sHide = "";
            C1.Win.C1FlexGrid.CellStyle styleColor = dg1.Styles.Add("styleColor");
            styleColor.BackColor = Color.Red;
            C1.Win.C1FlexGrid.CellStyle styleDefault = dg1.Styles.Add("styleDefault");
            styleDefault.BackColor = Color.White;

            int iCommitRows = 0;
            for (int i = 1; i < dg1.Rows.Count; i++)
            {
                sBM = dg1.Rows[i]["部门"].ToString();
                sDegrees = dg1.Rows[i]["度数"].ToString();
                sOutput = dg1.Rows[i]["面积"].ToString();
                sDanWei = dg1.Rows[i]["单位度数"].ToString();
                sElectricityFees = dg1.Rows[i]["电费"].ToString();
                sPowerLoss = dg1.Rows[i]["基本/电损"].ToString();
                sTolTal = dg1.Rows[i]["合计电费"].ToString();
                sMemo = dg1.Rows[i]["备注"].ToString();
                sBianHao = dg1.Rows[i]["部门编号"].ToString();
                sHide = dg1.Rows[i]["是否隐藏"].ToString();

                dg1.SetCellStyle(i, 1, styleDefault);
                dg1.SetCellStyle(i, 2, styleDefault);
                dg1.SetCellStyle(i, 3, styleDefault);
                dg1.SetCellStyle(i, 4, styleDefault);
                dg1.SetCellStyle(i, 5, styleDefault);
                dg1.SetCellStyle(i, 6, styleDefault);
                dg1.SetCellStyle(i, 7, styleDefault);
                dg1.SetCellStyle(i, 8, styleDefault);

                if (dtBuMen != null)
                {
                    // Row 1 must be the 当日合计 totals row; every other row needs a name found in the
                    // department table and a non-empty code.
                    if (i == 1)
                    {
                        if (sBM != "当日合计")
                        {
                            dg1.SetCellStyle(i, 1, styleColor);
                            iCommitRows++;
                        }
                    }
                    else
                    {
                        if (dtBuMen.Select("车间部门='" + sBM + "'").Length == 0 || sBianHao == "")
                        {
                            dg1.SetCellStyle(i, 1, styleColor);
                            iCommitRows++;
                        }
                    }
                }
                // Each numeric cell is parsed, rounded and written back as a decimal, checked,
                // then reformatted as text; a parse failure leaves the raw text and paints it red.
                // Math.Round rounds halves to even, so a 面积 of 2.345 becomes 2.34.
                try
                {
                    dg1.Rows[i]["度数"] = Math.Round(Convert.ToDecimal(sDegrees), 10);
                    // A row whose hide flag parses to 0 must carry zeros, so 度数 12 on such a row
                    // turns red and counts one failure. A flag that does not parse throws into the
                    // same catch and also paints the cell.
                    if (Convert.ToDouble(sHide) == 0)
                    {
                        if (Convert.ToDecimal(dg1.Rows[i]["度数"].ToString()) != 0)
                        {
                            dg1.SetCellStyle(i, 2, styleColor);
                            iCommitRows++;
                        }
                    }
                    dg1.Rows[i]["度数"] = Common.ParseDecimalToString(Common.ParseToDecimal(dg1.Rows[i]["度数"]), 10);
                }
                catch
                {
                    dg1.SetCellStyle(i, 2, styleColor);
                    iCommitRows++;
                }
                try
                {
                    dg1.Rows[i]["面积"] = Math.Round(Convert.ToDecimal(sOutput), 2);
                    if (Convert.ToDouble(sHide) == 0)
                    {
                        if (Convert.ToDecimal(dg1.Rows[i]["面积"].ToString()) != 0)
                        {
                            dg1.SetCellStyle(i, 3, styleColor);
                            iCommitRows++;
                        }
                    }
                    dg1.Rows[i]["面积"] = Common.ParseDecimalToString(Common.ParseToDecimal(dg1.Rows[i]["面积"]), 2);
                }
                catch
                {
                    dg1.SetCellStyle(i, 3, styleColor);
                    iCommitRows++;
                }
                try
                {
                    dg1.Rows[i]["单位度数"] = Math.Round(Convert.ToDecimal(sDanWei), 2);
                    if (Convert.ToDouble(sHide) == 0)
                    {
                        if (Convert.ToDecimal(dg1.Rows[i]["单位度数"].ToString()) != 0)
                        {
                            dg1.SetCellStyle(i, 4, styleColor);
                            iCommitRows++;
                        }
                    }
                    dg1.Rows[i]["单位度数"] = Common.ParseDecimalToString(Common.ParseToDecimal(dg1.Rows[i]["单位度数"]), 2);
                }
                catch
                {
                    dg1.SetCellStyle(i, 4, styleColor);
                    iCommitRows++;
                }
                try
                {
                    dg1.Rows[i]["电费"] = Math.Round(Convert.ToDecimal(sElectricityFees), 10);
                    if (Convert.ToDouble(sHide) == 0)
                    {
                        if (Convert.ToDecimal(dg1.Rows[i]["电费"].ToString()) != 0)
                        {
                            dg1.SetCellStyle(i, 5, styleColor);
                            iCommitRows++;
                        }
                    }
                    dg1.Rows[i]["电费"] = Common.ParseDecimalToString(Common.ParseToDecimal(dg1.Rows[i]["电费"]), 10);

                }
                catch
                {
                    dg1.SetCellStyle(i, 5, styleColor);
                    iCommitRows++;
                }
                try
                {
                    dg1.Rows[i]["基本/电损"] = Math.Round(Convert.ToDecimal(sPowerLoss), 10);
                    if (Convert.ToDouble(sHide) == 0)
                    {
                        if (Convert.ToDecimal(dg1.Rows[i]["基本/电损"].ToString()) != 0)
                        {
                            dg1.SetCellStyle(i, 6, styleColor);
                            iCommitRows++;
                        }
                    }
                    dg1.Rows[i]["基本/电损"] = Common.ParseDecimalToString(Common.ParseToDecimal(dg1.Rows[i]["基本/电损"]), 10);
                }
                catch
                {
                    dg1.SetCellStyle(i, 6, styleColor);
                    iCommitRows++;
                }
                try
                {
                    dg1.Rows[i]["合计电费"] = Math.Round(Convert.ToDecimal(sTolTal), 10);
                    if (Convert.ToDouble(sHide) == 0)
                    {
                        if (Convert.ToDecimal(dg1.Rows[i]["合计电费"].ToString()) != 0)
                        {
                            dg1.SetCellStyle(i, 7, styleColor);
                            iCommitRows++;
                        }
                    }
                    dg1.Rows[i]["合计电费"] = Common.ParseDecimalToString(Common.ParseToDecimal(dg1.Rows[i]["合计电费"]), 10);
                }
                catch
                {
                    dg1.SetCellStyle(i, 7, styleColor);
                    iCommitRows++;
                }
                try
                {
                    // A hidden row must also have an empty 备注; an unparsable flag is ignored for
                    // this column.
                    if (Convert.ToDouble(sHide) == 0)
                    {
                        if (dg1.Rows[i]["备注"].ToString() != "")
                        {
                            dg1.SetCellStyle(i, 8, styleColor);
                            iCommitRows++;
                        }
                    }
                }
                catch
                {
                }

            }
            if (iCommitRows != 0)
            {
                btnSave.Enabled = false;
            }
            else
            {
                btnSave.Enabled = true;
            }
        }

        /// <summary>
        /// Resetting the text also re-applies the grid's column names through ResetColumnNames.
        /// </summary>
        public override void ResetText()
        {
            base.ResetText();
            this.ResetColumnNames(ref dg1);
        }

        private void checkBox1_CheckedChanged(object sender, EventArgs e)
        {
            getdata(m_operate);
        }

        /// <summary>
        /// Loads the export data for sDate into the grid and returns the grid itself for use
        /// outside the form. chkbox 1 ticks the currency box and any other value clears it; a
        /// change of state raises checkBox1_CheckedChanged, which reloads with m_operate before the
        /// rate for sDate is read. A zero rate clears and locks the box, and getdata(2) then loads
        /// the final data.
        /// </summary>
        public ZhiBanCommon.MyC1FlexGrid GetExportList(string sDate, int chkbox)
        {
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
            // sDate enters this query as given with its quotes doubled, while getdata uses the
            // picker value formatted as yyyy-MM-dd.
            string sSql = "select iExchangeRate from COST_DailyReport_Value where iType=0 and DailyDate='" + (sDate == null ? null : sDate.Replace("'", "''")) + "'";
            m_rate = Convert.ToDecimal(Tools.GetNum(Common.Data.GetOneResult(sSql)));
            if (m_rate == 0)
            {
                checkBox1.Checked = false;
                checkBox1.Enabled = false;
            }
            getdata(2);
            return dg1;
        }
    }
}

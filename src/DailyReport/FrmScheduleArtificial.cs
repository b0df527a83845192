/*
 * Shows, collects, saves and exports a daily staff schedule: per-department counts of production
 * and non-production workers for one date. The data is stored as a COST_Schedule header row with
 * iType 3 plus COST_Schedule_Artificial detail rows keyed by SDID. The caller sets m_date and
 * m_operate before the form loads. Load fills the grid through getdata, which calls one stored
 * procedure; callers pass @p_iType 0 (Collect button, CollectAndSaveData), 1 (edit mode, after
 * saving) or 2 (view mode, GetExportList). Edits recompute the row total and the bottom totals
 * row, btnSave_Click and CollectAndSaveData write the grid as one batch of statements, and
 * btnExport_Click copies the grid's table to an Excel file. m_ScheduleID is the shared state: 0
 * means no active header is known, which switches saving from update-and-replace to insert.
 */
using System;
using Excel = Microsoft.Office.Interop.Excel;
using System.Drawing;
using System.Collections;
using System.Globalization;
using System.ComponentModel;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using YCH.Windows.Forms;
using ZhiBanCommon;
using YCH.DataBase;
using System.Data;

namespace DailyReport.DailyReport
{
	/// <summary>
	/// 人员附表窗体。
	/// </summary>
	/// 
	public class FrmScheduleArtificial : ZhiBanCommon.Form
	{

		private System.Windows.Forms.Panel panel1;
		private System.Windows.Forms.Button btnCollect;
		private System.Windows.Forms.DateTimePicker dateTimePicker1;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Panel panel2;
		private System.Windows.Forms.Button btnExit;
		private System.Windows.Forms.Button btnSave;
		private ZhiBanCommon.MyC1FlexGrid dg1;
        private Button btnExport;
        private Button btnQuery;
        /// <summary>
        /// Report date set by the caller before the form is shown; Load copies it into the locked
        /// date picker, and the export file name uses it.
        /// </summary>
        public DateTime m_date;

        /// <summary>
		/// 必需的设计器变量。
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		public FrmScheduleArtificial()
		{
			//
			// Windows 窗体设计器支持所必需的
			//
			InitializeComponent();
		}

        /// <summary>
        /// ID of this date's active COST_Schedule header; while it is 0, a save inserts a new
        /// header instead of updating the known one and replacing its details.
        /// </summary>
        int m_ScheduleID = 0;
        private YCH.DataBase.Tools tools = new YCH.DataBase.Tools();
        /// <summary>
        /// Mode set by the caller: 1 opens the stored data for editing, 2 opens it read-only with
        /// export; any other value leaves the grid unloaded on Load.
        /// </summary>
        public int             m_operate;
        public decimal m_rate = 0;
		/// <summary>
		/// 清理所有正在使用的资源。
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Windows 窗体设计器生成的代码
		/// <summary>
		/// 设计器支持所需的方法 - 不要使用代码编辑器修改
		/// 此方法的内容。
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmScheduleArtificial));
            this.panel1 = new System.Windows.Forms.Panel();
            this.btnQuery = new System.Windows.Forms.Button();
            this.btnExport = new System.Windows.Forms.Button();
            this.btnCollect = new System.Windows.Forms.Button();
            this.dateTimePicker1 = new System.Windows.Forms.DateTimePicker();
            this.label1 = new System.Windows.Forms.Label();
            this.panel2 = new System.Windows.Forms.Panel();
            this.btnExit = new System.Windows.Forms.Button();
            this.btnSave = new System.Windows.Forms.Button();
            this.dg1 = new ZhiBanCommon.MyC1FlexGrid();
            this.panel1.SuspendLayout();
            this.panel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dg1)).BeginInit();
            this.SuspendLayout();
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.btnQuery);
            this.panel1.Controls.Add(this.btnExport);
            this.panel1.Controls.Add(this.btnCollect);
            this.panel1.Controls.Add(this.dateTimePicker1);
            this.panel1.Controls.Add(this.label1);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Location = new System.Drawing.Point(0, 0);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(852, 62);
            this.panel1.TabIndex = 1;
            // 
            // btnQuery
            // 
            this.btnQuery.Location = new System.Drawing.Point(204, 29);
            this.btnQuery.Name = "btnQuery";
            this.btnQuery.Size = new System.Drawing.Size(140, 23);
            this.btnQuery.TabIndex = 8;
            this.btnQuery.Text = "查  询";
            this.btnQuery.UseVisualStyleBackColor = true;
            this.btnQuery.Visible = false;
            this.btnQuery.Click += new System.EventHandler(this.btnQuery_Click);
            // 
            // btnExport
            // 
            this.btnExport.Location = new System.Drawing.Point(395, 29);
            this.btnExport.Name = "btnExport";
            this.btnExport.Size = new System.Drawing.Size(141, 23);
            this.btnExport.TabIndex = 5;
            this.btnExport.Text = "导  出";
            this.btnExport.UseVisualStyleBackColor = true;
            this.btnExport.Click += new System.EventHandler(this.btnExport_Click);
            // 
            // btnCollect
            // 
            this.btnCollect.Location = new System.Drawing.Point(204, 29);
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
            this.dateTimePicker1.Location = new System.Drawing.Point(28, 31);
            this.dateTimePicker1.Name = "dateTimePicker1";
            this.dateTimePicker1.Size = new System.Drawing.Size(93, 21);
            this.dateTimePicker1.TabIndex = 1;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(27, 11);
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
            this.panel2.Location = new System.Drawing.Point(0, 494);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(852, 42);
            this.panel2.TabIndex = 2;
            // 
            // btnExit
            // 
            this.btnExit.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.btnExit.Location = new System.Drawing.Point(632, 9);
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
            this.btnSave.Location = new System.Drawing.Point(453, 9);
            this.btnSave.Name = "btnSave";
            this.btnSave.Size = new System.Drawing.Size(141, 23);
            this.btnSave.TabIndex = 0;
            this.btnSave.Text = "保 存";
            this.btnSave.UseVisualStyleBackColor = true;
            this.btnSave.Click += new System.EventHandler(this.btnSave_Click);
            // 
            // dg1
            // 
            this.dg1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None;
            this.dg1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None;
            this.dg1.AutoResize = true;
            this.dg1.ColumnInfo = resources.GetString("dg1.ColumnInfo");
            this.dg1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dg1.Font = new System.Drawing.Font("宋体", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(134)));
            this.dg1.Location = new System.Drawing.Point(0, 62);
            this.dg1.Name = "dg1";
            this.dg1.Rows.Count = 1;
            this.dg1.Rows.DefaultSize = 20;
            this.dg1.Size = new System.Drawing.Size(852, 432);
            this.dg1.StyleInfo = resources.GetString("dg1.StyleInfo");
            this.dg1.TabIndex = 23;
            this.dg1.AfterEdit += new C1.Win.C1FlexGrid.RowColEventHandler(this.dg1_AfterEdit);
            // 
            // FrmScheduleArtificial
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(852, 536);
            this.Controls.Add(this.dg1);
            this.Controls.Add(this.panel2);
            this.Controls.Add(this.panel1);
            this.Name = "FrmScheduleArtificial";
            this.Text = "人员附表";
            this.Load += new System.EventHandler(this.FrmScheduleArtificial_Load);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.panel2.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.dg1)).EndInit();
            this.ResumeLayout(false);

		}
		#endregion

        private void FrmScheduleArtificial_Load(object sender, EventArgs e)
        {
            // The picker is locked to m_date, so every query and save made from the form uses the
            // caller's date.
            this.dateTimePicker1.Value = m_date;
            this.dateTimePicker1.Enabled = false;
            this.btnExport.Visible = false;
            if (m_operate == 1)
            {
                // Only an active (istatus 1) type-3 header for the date is looked up; its ID
                // decides whether a later save updates or inserts.
                string sSql = "select ID from dbo.COST_Schedule where iType = 3 and istatus =1 and DailyDate = '" + m_date + "'";
                m_ScheduleID = Convert.ToInt32(Tools.GetNum(Common.Data.GetOneResult(sSql)));
                getdata(1);
            }
            else if (m_operate == 2)
            {
                getdata(m_operate);

                // View mode: the grid is read-only, Query takes the place of Collect (both buttons
                // sit at the same position), and Export is shown.
                this.dg1.AllowEditing = false;
                this.btnCollect.Visible = false;
                this.btnQuery.Visible = true;
                this.btnExport.Visible = true;

                // Shrinking the form by the bottom panel's height and then collapsing that panel
                // hides Save and Exit while the grid keeps its size.
                this.Height -= panel2.Height;
                panel2.Height = 0;
            }
        }

        public void CollectAndSaveData(string sCollectDate)
        {
            try
            {

                //无记录时，进行统计
                this.dateTimePicker1.Value = Convert.ToDateTime(sCollectDate);
                // The grid is recollected before the header lookup, so it is refilled even when
                // the method then returns early.
                getdata(0);

                string sSql = "select ID from dbo.COST_Schedule where iType = 3 and istatus =1 and DailyDate = '" + this.dateTimePicker1.Value.ToString() + "'";
                m_ScheduleID = Convert.ToInt32(Tools.GetNum(Common.Data.GetOneResult(sSql)));
                ArrayList sArrayList = new ArrayList();

                //判断人工附表是否存在,存在则不再做相关操作
                if (m_ScheduleID == 0)
                {
                    // Reached only when no active header exists; a type-3 header of any other
                    // status blocks a new insert for the date.
                    sSql = "select 1 from dbzhiban.dbo.COST_Schedule where DailyDate='" + this.dateTimePicker1.Value.ToString() + "' and iType=3";
                    sSql = Common.Data.GetOneResult(sSql);
                    if (sSql == "1")
                    {

                        return;
                    }
                }
                String sCDeptCode = "";
                decimal dProduceNumber = 0;
                decimal dUnproduceNumber = 0;
                int nPersonID = 0;

                // The current user's person ID is stored as creator and modifier; quotes in the
                // person code are doubled so the SQL literal stays intact.
                sSql = "select sysPerID from dbo.sb_person2_0 where cFeature1='" + Convert.ToString(Common.CurrentPersonCode).Replace("'", "''") + "' and cFeature90<>1";
                nPersonID = Common.ParseToInt32(Common.Data.GetOneResult(sSql));

                if (m_ScheduleID == 0)
                    sSql = "insert into dbo.COST_Schedule(iType,DailyDate,istatus,cCreater,dCreateDate,cModifier,dModifyDate)"
                           + "values(3,'" + this.dateTimePicker1.Value.ToString() + "',1,'" + nPersonID + "',getdate(),'" + nPersonID + "',getdate())";
                else
                {
                    // For a known header the details are replaced wholesale: the update and the
                    // delete go first in the batch, then every grid row is inserted again.
                    sSql = "update dbo.COST_Schedule set cModifier='" + nPersonID + "',dModifyDate=getdate() where ID=" + m_ScheduleID;
                    sArrayList.Add(sSql);
                    sSql = "delete from dbo.COST_Schedule_Artificial where SDID =" + m_ScheduleID;
                }
                sArrayList.Add(sSql);

                // Row 0 is the caption row and the last row is the totals row, so only rows 1 to
                // Count - 2 are stored; with 5 grid rows, rows 1, 2 and 3 are saved.
                for (int i = 1; i < dg1.Rows.Count - 1; ++i)
                {
                    sCDeptCode = dg1.Rows[i]["部门编号"].ToString().Replace("'", "''");
                    dProduceNumber = Common.ParseStringToDecimal(dg1.Rows[i]["生产工人人数"].ToString());
                    dUnproduceNumber = Common.ParseStringToDecimal(dg1.Rows[i]["非生产工人人数"].ToString());
                    // A new header has no ID yet, so each detail uses IDENT_CURRENT of
                    // COST_Schedule. This relies on the header insert running earlier in the same
                    // batch. Counts are written with the invariant culture so the SQL always gets
                    // a dot as the decimal separator.
                    if (m_ScheduleID == 0)
                        sSql = "insert into dbo.COST_Schedule_Artificial(SDID,cDeptCode,iproduceNumber,iUnproduceNumber)"
                               + "values(IDENT_CURRENT('dbzhiban.dbo.COST_Schedule'),'" + sCDeptCode + "'," + dProduceNumber.ToString(CultureInfo.InvariantCulture) + "," + dUnproduceNumber.ToString(CultureInfo.InvariantCulture) + ")";
                    else
                        sSql = "insert into dbo.COST_Schedule_Artificial(SDID,cDeptCode,iproduceNumber,iUnproduceNumber)"
                               + "values(" + m_ScheduleID + ",'" + sCDeptCode + "'," + dProduceNumber.ToString(CultureInfo.InvariantCulture) + "," + dUnproduceNumber.ToString(CultureInfo.InvariantCulture) + ")";
                    sArrayList.Add(sSql);

                }
                if (sArrayList.Count > 0)
                {
                    string msg = "";
                    // The whole list runs in one call; on success a newly inserted header's ID is
                    // read back with IDENT_CURRENT so later saves update that header.
                    if (Common.Data.ExecuteNonQueryMulti(sArrayList))
                    {
                        //修改人工附表编号

                        if (m_ScheduleID == 0)
                        {
                            m_ScheduleID = Common.ParseToInt32(Common.Data.GetOneResult("select IDENT_CURRENT('dbzhiban.dbo.COST_Schedule')"));
                        }

                    }
                    else
                    {
                    }

                }
            }
            catch (Exception)
            {

            }

        }
        private void btnCollect_Click(object sender, System.EventArgs e)
        {
            // Reloads the grid with @p_iType 0, replacing any unsaved edits.
            getdata(0);
        }
        private void btnQuery_Click(object sender, EventArgs e)
        {
            getdata(m_operate);
        }
        private void getdata(int iType)
        {
            // Loads the picker's date, passed as yyyy-MM-dd, with the given type and the current
            // language, then sets up columns, row locking, two-decimal formatting, the numeric
            // editor and the bold caption and totals styles. Each call replaces the grid's
            // DataSource, so unsaved edits are lost.
            string sSql = "dbo.HD_sp_DailyReport_GetScheduleArtificial @p_theDate='"
             + this.dateTimePicker1.Value.ToString("yyyy-MM-dd") + "',@p_iType=" + iType + ",@p_Language='" + Convert.ToString(Common.CurrentLanguage).Replace("'", "''") + "'";
            DataTable dt = Common.Data.GetDataTable(sSql);
            dg1.DataSource = dt;

            // 部门编号 stays in the data because saving reads it, and 是否隐藏 drives the row locking
            // below.
            dg1.Cols["部门编号"].Visible = false;
            dg1.Cols["是否隐藏"].Visible = false;
           
            dg1.Cols["车间部门"].AllowEditing = false;

            dg1.Cols["合计"].AllowEditing = false;
            Common.SetSerial(dg1);

            ResetColumnNames(ref dg1);

            dg1.AutoSizeCols();
            dg1.Cols["合计"].Width = 100;

            if (dg1.Rows.Count == 0 ) return;
     
            for (int i = 1; i < dg1.Rows.Count; ++i)
            {
                // A row flagged 是否隐藏 = "0", or the row whose department is 合计, is made read-only
                // and gray.
                if (dg1.Rows[i]["是否隐藏"].ToString() == "0" || dg1.Rows[i]["车间部门"].ToString() == "合计")
                {
                    dg1.Rows[i].AllowEditing = false;
                    CellStyle csblue = this.dg1.Styles.Add("styleGray");
                    csblue.ForeColor = Color.Gray;
                    dg1.Rows[i].Style = csblue;
                }
                int dec = 2;
               
                // Cells at column indexes 2 to 4 are reformatted by position to two decimals, so
                // this depends on the column order the procedure returns.
                for (int j = 2; j < 5; j++)
                {
                    dg1.Rows[i][j] = Common.ParseDecimalToString(Common.ParseToDecimal(dg1.Rows[i][j]), dec);
                }
            }

            // One editor serves both count columns: digits only, two decimals, no negative values.
            YCH.Windows.Forms.TextBox txtbox = new YCH.Windows.Forms.TextBox();
            txtbox.DecimalDigits = "2";
            txtbox.NumericType = YCH.Windows.Forms.TextBox.NumericTypes.Padec;
            txtbox.OnlyNumber = true;
            txtbox.LessThanZero = false;


            CellStyle cs1 = this.dg1.Styles.Add("style1");
            cs1.Editor = txtbox;
            dg1.Cols["生产工人人数"].Style = cs1;
            dg1.Cols["非生产工人人数"].Style = cs1;

            dg1.Cols["生产工人人数"].TextAlign = TextAlignEnum.RightCenter;
            dg1.Cols["非生产工人人数"].TextAlign = TextAlignEnum.RightCenter;
            dg1.Cols["合计"].TextAlign = TextAlignEnum.RightCenter;

            // style2 makes the totals row and the caption cells of columns 1 to 4 bold and
            // centered.
            CellStyle cs2 = this.dg1.Styles.Add("style2");
            cs2.Font = new System.Drawing.Font("宋体", 9, FontStyle.Bold);
            cs2.TextAlign = TextAlignEnum.CenterCenter;
            dg1.Rows[dg1.Rows.Count - 1].Style = cs2;
            
            CellRange cr = dg1.GetCellRange(dg1.Rows.Count - 1, 1);
            cr.Style = cs2;
            cr = dg1.GetCellRange(0, 1, 0, 4);
            cr.Style = cs2;

        }
        //重算合计
        private void dg1_AfterEdit(object sender, C1.Win.C1FlexGrid.RowColEventArgs e)
        {
            // Uses the grid's current cell rather than the event arguments. A value that parses to
            // 0 is stored as 0 and the cell is reformatted to two decimals. The row's 合计 is then
            // set to the sum of its two counts, and the last row gets fresh sums, over rows 1 to
            // Count - 2, of the edited column and of 合计.
            int iRow = dg1.Row;
            int iCol = dg1.Col;
            if (Common.ParseToDecimal(dg1.Rows[iRow][iCol].ToString()) == 0)
            {
                dg1.Rows[iRow][iCol] = 0;
            }
            string sText = "";
            string sText2 = "";
            decimal dec;
            decimal dec2 = 0;
            int i = 2;
            dec = Common.ParseToDecimal(dg1.Rows[iRow][iCol].ToString());
            dg1.Rows[iRow][iCol] = Common.ParseDecimalToString(dec, i);
            sText = dg1.Rows[iRow]["生产工人人数"].ToString();
            sText2 = dg1.Rows[iRow]["非生产工人人数"].ToString();

            // Blank cells count as 0; with 3.5 and 1.25 in the two count columns the row's 合计
            // becomes 4.75.
            if (sText == "") sText = "0";
            if (sText2 == "") sText2 = "0";
            try
            {
                dec = Common.ParseStringToDecimal(sText);
                dec2 = Common.ParseStringToDecimal(sText2);
            }
            catch (Exception e1)
            {
            }
            decimal dec3 = dec + dec2;
            dg1.Rows[iRow]["合计"] = Common.ParseDecimalToString(dec3, i);

            dec3 = 0;
            decimal dec4 = 0;
            // iRow is reused as the loop index, so after this loop it no longer points at the
            // edited row. Only the edited column and 合计 are summed again; the other count column
            // keeps its earlier total.
            for (iRow = 1; iRow < dg1.Rows.Count - 1; ++iRow)
            {
                sText = dg1.Rows[iRow][iCol].ToString();
                sText2 = dg1.Rows[iRow]["合计"].ToString();

                if (sText == "") sText = "0";
                if (sText2 == "") sText2 = "0";

                try
                {
                    dec = Common.ParseStringToDecimal(sText);
                    dec2 = Common.ParseStringToDecimal(sText2);
                }
                catch (Exception e1)
                {
                }
                dec3 += dec;
                dec4 += dec2;
            }
            dg1.Rows[dg1.Rows.Count - 1][iCol] = Common.ParseDecimalToString(dec3, i);
            dg1.Rows[dg1.Rows.Count - 1]["合计"] = Common.ParseDecimalToString(dec4, i);
        }
        #region  保存

        private void btnSave_Click(object sender, System.EventArgs e)
        {

            try
            {
                // Writes the grid for the picker's date as one batch: either a new type-3 header
                // plus its detail rows, or an update of the known header, a delete of its details
                // and a fresh insert of every row. The button stays disabled while this runs and
                // is re-enabled on each outcome.
                btnSave.Enabled = false;
                //判断人工附表是否存在,存在则不再做相关操作
                string sSql = "";
                if (m_ScheduleID == 0)
                {
                    // With no active header known, any type-3 header for the date blocks the save
                    // and shows a message.
                    sSql = "select 1 from dbzhiban.dbo.COST_Schedule where DailyDate='" + this.dateTimePicker1.Value.ToString() + "' and iType=3";
                    sSql = Common.Data.GetOneResult(sSql);
                    if (sSql == "1")
                    {
                        string msg = GetMsg("msg_FrmScheduleArtificial_Exist", dateTimePicker1.Value.ToString("yyyy-MM-dd"));
                        // GetMsg returns "not found" when no text is defined for the key, so a
                        // built-in Chinese message is used instead; each message in this form uses
                        // the same fallback.
                        if (msg.ToLower() == "not found") msg = dateTimePicker1.Value.ToString("yyyy-MM-dd") + "人工附表已存在，不能再次保存";
                        System.Windows.Forms.MessageBox.Show(msg);
                        btnSave.Enabled = true;
                        return;
                    }
                }

                ArrayList sArrayList = new ArrayList();
                String sCDeptCode = "";
                decimal dProduceNumber = 0;
                decimal dUnproduceNumber = 0;
                int nPersonID = 0;
                sSql = "select sysPerID from dbo.sb_person2_0 where cFeature1='" + Convert.ToString(Common.CurrentPersonCode).Replace("'", "''") + "' and cFeature90<>1";
                nPersonID = Common.ParseToInt32(Common.Data.GetOneResult(sSql));
                if (m_ScheduleID == 0)
                    sSql = "insert into dbo.COST_Schedule(iType,DailyDate,istatus,cCreater,dCreateDate,cModifier,dModifyDate)"
                           + "values(3,'" + this.dateTimePicker1.Value.ToString() + "',1,'" + nPersonID + "',getdate(),'" + nPersonID + "',getdate())";
                else
                {
                    sSql = "update dbo.COST_Schedule set cModifier='" + nPersonID + "',dModifyDate=getdate() where ID=" + m_ScheduleID;
                    sArrayList.Add(sSql);
                    sSql = "delete from dbo.COST_Schedule_Artificial where SDID =" + m_ScheduleID;
                }
                sArrayList.Add(sSql);


                for (int i = 1; i < dg1.Rows.Count - 1; ++i)
                {
                    sCDeptCode = dg1.Rows[i]["部门编号"].ToString().Replace("'", "''");
                    dProduceNumber = Common.ParseStringToDecimal(dg1.Rows[i]["生产工人人数"].ToString());
                    dUnproduceNumber = Common.ParseStringToDecimal(dg1.Rows[i]["非生产工人人数"].ToString());
                    if (m_ScheduleID == 0)
                        sSql = "insert into dbo.COST_Schedule_Artificial(SDID,cDeptCode,iproduceNumber,iUnproduceNumber)"
                               + "values(IDENT_CURRENT('dbzhiban.dbo.COST_Schedule'),'" + sCDeptCode + "'," + dProduceNumber.ToString(CultureInfo.InvariantCulture) + "," + dUnproduceNumber.ToString(CultureInfo.InvariantCulture) + ")";
                    else
                        sSql = "insert into dbo.COST_Schedule_Artificial(SDID,cDeptCode,iproduceNumber,iUnproduceNumber)"
                               + "values(" + m_ScheduleID + ",'" + sCDeptCode + "'," + dProduceNumber.ToString(CultureInfo.InvariantCulture) + "," + dUnproduceNumber.ToString(CultureInfo.InvariantCulture) + ")";

                    sArrayList.Add(sSql);

                }


                if (sArrayList.Count > 0)
                {
                    string msg = "";
                    if (Common.Data.ExecuteNonQueryMulti(sArrayList))
                    {
                        msg = GetMsg("msg_save_success");
                        if (msg.ToLower() == "not found") msg = "保存成功！";
                        MessageBox.Show(msg);
                        btnSave.Enabled = true;
                        //修改人工附表编号

                        if (m_ScheduleID == 0)
                        {
                            // The new ID is read back by date and active status, not through
                            // IDENT_CURRENT as in CollectAndSaveData; the grid then reloads with
                            // @p_iType 1 to show what was stored.
                            m_ScheduleID = Common.ParseToInt32(Common.Data.GetOneResult("select ID from dbo.COST_Schedule where iType = 3 and istatus =1 and DailyDate = '" + this.dateTimePicker1.Value.ToString() + "'"));
                        }
                        getdata(1);
                    }
                    else
                    {
                        msg = GetMsg("msg_save_failure");
                        if (msg.ToLower() == "not found") msg = "保存失败！";
                        MessageBox.Show(msg);
                        btnSave.Enabled = true;
                    }

                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString());
                btnSave.Enabled = true;
            }
        }

        #endregion

        private void btnExport_Click(object sender, EventArgs e)
        {

            string sSql = "";
            // The company name in the default file name is the name of department 001.
            sSql = "select cDeptName from dbo.sb_Department where cDeptCode ='001'";
            string sCompanyName = Common.Data.GetOneResult(sSql);

            Excel.ApplicationClass excel = null;
            Excel.Workbook workBook = null;
            Excel.Worksheet sheet = null;
            Excel.Range range = null;
            try
            {
                SaveFileDialog saveFileDialog = new SaveFileDialog();
                saveFileDialog.AddExtension = true;
                saveFileDialog.CheckPathExists = true;
                saveFileDialog.Filter = "Excel文件(*.xls)|*.xls";
                saveFileDialog.DefaultExt = ".xls";
                // The name uses m_date, not the picker, so GetExportList changing the picker does
                // not change the default file name.
                saveFileDialog.FileName = sCompanyName + "人员附表" + this.m_date.ToString("yyyyMMdd") + ".xls";
                if (saveFileDialog.ShowDialog() != DialogResult.OK)
                {
                    return;
                }
                excel = new Excel.ApplicationClass();
                excel.DisplayAlerts = false;
                workBook = excel.Workbooks.Add(true);
                object missing = System.Reflection.Missing.Value;
                System.Data.DataTable odt = null;
                System.Data.DataColumn dc = null;
                System.Data.DataTable dt = new System.Data.DataTable();

                // The grid's bound table is read rather than its cells; the counts are parsed into
                // decimal columns so Excel receives numbers, not text.
                odt = (System.Data.DataTable)dg1.DataSource;

                //确定表头

                dc = new System.Data.DataColumn("车间部门", Type.GetType("System.String"));
                dt.Columns.Add(dc);
                dc = new System.Data.DataColumn("生产工人人数", Type.GetType("System.Decimal"));
                dt.Columns.Add(dc);
                dc = new System.Data.DataColumn("非生产工人人数", Type.GetType("System.Decimal"));
                dt.Columns.Add(dc);
                dc = new System.Data.DataColumn("合计", Type.GetType("System.Decimal"));
                dt.Columns.Add(dc);

                foreach (System.Data.DataRow dr in odt.Rows)
                {

                    System.Data.DataRow drNew = dt.NewRow();

                    drNew["车间部门"] = dr["车间部门"];
                    drNew["生产工人人数"] = Common.ParseStringToDecimal(dr["生产工人人数"].ToString());
                    drNew["非生产工人人数"] = Common.ParseStringToDecimal(dr["非生产工人人数"].ToString());
                    drNew["合计"] = Common.ParseStringToDecimal(dr["合计"].ToString());
                    dt.Rows.Add(drNew);
                }

                sheet = (Excel.Worksheet)workBook.Worksheets.Add(missing, missing, missing, missing);
                sheet.Name = "人员附表";
                //表头
                for (int i = 0; i < dt.Columns.Count; i++)
                {
                    sheet.Cells[1, i + 1] = dt.Columns[i].ColumnName.ToString();
                }
                for (int i = 0; i < dt.Rows.Count; i++)
                {
                    for (int j = 0; j < dt.Columns.Count; j++)
                    {
                        // Strings are written as text and decimals as numbers; a cell whose value
                        // is neither, such as a DBNull department name, is left blank.
                        if (dt.Rows[i][j].GetType() == typeof(System.String))
                        {
                            // Data goes through excel.Cells, the active sheet, which is the sheet
                            // just added; data rows start at Excel row 2, below the captions.
                            excel.Cells[(i + 2), j + 1] = dt.Rows[i][j].ToString();
                        }
                        else if (dt.Rows[i][j].GetType() == typeof(System.Decimal))
                        {
                            excel.Cells[(i + 2), j + 1] = Common.ParseStringToDecimal(dt.Rows[i][j].ToString());
                        }
                    }
                }

                //设置列宽及边框
                int iRow = dt.Rows.Count + 1;
                // The range covers the caption row and every data row; with 10 data rows it is
                // A1:D11.
                range = sheet.get_Range("A1:D" + iRow, missing);
                range.Columns.AutoFit();
                range.Borders.LineStyle = 1;
                range.BorderAround(Excel.XlLineStyle.xlContinuous, Excel.XlBorderWeight.xlThick, Excel.XlColorIndex.xlColorIndexAutomatic, System.Drawing.Color.Black.ToArgb());
                //冻结窗格，冻结表头
                excel.ActiveWindow.FreezePanes = false;
                excel.ActiveWindow.SplitColumn = 0;
                excel.ActiveWindow.SplitRow = 1;
                excel.ActiveWindow.FreezePanes = true;
                range.RowHeight = 18;
                workBook.SaveAs(saveFileDialog.FileName, Excel.XlFileFormat.xlWorkbookNormal, missing, missing, missing, missing, Excel.XlSaveAsAccessMode.xlNoChange, missing, missing, missing, missing, missing);
                string msg = GetMsg("msg_dzd_success");
                if (msg.ToLower() == "not found") msg = "导出成功！";
                System.Windows.Forms.MessageBox.Show(msg);
            }
            catch (Exception f)
            {
                System.Windows.Forms.MessageBox.Show("导出时出现错误。" + f.Message.ToString());
            }
            finally
            {
                // Cleanup runs only when both a workbook and a sheet exist; cancelling the dialog
                // returns before Excel is started, so nothing is closed. The COM references are
                // released and the collector is run so the Excel process can exit.
                if (workBook != null && sheet != null)
                {
                    workBook.Close(null, null, null);
                    excel.Application.Workbooks.Close();
                    excel.Quit();

                    if (System.Runtime.InteropServices.Marshal.IsComObject(excel)) System.Runtime.InteropServices.Marshal.ReleaseComObject(excel);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(workBook)) System.Runtime.InteropServices.Marshal.ReleaseComObject(workBook);
                    if (System.Runtime.InteropServices.Marshal.IsComObject(sheet)) System.Runtime.InteropServices.Marshal.ReleaseComObject(sheet);


                    excel = null;
                    workBook = null;
                    sheet = null;
                    GC.Collect();
                    GC.Collect();
                }
            }

        }

        private void btnExit_Click(object sender, System.EventArgs e)
        {
            this.Close();
        }
        public override void ResetText()
        {
            // Besides the base reset, the grid's column captions are reset as well.
            base.ResetText();

            this.ResetColumnNames(ref dg1);
        }

        /// <summary>
        /// 返回导出列表
        /// </summary>
        /// <param name="sDate"></param>
        /// <param name="chkbox"></param>
        /// <returns></returns>
        public MyC1FlexGrid GetExportList(string sDate, int chkbox)
        {
            // Loads the given date with @p_iType 2 and returns this form's own grid, so the caller
            // reads and can change the same grid object.
            this.dateTimePicker1.Value = Convert.ToDateTime(sDate);
            getdata(2);
            return dg1;
        }
    }
}

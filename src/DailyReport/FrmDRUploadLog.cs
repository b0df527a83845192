/*
 * Builds a read-only grid that fills the window and, on Load, queries
 * dbo.COST_DailyReport_UploadLog with the report id as a parameter and binds the rows to the grid.
 * It then hands the grid to ResetColumnNames and Common.SetSerial.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace DailyReport.DailyReport
{
    /// <summary>The upload history of one report (the report's ID in ID), newest first.</summary>
    public class FrmDRUploadLog : ZhiBanCommon.Form
    {
        public string ID = "";

        private ZhiBanCommon.MyC1FlexGrid dg1;

        public FrmDRUploadLog()
        {
            InitializeComponent();
        }

        private void InitializeComponent()
        {
            this.dg1 = new ZhiBanCommon.MyC1FlexGrid();
            this.SuspendLayout();
            this.dg1.AllowEditing = false;
            this.dg1.AutoResize = true;
            this.dg1.Dock = DockStyle.Fill;
            this.dg1.Name = "dg1";
            this.ClientSize = new System.Drawing.Size(760, 360);
            this.Controls.Add(this.dg1);
            this.Name = "FrmDRUploadLog";
            this.Text = "上报日志";
            this.Load += new EventHandler(this.FrmDRUploadLog_Load);
            this.ResumeLayout(false);
        }

        private void FrmDRUploadLog_Load(object sender, EventArgs e)
        {
            string sql = "select istatus, dCreateDate, cLog, cZBVersion, cModuleVersion, cDBVersion, cIP, cUploader "
                       + "from dbo.COST_DailyReport_UploadLog where DRTVID=@ID order by dCreateDate desc";
            // ID must already hold a decimal string before the form loads, because the default
            // empty string makes Convert.ToDecimal throw.
            dg1.DataSource = Common.Data.GetDataTable(sql, new SqlParameter("@ID", Convert.ToDecimal(ID)));
            ResetColumnNames(ref dg1);
            Common.SetSerial(dg1);
        }
    }
}

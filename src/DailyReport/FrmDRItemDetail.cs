/*
 * Shows one item's values and memos for one report type, from the first day of m_dDate's month
 * through m_dDate, oldest first, in a read-only grid. The caller sets m_dDate, m_iType,
 * m_cItemCode and m_cItemName before the form loads. The Load handler titles the window with the
 * name and date, runs one parameterised query and binds its table to the grid.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Windows.Forms;

namespace DailyReport.DailyReport
{
    /// <summary>
    /// The item's daily values in the reports of one type, from the first of the month to the
    /// report's date.
    /// </summary>
    public class FrmDRItemDetail : ZhiBanCommon.Form
    {
        public DateTime m_dDate;
        public int m_iType = 0;
        public string m_cItemCode = "";
        public string m_cItemName = "";

        private ZhiBanCommon.MyC1FlexGrid dg1;

        public FrmDRItemDetail()
        {
            InitializeComponent();
        }

        private void InitializeComponent()
        {
            this.dg1 = new ZhiBanCommon.MyC1FlexGrid();
            this.SuspendLayout();
            this.dg1.AllowEditing = false;
            this.dg1.Dock = DockStyle.Fill;
            this.dg1.Name = "dg1";
            this.ClientSize = new System.Drawing.Size(520, 400);
            this.Controls.Add(this.dg1);
            this.Name = "FrmDRItemDetail";
            this.Text = "查看明细";
            this.Load += new EventHandler(this.FrmDRItemDetail_Load);
            this.ResumeLayout(false);
        }

        private void FrmDRItemDetail_Load(object sender, EventArgs e)
        {
            this.Text = m_cItemName + " " + m_dDate.ToString("yyyy-MM-dd");
            string sql = "select V.DailyDate 日期, D.iValue 数值, D.cMemo 备注 "
                       + "from dbo.COST_DailyReport_ValueDetail D "
                       + "inner join dbo.COST_DailyReport_Value V on D.DRTVID=V.ID "
                       + "inner join dbo.COST_DailyReport_Item I on D.ItemID=I.ID "
                       + "where V.iType=@Type and I.cCode=@ItemCode and V.DailyDate>=@Begin and V.DailyDate<=@Date "
                       + "order by V.DailyDate";
            DataTable dt = Common.Data.GetDataTable(sql,
                new SqlParameter("@Type", m_iType),
                new SqlParameter("@ItemCode", m_cItemCode),
                new SqlParameter("@Begin", new DateTime(m_dDate.Year, m_dDate.Month, 1)),
                new SqlParameter("@Date", m_dDate.Date));
            dg1.DataSource = dt;
            ResetColumnNames(ref dg1);
            Common.SetSerial(dg1);
        }
    }
}

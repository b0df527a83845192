/*
 * Three of the module's forms are driven on the shared UI thread through Ui.Run. Each test first
 * calls Ui.Reset, which also clears Data's registered tables and statements, so registrations must
 * come after it. It then gives Data tables keyed by the name found in a query, opens a form, and
 * presses its buttons or calls its handlers by name. The assertions check grid cells, the SQL text
 * that Data recorded, and the message-box texts that Ui's timer collected while answering each box
 * with OK.
 */
using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using DailyReport.DailyReport;
using Xunit;
using Data = TELLEVAN.DataBase.Data;

public class ScreenTests
{
    // 查询 fills the day list from the list procedure; a click on a day fills that day's reports;
    // 删除 of an unsubmitted day report asks with the host's text, then deletes the day's report;
    // 删除 of another type's report is refused and deletes nothing.
    [Fact]
    public void DayListQueryAndDayClickFillTheGrids()
    {
        Ui.Run(() =>
        {
            Ui.Reset();
            // LoadTexts is non-public and static, so it is reached by reflection, with null as
            // both target and arguments. It runs before the form is built, so the form can show
            // the message texts that are checked below.
            Type.GetType("ZhiBan.Program, ZhiBan").GetMethod("LoadTexts", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, null);
            // The one-cell table gives 2026-12-14 as the query's end date, and the expected
            // statement starts the range on the first of that month, 2026-12-01.
            Data.Register("DATEADD", Ui.Table("d", new object[] { "2026-12-14" }));
            Data.Register("HD_sp_DailyReport_GetDRList_Left", Ui.Table("日期,星期,状态,日报表状态编号,星期中文",
                new object[] { "2026-12-13", "Sun", "已提交", "3", "星期日" }, new object[] { "2026-12-14", "Mon", "未汇总", "0", "星期一" }));
            Data.Register("COST_DailyReport_Value", Ui.Table("ID,类型编号,类型,状态编号,状态",
                new object[] { "5", "0", "日报表", "1", "未提交" }, new object[] { "6", "2", "月调整", "1", "未提交" }));
            var form = new FrmDRList();
            form.Show();
            Ui.Field<Button>(form, "btnQuery").PerformClick();

            var left = Ui.Field<ZhiBanCommon.MyC1FlexGrid>(form, "dgLeft");
            // Three rows are the fixed header row plus the two registered days, so data starts at
            // row 1 and row 2 holds the second day.
            Assert.Equal(3, left.Rows.Count);
            Assert.Equal("2026-12-14", left[2, "日期"]);
            Assert.Contains(Ui.Sent(), s => s.StartsWith("dbo.HD_sp_DailyReport_GetDRList_Left @p_BeginDate='2026-12-01',@p_EndDate='2026-12-14'"));

            // Row 1 is 2026-12-13; after the click, the last statement carries that date as
            // 'yyyy-MM-dd 00:00:00'.
            left.Select(1, 2);
            Ui.Call(form, "dgLeft_Click");
            var right = Ui.Field<ZhiBanCommon.MyC1FlexGrid>(form, "dgRight");
            Assert.Equal("日报表", right[1, "类型"]);
            Assert.Contains("DailyDate='2026-12-13 00:00:00'", Ui.Sent().Last());

            // Row 2 is the 月调整 entry (type number 2), so the delete must stop at the refusal text
            // and send no statement starting with "delete".
            right.Select(2, right.Cols.IndexOf("类型"));
            Ui.Call(form, "删除ToolStripMenuItem_Click");
            Assert.Equal(new[] { "日报表的状态为未提交时，才允许删除！" }, Ui.Messages);
            Assert.DoesNotContain(Ui.Sent(), s => s.StartsWith("delete"));

            // Cleared so the next assertion sees only the two boxes shown by the accepted delete.
            Ui.Messages.Clear();
            right.Select(1, right.Cols.IndexOf("类型"));
            Ui.Call(form, "删除ToolStripMenuItem_Click");
            Assert.Equal(new[] { "确定要删除日报表吗?", "删除成功！" }, Ui.Messages);
            // The type 0 and status 1 in the statement come from the selected row's 类型编号 and 状态编号.
            Assert.Contains("delete from dbzhiban.dbo.COST_DailyReport_Value where iType=0 and istatus=1 and DailyDate='2026-12-13 00:00:00'", Ui.Sent());
        });
    }

    // 保存 deletes the stored values and inserts the grid's, percentages divided back by 100.
    [Fact]
    public void BaseDataSaveSendsDeleteAndInserts()
    {
        Ui.Run(() =>
        {
            Ui.Reset();
            Data.Register("COST_BaseItem", Ui.Table("cCode,名称,单位,数据,备注,类型,itype,小数位",
                new object[] { "A01", "进尺", "m", "12.5", "", "日报", "2", "2" }, new object[] { "A02", "回收率", "%", "95", "x", "日报", "2", "2" }));
            var form = new FrmBaseDataSet();
            form.Show();
            var grid = Ui.Field<ZhiBanCommon.MyC1FlexGrid>(form, "dg1");
            // Only A01 changes, from 12.5 to 20; A02 keeps its loaded 95.
            grid[1, "数据"] = "20";
            // Loading the form has already recorded queries; clearing them, under the same lock
            // Ui.Sent uses, makes the delete the first statement.
            lock (Data.Statements) Data.Statements.Clear();
            Ui.Field<Button>(form, "btnSave").PerformClick();

            Assert.Equal("delete from dbo.COST_BaseItem_Value where iSource=0", Ui.Sent()[0]);
            Assert.Equal("insert into dbo.COST_BaseItem_Value(iSource,cCode,iValue,cMemo) values(0,'A01',20,'')", Ui.Sent()[1]);
            // A02's unit is %, so its 95 is stored as 95 / 100 = 0.95, while A01 (unit m) keeps 20
            // as typed.
            Assert.Equal("insert into dbo.COST_BaseItem_Value(iSource,cCode,iValue,cMemo) values(0,'A02',0.95,'x')", Ui.Sent()[2]);
            Assert.Contains("保存成功！", Ui.Messages);
        });
    }

    // 电费附表: 度数 typed into a row and left for another row recomputes that row's 电费 and the
    // 当日合计 row's totals.
    [Fact]
    public void ElectricityEditRecomputesTheRowAndTheTotals()
    {
        Ui.Run(() =>
        {
            Ui.Reset();
            // 0.85 is the rate the form reads; 300 × 0.85 gives the 255 asserted for the edited
            // row.
            Data.Register("COST_BaseItem_Value", Ui.Table("iValue", new object[] { "0.85" }));
            Data.Register("HD_sp_DailyReport_GetScheduleElectricityFees", Ui.Table("部门,度数,面积,单位度数,电费,基本/电损,合计电费,备注,部门编号,是否隐藏",
                new object[] { "当日合计", "560", "", "", "476", "32", "508", "", "1", "1" },
                new object[] { "机台A组", "350", "120", "2.92", "297.5", "20", "317.5", "", "101", "1" },
                new object[] { "机台B组", "210", "80", "2.63", "178.5", "12", "190.5", "", "102", "1" }));
            var form = new FrmScheduleElectricityFees { m_date = new DateTime(2026, 12, 13), m_operate = 1 };
            form.Show();
            var grid = Ui.Field<ZhiBanCommon.MyC1FlexGrid>(form, "dg1");
            // The flex grid keeps a private DataGridView named view. Editing goes through it so
            // that the form's edit-end handling runs as it would for a user.
            var view = (DataGridView)typeof(C1.Win.C1FlexGrid.C1FlexGrid).GetField("view", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).GetValue(grid);
            int column = grid.Cols.IndexOf("度数");
            // DataGridView's indexer takes the column first; row 3 here is 机台B组, the same index as
            // grid row 3.
            view.CurrentCell = view[column, 3];
            view.BeginEdit(true);
            view.EditingControl.Text = "300";
            // Moving to another row ends the edit and commits 300. The recompute then runs from
            // window messages, hence the pumping that follows.
            view.CurrentCell = view[column, 2];
            Ui.PumpUntil(() => Convert.ToDecimal(grid[1, "度数"]) == 650);

            Assert.Equal(255m, Convert.ToDecimal(grid[3, "电费"]));
            // The 当日合计 row sums the data rows: 350 + 300 = 650, 120 + 80 = 200, 297.5 + 255 =
            // 552.5.
            Assert.Equal(new[] { 650m, 200m, 552.5m }, new[] { "度数", "面积", "电费" }.Select(c => Convert.ToDecimal(grid[1, c])));
        });
    }
}

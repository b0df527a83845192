/*
 * These xUnit tests drive FrmDRCollect through its buttons and handlers inside Ui.Run, with tables
 * registered on Data under the names of the procedures and tables the form uses. They then check
 * the grid, the messages shown and the SQL text that Ui.Sent records. Each test starts with
 * Ui.Reset and builds its answers from the three-item Report table. It opens the form through Open
 * with a collect mode and report ID, and reads the grid through MyC1FlexGridAccess.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1FlexGrid;
using DailyReport.DailyReport;
using Xunit;
using Data = TELLEVAN.DataBase.Data;

public class CollectTests
{
    /// <summary>
    /// These are the report's column names in order, comma-separated as Ui.Table takes them; each
    /// row of Report gives one value for each of these twenty names.
    /// </summary>
    const string Columns = "类别,项目,单位,当日,当月,本年,上年,上年同期,备注,ID,ItemCode2,cFormula,cUseFormula,FormulaValue,iDecimalDigit2,bModify2,cFree3,align1,iBold1,iColSpan1";

    // Three items of a day report: footage, shifts, and footage per shift as a formula.
    static DataTable Report(string footage)
    {
        // The footage argument fills only 当日 of D001. D002 has 4 shifts and D003's formula divides
        // D001 by D002, so a footage of 20 gives 20 / 4 = 5 in the third row.
        return Ui.Table(Columns,
            new object[] { "钻探", "进尺", "m", footage, "", "", "", "", "", "1", "D001", "", "", "", "2", "1", "0", "0", "0", "1" },
            new object[] { "钻探", "台班", "台班", "4", "", "", "", "", "", "2", "D002", "", "", "", "2", "1", "0", "0", "0", "1" },
            new object[] { "钻探", "台效", "m/台班", "", "", "", "", "", "", "3", "D003", "~D001~/~D002~", "", "", "2", "0", "0", "0", "0", "1" });
    }

    static MyC1FlexGridAccess Open(int mode, decimal id)
    {
        // The date is fixed so the sent procedure calls can be matched by their @p_Date text. The
        // mode goes to m_iCollectType (1 汇总, 2 修改, 3 view, as the tests name them), and an ID of
        // -1 is the unsaved report that the submit test relies on.
        var form = new FrmDRCollect { m_iType = 0, m_iCollectType = mode, m_dDate = new DateTime(2026, 12, 13), m_DRID = id };
        form.Show();
        return new MyC1FlexGridAccess(form);
    }

    sealed class MyC1FlexGridAccess
    {
        public readonly FrmDRCollect Form;
        public MyC1FlexGridAccess(FrmDRCollect form) { Form = form; }
        /// <summary>
        /// Looks up the form's dg1 field each time it is read.
        /// </summary>
        public ZhiBanCommon.MyC1FlexGrid Grid { get { return Ui.Field<ZhiBanCommon.MyC1FlexGrid>(Form, "dg1"); } }
    }

    // 汇总: the rate dialog, then the collect procedure in the background fills the grid.
    [Fact]
    public void CollectFillsTheGridFromTheCollectProcedure()
    {
        Ui.Run(() =>
        {
            Ui.Reset();
            Data.Register("COST_DailyReport_Value", Ui.Table("v", new object[] { "1" }));
            // A Report with an empty 当日 is registered for the opening of the form and replaced
            // with 10 afterwards, so a 当日 of 10 is expected to come only from the collect that
            // btnCollect starts.
            Data.Register("HD_sp_DailyReport_Collect", Report(""));
            var f = Open(1, -1);
            Data.Register("HD_sp_DailyReport_Collect", Report("10"));
            // Answers the rate dialog that the collect opens by entering 6.5, which the assertion
            // later finds as @p_HuiLv.
            Ui.OnForm<FrmHUILV>(d => { Ui.Field<TextBox>(d, "txtHuiLv").Text = "6.5"; Ui.Field<Button>(d, "btnOK").PerformClick(); });
            Ui.Field<Button>(f.Form, "btnCollect").PerformClick();
            // The collect runs in the background, so the test pumps messages until the grid shows
            // the new value before asserting.
            Ui.PumpUntil(() => Convert.ToString(f.Grid[1, "当日"]) == "10");

            // Four rows means the header row and the three items.
            Assert.Equal(4, f.Grid.Rows.Count);
            Assert.Equal("10", Convert.ToString(f.Grid[1, "当日"]));
            Assert.Contains(Ui.Sent(), s => s.StartsWith("dbo.HD_sp_DailyReport_Collect @p_Date='2026-12-13 00:00:00',@p_Type=0,@p_Collect=1") && s.EndsWith("@p_HuiLv=6.5"));
            Assert.True(Ui.NoMessageBoxOpen());
        });
    }

    // 修改: an edited value recomputes the formula rows; 保存 sends the edited value.
    [Fact]
    public void EditRecomputesFormulasAndSaveSendsTheValue()
    {
        Ui.Run(() =>
        {
            Ui.Reset();
            Data.Register("HD_sp_DailyReport_Collect", Report("10"), Ui.Table("memo", new object[] { "" }));
            Data.Register("COST_DailyReport_Value", Ui.Table("rate", new object[] { "1" }));
            Data.Register("HD_sp_DailyReport_Save", Ui.Table("id", new object[] { "7" }));
            var f = Open(2, 5);

            // Sets D001's 当日 to 20 and raises the after-edit handler for row 1, column 4, as an
            // edit in the grid would; D003 should then read 20 / 4 = 5.
            f.Grid[1, "当日"] = "20";
            Ui.Call(f.Form, "dg1_AfterEdit", new RowColEventArgs(1, 4));
            Assert.Equal("5", Convert.ToString(f.Grid[3, "当日"]));

            Ui.Field<Button>(f.Form, "btnSave").PerformClick();
            // Single fails the test unless exactly one save call was sent; the edited value is
            // expected written with two decimals.
            var save = Ui.Sent().Single(s => s.StartsWith("dbo.HD_sp_DailyReport_Save"));
            Assert.Contains("<ValueDetail ItemID=\"1\" iValue=\"20.00\"", save);
            Assert.Contains("保存成功！", Ui.Messages);
        });
    }

    // 提交 is refused before the report is saved, and for a report in another status than 1, whose
    // text the refusal names.
    [Fact]
    public void SubmitRefusesUnsavedAndSubmittedReports()
    {
        Ui.Run(() =>
        {
            Ui.Reset();
            Data.Register("HD_sp_DailyReport_Collect", Report("10"), Ui.Table("memo", new object[] { "" }));
            Data.Register("COST_DailyReport_Value", Ui.Table("v", new object[] { "1" }));
            var f = Open(2, -1);
            // Called directly while m_DRID is still -1, the submit must stop at the unsaved check.
            Ui.Call(f.Form, "btnSubmit_Click");
            Assert.Contains("提交失败，请先保存汇总数据！", Ui.Messages);

            f.Form.m_DRID = 5;
            // With an ID set, the status lookup answers 已提交, and the refusal must quote both the
            // date box's text and that status; neither attempt may send the submit procedure.
            Data.Register("sb_NormalType", Ui.Table("cText", new object[] { "已提交" }));
            Ui.Call(f.Form, "btnSubmit_Click");
            Assert.Contains("提交失败," + Ui.Field<TextBox>(f.Form, "txtDate").Text + "的日报表已提交", Ui.Messages);
            Assert.DoesNotContain(Ui.Sent(), s => s.Contains("HD_sp_DailyReport_Submit"));
        });
    }

    // 审批流程 of a report opened to view: the grid beside the button holds the flow that the batch
    // selects after setting its variable, the 提交日报 row and the approval steps.
    [Fact]
    public void ApprovalFlowShowsTheSubmitRowAndTheSteps()
    {
        Ui.Run(() =>
        {
            Ui.Reset();
            Data.Register("HD_sp_DailyReport_DRSearch", Report("10"), Ui.Table("memo", new object[] { "" }));
            // The form's batch selects ApproverID into @sysFlStID for report 42, which the last
            // assertion finds in the sent text.
            Data.Register("COST_DailyReport_Value", Ui.Table("ApproverID,iExchangeRate", new object[] { "9", "6.9" }));
            Data.Register("oo_StepState", Ui.Table("顺序,岗位,意见说明,操作时间",
                new object[] { "0", "统计员", "提交日报", "2026-12-13 18:20:05" },
                new object[] { "1", "项目经理", "同意", "2026-12-14 09:12:40" }));
            var f = Open(3, 42);
            Ui.Field<Button>(f.Form, "btnShenPiStatus_SP").PerformClick();

            var flow = Ui.Field<ZhiBanCommon.MyC1FlexGrid>(f.Form, "dg");
            Assert.True(flow.Visible);
            // Three rows means the header and the two registered steps, with the 提交日报 step first.
            Assert.Equal(3, flow.Rows.Count);
            Assert.Equal("提交日报", Convert.ToString(flow[1, "意见说明"]));
            Assert.Equal("项目经理", Convert.ToString(flow[2, "岗位"]));
            Assert.Contains(Ui.Sent(), s => s.Contains("select @sysFlStID=ApproverID from COST_DailyReport_Value where ID = 42"));
        });
    }
}

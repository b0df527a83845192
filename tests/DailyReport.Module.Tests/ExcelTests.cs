/*
 * xUnit tests that drive the daily-report forms through their buttons and handlers, then check the
 * workbooks written and the strings in Ui.Sent(). Each test runs its body inside Ui.Run and starts
 * with Ui.Reset. Input comes from a host example folder registered through ZhiBan.Program.Load, or
 * from tables given to Data.Register. Workbooks are built and read with NPOI's HSSF classes, and
 * the batch import opens its file through Excel interop.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using DailyReport.DailyReport;
using NPOI.HSSF.UserModel;
using Xunit;
using Data = TELLEVAN.DataBase.Data;
using Excel = Microsoft.Office.Interop.Excel;

public class ExcelTests
{
    /// <summary>
    /// Each call makes a fresh folder named with a 32-hex-digit Guid, so tests that reuse a file
    /// name never meet each other's files.
    /// </summary>
    static string TempFile(string name)
    {
        var folder = Path.Combine(Path.GetTempPath(), "excel-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(folder);
        return Path.Combine(folder, name);
    }

    /// <summary>A file of the host's example folders.</summary>
    static string Example(params string[] names)
    {
        // The base directory goes up five levels and into host, then into the given names. For
        // example, Example("example", "科目余额.xls") becomes
        // base/../../../../../host/example/科目余额.xls. GetFullPath then resolves the "..".
        return Path.GetFullPath(Path.Combine(new[] { AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "host" }.Concat(names).ToArray()));
    }

    /// <summary>Registers an example folder's tables, as ZhiBan.exe does.</summary>
    static void LoadExample(string folder)
    {
        // The method is found by reflection as a non-public static Load on the assembly-qualified
        // type. If that type cannot be found, GetType returns null and this line throws.
        Type.GetType("ZhiBan.Program, ZhiBan").GetMethod("Load", BindingFlags.NonPublic | BindingFlags.Static).Invoke(null, new object[] { Example(folder) });
    }

    // 汇总 of a month adjustment imports the example 科目余额 workbook: the balance table is emptied
    // and the accounts above 总计 are sent.
    [Fact]
    public void MonthCollectImportsTheBalanceWorkbook()
    {
        Ui.Run(() =>
        {
            Ui.Reset();
            LoadExample("example-month");
            var form = new FrmDRCollect { m_iType = 1, m_iCollectType = 1, m_dDate = new DateTime(2025, 2, 28), m_DRID = -1 };
            form.Show();
            Ui.OnForm<FrmHUILV>(d => { Ui.Field<TextBox>(d, "txtHuiLv").Text = "6.9"; Ui.Field<Button>(d, "btnOK").PerformClick(); });
            Ui.OnFileDialog(Example("example", "科目余额.xls"));
            Ui.Field<Button>(form, "btnCollect").PerformClick();
            // The awaited text carries m_dDate at midnight as '2025-02-28 00:00:00', followed by
            // the two type values, both set to 1 on the form.
            Ui.PumpUntil(() => Ui.Sent().Any(s => s.StartsWith("dbo.HD_sp_DailyReport_Collect @p_Date='2025-02-28 00:00:00',@p_Type=1,@p_Collect=1")));

            Assert.Contains("truncate table dbo.COST_SubjectBalance", Ui.Sent());
            // Single fails unless exactly one string holds the balance XML.
            var balance = Ui.Sent().Single(s => s.Contains("<SubjectBalance>"));
            Assert.Contains("<ValueDetail cCode=\"6401\" CurrencyType=\"人民币\" Direction1=\"借\" InitialBalance=\"0\"", balance);
            // 6900 is the 1000 original amount at the 6.9 rate typed into the FrmHUILV dialog.
            Assert.Contains("CurrencyType=\"美元\" Direction1=\"借\" InitialBalance=\"6900\" Initialoriginal=\"1000\"", balance);
            Assert.DoesNotContain("9999", balance);
        });
    }

    // 导出 of a viewed day report writes the example report's visible columns and its memo into a
    // workbook; 导出全部 gives the screen its culture back; 查看明细 on its 材料费 lists the item's
    // detail rows, date first.
    [Fact]
    public void DayReportExportWritesTheReportsValues()
    {
        Ui.Run(() =>
        {
            Ui.Reset();
            LoadExample("example-collect");
            var form = new FrmDRCollect { m_iType = 0, m_iCollectType = 3, m_dDate = new DateTime(2025, 3, 14), m_DRID = 42 };
            form.Show();
            var path = TempFile("日报表.xls");
            // The memo holds & and <, so the check on the last row also shows that these
            // characters come back unescaped.
            Ui.Field<RichTextBox>(form, "txtMemo").Text = "三号孔终孔 A&B<C";
            Ui.OnFileDialog(path);
            Ui.Field<Button>(form, "btnExport").PerformClick();

            HSSFWorkbook book;
            using (var stream = File.OpenRead(path)) book = new HSSFWorkbook(stream);
            var row = book.GetSheetAt(0).GetRow(1);
            Assert.Equal("进尺", row.GetCell(1).StringCellValue);
            // Range(2, 6) covers columns 2 to 7 of the 进尺 row, which gives six values.
            Assert.Equal(new[] { 40.0, 180, 520, 610, 1480, 1322 }, Enumerable.Range(2, 6).Select(c => row.GetCell(c).NumericCellValue));
            Assert.Equal(13.33, book.GetSheetAt(0).GetRow(3).GetCell(2).NumericCellValue);
            // LastRowNum is zero-based and names the sheet's last row, where column 0 must hold
            // the memo.
            Assert.Equal("三号孔终孔 A&B<C", book.GetSheetAt(0).GetRow(book.GetSheetAt(0).LastRowNum).GetCell(0).StringCellValue);
            // 520 is the same value the export wrote to column 4 of the 进尺 row.
            Assert.Contains(Ui.Sent(), s => s.StartsWith("INSERT into COST_DailyReport_ValueTotalized") && s.Contains("'D001',520,"));
            // The culture is taken before 导出全部, so the assert after it shows the click leaves the
            // thread's culture as it found it.
            var culture = System.Threading.Thread.CurrentThread.CurrentCulture;
            Ui.OnFileDialog(TempFile("全部.xls"));
            Ui.Field<Button>(form, "btnExportALL").PerformClick();
            Assert.Equal(culture, System.Threading.Thread.CurrentThread.CurrentCulture);

            var grid = Ui.Field<ZhiBanCommon.MyC1FlexGrid>(form, "dg1");
            // Row 0 is the header and is skipped. Single throws unless exactly one row has
            // ItemCode2 D157.
            grid.Select(Enumerable.Range(1, grid.Rows.Count - 1).Single(r => Convert.ToString(grid[r, "ItemCode2"]) == "D157"), 1);
            string[] columns = null;
            object[] first = null;
            Ui.OnForm<FrmDRItemDetail>(d =>
            {
                var detail = Ui.Field<ZhiBanCommon.MyC1FlexGrid>(d, "dg1");
                // Column 0 is skipped, so only named data columns and the first data row are
                // captured.
                columns = Enumerable.Range(1, detail.Cols.Count - 1).Select(c => detail.Cols[c].Name).ToArray();
                first = Enumerable.Range(1, detail.Cols.Count - 1).Select(c => detail[1, c]).ToArray();
                d.Close();
            });
            Ui.Call(form, "查看明细ToolStripMenuItem_Click");
            // columns and first stay null unless the FrmDRItemDetail callback ran, so these
            // asserts also prove the dialog opened.
            Assert.Equal(new[] { "日期", "数值", "备注" }, columns);
            Assert.Equal(new object[] { "2025-03-01", "1210.5", "钻头" }, first);
        });
    }

    // 批量导入历史日报表 reads the workbook's item codes and day rows into the batch-save call.
    [Fact]
    public void BatchImportSendsTheWorkbooksValues()
    {
        Ui.Run(() =>
        {
            Ui.Reset();
            var path = TempFile("history.xls");
            var book = new HSSFWorkbook();
            var sheet = book.CreateSheet("日报");
            // There are three header rows (names, codes, units) and then two day rows keyed by
            // yyyyMMdd text. The second row's 台班 value is the text "5", not a number.
            var rows = new[] { new object[] { "项目", "进尺", "台班" }, new object[] { "项目", "D001", "D002" }, new object[] { "项目", "m", "台班" },
                               new object[] { "20261201", 10.0, 4.0 }, new object[] { "20261202", 12.5, "5" } };
            for (int r = 0; r < rows.Length; r++)
                for (int c = 0; c < 3; c++)
                {
                    // GetRow returns null for a row not yet created, so the first cell of each row
                    // creates it.
                    var cell = (sheet.GetRow(r) ?? sheet.CreateRow(r)).CreateCell(c);
                    // Doubles become numeric cells and everything else becomes text cells, which
                    // gives the import one text value among numbers.
                    if (rows[r][c] is double) cell.SetCellValue((double)rows[r][c]); else cell.SetCellValue((string)rows[r][c]);
                }
            using (var stream = File.Create(path)) book.Write(stream);
            Data.Register("HD_sp_DailyReport_BatchImportSave", Ui.Table("result", new object[] { "" }));

            var app = new Excel.ApplicationClass();
            var workbook = app.Workbooks.Open(path);
            var first = (Excel.Worksheet)workbook.Worksheets[1];
            // The private static handler is called directly with the open workbook and its first
            // sheet. The 3 comes back as @P_PersonID=3 in the save call.
            var answer = (string)typeof(FrmDRList).GetMethod("BatchImportDR_Click", BindingFlags.NonPublic | BindingFlags.Static)
                .Invoke(null, new object[] { app, workbook, first, 3 });

            Assert.Equal("导入成功！", answer);
            var save = Ui.Sent().Single(s => s.StartsWith("dbo.HD_sp_DailyReport_BatchImportSave"));
            // rowIndex counts sheet rows from 1, so zero-based rows 3 and 4 appear as 4 and 5.
            // 20261201 is parsed to 2026-12-01 00:00:00, and 10.0 is written as 10.
            Assert.Contains("<ValueDetail rowIndex=\"4\" sDailyDate=\"20261201\" DailyDate=\"2026-12-01 00:00:00\" ItemCode=\"D001\" iValue=\"10\" />", save);
            // The text cell "5" arrives as iValue 5, the same as a numeric cell would.
            Assert.Contains("<ValueDetail rowIndex=\"5\" sDailyDate=\"20261202\" DailyDate=\"2026-12-02 00:00:00\" ItemCode=\"D002\" iValue=\"5\" />", save);
            Assert.Contains("<ItemCodes>D001,D002</ItemCodes>", save);
            Assert.EndsWith(",@P_PersonID=3", save);
        });
    }

    // The staff schedule's preview 导出 writes the grid's departments and headcounts into a workbook.
    [Fact]
    public void ScheduleExportWritesTheGridsValues()
    {
        Ui.Run(() =>
        {
            Ui.Reset();
            // The headcounts are registered as strings. For 钻探二队, 8 plus 2 gives the 10 in 合计.
            Data.Register("HD_sp_DailyReport_GetScheduleArtificial", Ui.Table("车间部门,生产工人人数,非生产工人人数,合计,部门编号,是否隐藏",
                new object[] { "钻探一队", "12", "3", "15", "001", "1" }, new object[] { "钻探二队", "8", "2", "10", "002", "1" }));
            var form = new FrmScheduleArtificial { m_date = new DateTime(2026, 12, 13), m_operate = 2 };
            form.Show();
            var path = TempFile("人员附表.xls");
            Ui.OnFileDialog(path);
            Ui.Field<Button>(form, "btnExport").PerformClick();

            HSSFWorkbook book;
            using (var stream = File.OpenRead(path)) book = new HSSFWorkbook(stream);
            var sheet = book.GetSheet("人员附表");
            Assert.Equal("车间部门", sheet.GetRow(0).GetCell(0).StringCellValue);
            // Row 0 holds the headers, so 钻探二队, the second registered row, is on row 2.
            Assert.Equal("钻探二队", sheet.GetRow(2).GetCell(0).StringCellValue);
            // NumericCellValue throws for a text cell, so these asserts show the export wrote the
            // string headcounts as numbers. Column 3 is 合计.
            Assert.Equal(8, sheet.GetRow(2).GetCell(1).NumericCellValue);
            Assert.Equal(10, sheet.GetRow(2).GetCell(3).NumericCellValue);
        });
    }
}

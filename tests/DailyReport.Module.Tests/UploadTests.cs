/*
 * Tests the daily report upload end to end against a local TCP service that saves each received
 * file under a temporary folder. StartService finds a free loopback port and serves on a
 * background thread, and NewFolder gives each test its own empty folder. The first test calls both
 * proxies directly and compares the stored bytes. The second registers query results by name with
 * Data, clicks the form's report button, then checks the CSV contents, the local copies and the
 * SQL statements recorded by Ui.
 */
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using DailyReport.DailyReport;
using Xunit;
using Data = TELLEVAN.DataBase.Data;

public class UploadTests
{
    /// <summary>Starts the stand-in service on a free loopback port; returns "127.0.0.1:port".</summary>
    static string StartService(string folder)
    {
        // Binding to port 0 lets the OS pick a free port; the probe is stopped so that
        // UploadService.Start can bind the same port.
        var probe = new TcpListener(IPAddress.Loopback, 0);
        probe.Start();
        int port = ((IPEndPoint)probe.LocalEndpoint).Port;
        probe.Stop();
        var listener = UploadService.Start(port);
        // The serving thread is a background thread, so it does not keep the test process alive
        // after the test returns.
        new Thread(() => UploadService.Serve(listener, folder)) { IsBackground = true }.Start();
        return "127.0.0.1:" + port;
    }

    static string NewFolder()
    {
        var folder = Path.Combine(Path.GetTempPath(), "upload-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(folder);
        return folder;
    }

    // Both proxies send the five files to the service, which stores them as they were sent.
    [Fact]
    public void ProxiesDeliverTheFiveFilesIntact()
    {
        Ui.Run(() =>
        {
            var folder = NewFolder();
            var address = StartService(folder);
            // Each file carries its own row number, so if the service stored a file under the
            // wrong name, the byte comparison would fail.
            var files = Enumerable.Range(1, 5).Select(i => Encoding.UTF8.GetBytes("项目,值\r\n" + i + ",1.5\r\n")).ToArray();

            var direct = new global::DailyReport.DailyReport_Service.DailyReport_Service(address);
            Assert.Equal("1", direct.ERP2BW("P01", files[0], files[1], files[2], files[3], files[4]));
            var relay = new global::DailyReport.RallaLia_LanService.RallaLia_LanService(address);
            // The relay proxy takes an extra leading address argument. A return value of "1" is
            // the success result checked for both proxies.
            Assert.Equal("1", relay.ERP2BW("10.0.0.1", "P02", files[0], files[1], files[2], files[3], files[4]));

            // The suffix order follows the order of the five file arguments, so names[i] pairs
            // with files[i].
            var names = new[] { ".csv", ".renyuan.csv", ".dianfei.csv", ".cailiao.csv", ".log.csv" };
            for (int i = 0; i < 5; i++)
            {
                // Each upload lands in a subfolder named after the code passed to ERP2BW, here P01
                // and P02.
                Assert.Equal(files[i], File.ReadAllBytes(Path.Combine(folder, "P01", "P01" + names[i])));
                Assert.Equal(files[i], File.ReadAllBytes(Path.Combine(folder, "P02", "P02" + names[i])));
            }
        });
    }

    // 上报 writes the five CSV files of the chosen report, its first row's formula worked out too,
    // sends them, and records status and log.
    [Fact]
    public void UploadWritesSendsAndLogsTheReport()
    {
        Ui.Run(() =>
        {
            Ui.Reset();
            var folder = NewFolder();
            var address = StartService(folder);
            // The single row is ticked ("True") and has ID 5, which must reappear later in the
            // status update's "where ID in(5)".
            Data.Register("HD_sp_DailyReport_GetDRReportList", Ui.Table("选择,ID,日期,类型,状态,上报次数,最后上报人,最后上报时间,审核人,审核时间",
                new object[] { "True", "5", "2026-12-13", "日报表", "已审批", "0", "", "", "admin", "" }));
            Data.Register("sb_Company", Ui.Table("cProfit", new object[] { "P01" }));
            Data.Register("getdate", Ui.Table("d", new object[] { "2026-12-14" }));
            Data.Register("COST_DailyReport_Value", Ui.Table("DailyDate,dCancelUploadDate,dUploadDate", new object[] { "2026-12-13", "", "2026-12-14 10:00:00" }));
            // D003's formula uses the 当日 values, 10 / 4, and gives the 2.5 expected in the report
            // row. D001 and D002 are written from 300 and 120 with two decimals.
            Data.Register("HD_sp_DailyReport_DRSearch", Ui.Table("一级项目,项目,单位,当日,调整后,月调整前,年调整前,ItemCode2,cFormula,cUseFormula,FormulaValue,iDecimalDigit2,cFree3,年调整后,bModify2",
                new object[] { "台效", "台效", "m/台班", "", "", "", "", "D003", "~D001~/~D002~", "", "", "2", "0", "", "0" },
                new object[] { "进尺", "进尺", "m", "10", "300", "300", "3000", "D001", "", "", "", "2", "0", "3000", "1" },
                new object[] { "台班", "台班", "台班", "4", "120", "120", "1200", "D002", "", "", "", "2", "0", "1200", "1" }));
            Data.Register("HD_sp_DailyReport_GetScheduleArtificial", Ui.Table("车间部门,生产工人人数", new object[] { "钻探一队", "12" }));
            Data.Register("HD_sp_DailyReport_GetScheduleElectricityFees", Ui.Table("部门,电费", new object[] { "钻探一队", "280" }));
            Data.Register("HD_sp_DailyReport_GetScheduleMaterial", Ui.Table("材料名称,数量,当日金额,cCode,cCode2,iDecimalDigit",
                new object[] { "钻头", "2", "1200", "M002", "M003", "2" }, new object[] { "小计", "", "", "M003", "M003", "2" }));
            Data.Register("sb_Department", Ui.Table("cDeptName", new object[] { "钻探公司" }));
            // This row supplies the service address the form sends to.
            Data.Register("系统参数", Ui.Table("参数值", new object[] { address }));
            var form = new FrmDRUpload();
            form.Show();
            Ui.Field<Button>(form, "btnReport").PerformClick();
            // The upload log insert is the last recorded step, so the message loop is pumped until
            // it appears before anything is checked.
            Ui.PumpUntil(() => Ui.Sent().Any(s => s.StartsWith("insert into dbo.COST_DailyReport_UploadLog")));

            var sent = Path.Combine(folder, "P01");
            var report = File.ReadAllLines(Path.Combine(sent, "P01.csv"), Encoding.UTF8);
            Assert.Equal("利润中心,项目,标识，标记,D003,D001,D002,", report[1]);
            // The report date 2026-12-13 is written as 20261213.
            Assert.Equal("P01,20261213,,2.5,300.00,120.00,", report[2]);
            var material = File.ReadAllText(Path.Combine(sent, "P01.cailiao.csv"));
            Assert.Contains("\t钻头", material);
            // The subtotal row shows the 钻头 amount of 1200 with two decimals.
            Assert.Contains("\t小计,\t,\t1200.00", material);
            // The upload time 2026-12-14 10:00:00 becomes 20261214 and 100000.
            Assert.StartsWith("P01,钻探公司,20261213,,,20261214,100000", File.ReadAllLines(Path.Combine(sent, "P01.log.csv"))[1]);
            // The form also keeps its own copy under BW日报 beside the executable. These copies must
            // match the sent bytes and are deleted afterwards.
            var written = Path.Combine(Application.StartupPath, "BW日报");
            foreach (var name in new[] { ".csv", ".renyuan.csv", ".dianfei.csv", ".cailiao.csv", ".log.csv" })
                Assert.Equal(File.ReadAllBytes(Path.Combine(written, "P01" + name)), File.ReadAllBytes(Path.Combine(sent, "P01" + name)));
            Assert.Contains(Ui.Sent(), s => s.StartsWith("update dbo.COST_DailyReport_Value set istatus=5") && s.EndsWith("where ID in(5)"));
            Assert.Contains(Ui.Sent(), s => s.StartsWith("insert into dbo.COST_DailyReport_UploadLog") && s.Contains(",getdate(),'上报成功',"));
            Directory.Delete(written, true);
            Assert.True(Ui.NoMessageBoxOpen());
        });
    }
}

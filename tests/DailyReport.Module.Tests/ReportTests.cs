using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using MimeKit;
using Xunit;

// The work-report mailer (src/Report.cs) run by its example caller, with the SQL Server and mail
// stand-ins serving report/example on ports 1433 and 25. Needs what the README's report section
// sets up: mail.company.example in the hosts file, the font beside ReportExample.exe, pdftotext.
public class ReportTests
{
    static readonly string Report = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../report"));
    static readonly string Example = Path.Combine(Report, "bin", "Debug", "net48");
    static readonly string MailFolder = Path.Combine(Path.GetTempPath(), "report-mail-" + Guid.NewGuid().ToString("N"));

    static ReportTests()
    {
        Directory.CreateDirectory(MailFolder);
        var sql = SqlServer.Start(1433);
        new Thread(() => SqlServer.Serve(sql, Path.Combine(Report, "example"))) { IsBackground = true }.Start();
        var mail = MailServer.Start(25);
        new Thread(() => MailServer.Serve(mail, MailFolder)) { IsBackground = true }.Start();
    }

    /// <summary>Runs the example where the font is; returns the mails it sent.</summary>
    static MimeMessage[] RunExample(params string[] args)
    {
        var before = Directory.GetFiles(MailFolder);
        Directory.SetCurrentDirectory(Example);
        Assert.Equal(0, ReportExample.Main(args));
        return Directory.GetFiles(MailFolder).Except(before).Select(f => MimeMessage.Load(f)).ToArray();
    }

    /// <summary>The PDF's text as laid out, runs of spaces as one.</summary>
    static string PdfText(string pdf)
    {
        var pdftotext = Process.Start(new ProcessStartInfo("pdftotext", "-layout \"" + pdf + "\" -")
            { UseShellExecute = false, RedirectStandardOutput = true, StandardOutputEncoding = Encoding.UTF8 });
        return Regex.Replace(pdftotext.StandardOutput.ReadToEnd(), " +", " ");
    }

    static string[] Receivers(MimeMessage mail) =>
        mail.Headers.Where(h => h.Field == "X-Receiver").Select(h => h.Value.Trim()).ToArray();

    // A day with rows: its PDF, mailed to the fixed list with the PDF attached. A day without rows
    // makes neither.
    [Fact]
    public void DayReportIsWrittenAndMailedToTheList()
    {
        var mail = Assert.Single(RunExample("Run", "2025-03-14"));
        var pdf = Path.Combine(Example, "研發工作日報_2025-03-14.pdf");
        var text = PdfText(pdf);
        Assert.Contains("研發工作日報", text);
        Assert.Contains("日期:2025-03-14", text);
        Assert.Contains("王小明 專案 PDF 表格,字型調整 6hr", text);
        Assert.Contains("陳美玲 會議 驗收簡報 2hr<*>", text);
        Assert.Contains("林志豪 今日無資料", text);

        Assert.Equal(new[] { "manager@company.example", "admin@company.example", "engineer@company.example", "assistant@company.example" }, Receivers(mail));
        Assert.Equal("<研發-行政>研發工作日報_2025-03-14 auto", mail.Subject);
        var attachment = (MimePart)Assert.Single(mail.Attachments);
        Assert.Equal("研發工作日報_2025-03-14.pdf", attachment.FileName);
        var sent = new MemoryStream();
        attachment.Content.DecodeTo(sent);
        Assert.Equal(File.ReadAllBytes(pdf), sent.ToArray());

        Assert.Empty(RunExample("Run", "2025-03-15"));
        Assert.False(File.Exists(Path.Combine(Example, "研發工作日報_2025-03-15.pdf")));
    }

    // A week's report: each category's hours and its share of all hours.
    [Fact]
    public void WeekReportHoldsTheCategoriesTotals()
    {
        Assert.Single(RunExample("Run", "2025-03-10", "2025-03-14"));
        var text = PdfText(Path.Combine(Example, "研發工作週報_第11週(2025-03-10~2025-03-14).pdf"));
        Assert.Contains("專案 45 84.91%", text);
        Assert.Contains("報表系統 18 33.96%", text);
    }

    // The reminder goes to each person with no row that day and a usable address, admin copied:
    // not to those with rows, not to T00033, and not to T00004, whose address has no '@'.
    [Fact]
    public void ReminderGoesOnlyToThoseWithoutARow()
    {
        var mail = Assert.Single(RunExample("Run_note", "2025-03-14"));
        Assert.Equal(new[] { "lin@company.example", "admin@company.example" }, Receivers(mail));
        Assert.Equal("<研發-行政> 提醒 今日工作日報尚未提交 2025 - 03 - 14", mail.Subject);
    }
}

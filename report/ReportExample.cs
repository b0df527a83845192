// Example caller of the report mailer DailyReport.Report (src/Report.cs): does the caller's part and
// no more. It points the report at the SQL Server stand-in (stubs/SqlServer on localhost:1433), reads
// the people and their e-mail addresses from its table DailyReport_User, sets the dates and Auto,
// runs the report or the reminder, and prints the report's status. The report writes its PDF into
// the working directory, which must hold its font (README), and mails through mail.company.example.
//
//   ReportExample.exe Run <first day> [<last day>]   a day, week (up to 10 days) or month report
//   ReportExample.exe Run_note <day>                  the reminder to those with no row that day
using System;
using System.Collections.Generic;
using System.Data;
using System.Globalization;

public static class ReportExample
{
    public static int Main(string[] args)
    {
        if (args.Length < 2 || args[0] != "Run" && args[0] != "Run_note")
        {
            Console.Error.WriteLine("ReportExample.exe Run <first day> [<last day>] | Run_note <day>");
            return 1;
        }
        Console.OutputEncoding = new System.Text.UTF8Encoding(false);
        var report = new DailyReport.Report { sql_connect = "Data Source=localhost,1433;Initial Catalog=DailyReport;User ID=report;Password=report" };
        var users = new Dictionary<string, string>();
        var emails = new Dictionary<string, string>();
        var people = report.GetData("Select ID,Name,EMail From DailyReport_User");
        if (people == null) return 1;
        foreach (DataRow row in people.Rows)
        {
            users[row[0].ToString()] = row[1].ToString();
            emails[row[0].ToString()] = row[2].ToString();
        }
        report.import_dict_user(users);
        report.import_dict_userEmail(emails);
        report.Date_st = DateTime.Parse(args[1], CultureInfo.InvariantCulture);
        report.Date_ed = args.Length > 2 ? DateTime.Parse(args[2], CultureInfo.InvariantCulture) : report.Date_st;
        report.Auto = true;
        if (args[0] == "Run") report.Run(true);
        else report.Run_note();
        Console.WriteLine(report.status);
        return 0;
    }
}

// Host example: does the ERP shell's part for the daily-report module and no more. It sets the
// login values, loads its texts (Texts.csv beside the exe) and the database stand-in's tables from
// the CSV files of a folder (one table per file, named as the file; the first line holds the column
// names), opens one of the module's screens, and prints each statement the screen sends.
//
//   ZhiBan.exe <folder> FrmDRList | FrmDRUpload | FrmBaseDataSet
//   ZhiBan.exe <folder> FrmScheduleArtificial | FrmScheduleElectricityFees | FrmScheduleMaterial <date>
//   ZhiBan.exe <folder> FrmDRCollect <type 0-3> <mode 1-4> <date> [report ID]
using System;
using System.Data;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using DailyReport.DailyReport;
using TELLEVAN.CommonClass;
using Data = TELLEVAN.DataBase.Data;

namespace ZhiBan
{
    static class Program
    {
        [STAThread]
        static int Main(string[] args)
        {
            if (args.Length < 2)
            {
                Console.Error.WriteLine("ZhiBan.exe <folder> <form> [type mode date [ID] | date]");
                return 1;
            }
            Common.CurrentPersonCode = "0001";
            Common.CurrentUserName = "admin";
            Common.CurrentUserID = 1;
            Common.CurrentLanguage = "zh-CN";
            LoadTexts();
            Load(args[0]);

            Console.OutputEncoding = System.Text.Encoding.UTF8;
            Data.Sent += sql => Console.WriteLine(sql);
            Application.EnableVisualStyles();
            Form form = Open(args);
            if (form == null)
            {
                Console.Error.WriteLine("unknown form: " + args[1]);
                return 1;
            }
            Application.Run(form);
            return 0;
        }

        static Form Open(string[] args)
        {
            DateTime date = args.Length > 2 ? DateTime.Parse(args[args[1] == "FrmDRCollect" ? 4 : 2], CultureInfo.InvariantCulture) : DateTime.Today;
            switch (args[1])
            {
                case "FrmDRList": return new FrmDRList();
                case "FrmDRUpload": return new FrmDRUpload();
                case "FrmBaseDataSet": return new FrmBaseDataSet();
                case "FrmScheduleArtificial": return new FrmScheduleArtificial { m_date = date, m_operate = 1 };
                case "FrmScheduleElectricityFees": return new FrmScheduleElectricityFees { m_date = date, m_operate = 1 };
                case "FrmScheduleMaterial": return new FrmScheduleMaterial { m_date = date, m_operate = 1 };
                case "FrmDRCollect":
                    int type = int.Parse(args[2]), mode = int.Parse(args[3]);
                    // A report opened to view gets FrmDRList's layout type (0 for types 2 and 3) and its real type.
                    return new FrmDRCollect
                    {
                        m_iType = mode == 3 && (type == 2 || type == 3) ? 0 : type,
                        m_iType_Real = mode == 3 ? type : 0,
                        m_iCollectType = mode,
                        m_dDate = date,
                        m_DRID = args.Length > 5 ? decimal.Parse(args[5], CultureInfo.InvariantCulture) : -1
                    };
                default: return null;
            }
        }

        /// <summary>The host's texts, a key and its text on each line of Texts.csv, for GetMsg.</summary>
        static void LoadTexts()
        {
            foreach (var line in File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Texts.csv")))
                ZhiBanCommon.Form.Texts[line.Substring(0, line.IndexOf(','))] = line.Substring(line.IndexOf(',') + 1);
        }

        /// <summary>Registers the folder's tables: "<name>.csv" answers the statements that read
        /// <name>; "<name>.2.csv" and so on are the further results of the same procedure.</summary>
        static void Load(string folder)
        {
            foreach (var group in Directory.GetFiles(folder, "*.csv")
                                           .GroupBy(f => Regex.Replace(Path.GetFileNameWithoutExtension(f), @"\.\d+$", "")))
                Data.Register(group.Key, group.OrderBy(f => int.TryParse(Path.GetExtension(Path.GetFileNameWithoutExtension(f)).TrimStart('.'), out var n) ? n : 1)
                                              .Select(LoadCsv).ToArray());
        }

        /// <summary>A CSV file as a table of text columns, but for a column whose values are all True or
        /// False, which is a bit column; empty fields are nulls.</summary>
        static DataTable LoadCsv(string path)
        {
            var table = new DataTable(Path.GetFileNameWithoutExtension(path));
            var lines = File.ReadAllLines(path).Where(l => l.Length > 0).ToArray();
            if (lines.Length == 0) return table;
            var rows = lines.Skip(1).Select(l => l.Split(',')).ToList();
            foreach (var name in lines[0].Split(','))
            {
                var column = table.Columns.Add(name.Trim());
                if (rows.Count > 0 && rows.All(r => column.Ordinal < r.Length && (r[column.Ordinal] == "True" || r[column.Ordinal] == "False")))
                    column.DataType = typeof(bool);
            }
            foreach (var fields in rows)
                table.Rows.Add(fields.Take(table.Columns.Count).Select(v => v == "" ? (object)DBNull.Value : v).ToArray());
            return table;
        }
    }
}

// Stand-in for the ERP shell (ZhiBanCommon) that hosts the daily-report module: the base Form with
// the host's texts, the shell's grid, its culture and the Common values as the module sees them.
using System;
using System.Collections.Generic;
using System.Globalization;

namespace ZhiBanCommon
{
    /// <summary>The shell's base form: its texts come from the host.</summary>
    public class Form : System.Windows.Forms.Form
    {
        /// <summary>The host's texts by key (messages, and column captions by column name).</summary>
        public static readonly Dictionary<string, string> Texts = new Dictionary<string, string>();

        /// <summary>The host's text for the key, else "not found", on which the screens show their own
        /// text; {0}… take the arguments.</summary>
        public string GetMsg(string key, params object[] args)
        {
            string text;
            if (!Texts.TryGetValue(key ?? "", out text)) text = "not found";
            return args != null && args.Length > 0 ? string.Format(text, args) : text;
        }

        /// <summary>Gives each column the caption the host has for its name.</summary>
        public void ResetColumnNames(ref MyC1FlexGrid grid)
        {
            for (int c = 0; c < grid.Cols.Count; c++)
            {
                string caption;
                var name = grid.Cols[c].Name;
                if (!string.IsNullOrEmpty(name) && Texts.TryGetValue(name, out caption))
                    grid.Cols[c].Caption = caption;
            }
        }
    }

    /// <summary>The shell's grid.</summary>
    public class MyC1FlexGrid : C1.Win.C1FlexGrid.C1FlexGrid { }

    public class Program
    {
        public static string CultureName = "zh-CN";
        public static string GetCultureName() { return CultureName; }
    }

    public class Common : TELLEVAN.CommonClass.Common { }
}

namespace DailyReport
{
    /// <summary>The shell's Common as the module's files name it without a using.</summary>
    public class Common : TELLEVAN.CommonClass.Common { }
}

// Namespaces that the module's files import but from which nothing is called.
namespace ZhiBanConfig { public static class Config { } }
namespace ZhiBanConfig.Common { public static class Config { } }
namespace ZhiBanCommon.Static { public static class Values { } }
namespace ZhiBanCommon.ExportExcel { public static class Export { } }

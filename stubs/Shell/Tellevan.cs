// Stand-in for the shell's utility library, which the module names TELLEVAN.* and (in its older
// files) YCH.*: converters, the database's Tools, the finance calendar (calendar months here), the
// grid-to-clipboard helper and the numeric TextBox used as a grid editor. The YCH names derive
// from the TELLEVAN ones.
using System;
using System.Globalization;
using System.Text;
using System.Windows.Forms;

namespace TELLEVAN
{
    public class Converter
    {
        public static int ParseToInt32(object value)
        {
            decimal d;
            return decimal.TryParse(Convert.ToString(value), out d) ? (int)Math.Round(d) : 0;
        }

        public static string ParseToString(object value)
        {
            return value == null || value is DBNull ? "" : value.ToString();
        }

        public static decimal ParseToDecimal(object value)
        {
            decimal d;
            return decimal.TryParse(Convert.ToString(value), NumberStyles.Any, CultureInfo.CurrentCulture, out d) ? d : 0m;
        }

        public static double ParseToDouble(object value)
        {
            double d;
            return double.TryParse(Convert.ToString(value), NumberStyles.Any, CultureInfo.CurrentCulture, out d) ? d : 0d;
        }
    }
}

namespace TELLEVAN.DataBase
{
    public class Tools
    {
        /// <summary>The text as a number, "0" when it is empty or not a number.</summary>
        public static string GetNum(object value)
        {
            return Converter.ParseToDecimal(value).ToString(CultureInfo.InvariantCulture);
        }
    }
}

namespace TELLEVAN.CommonClass
{
    /// <summary>The shell's common values and converters. The host sets the login values.</summary>
    public class Common
    {
        public static string CurrentPersonCode = "";
        public static string CurrentLanguage = "zh-CN";
        public static string CurrentUserName = "";
        public static int CurrentUserID;

        public class Data : TELLEVAN.DataBase.Data { }

        public class DateTimePickerOperatorEnum
        {
            public static class OperatorEnum { public const int Query = 0; public const int Save = 1; }
        }

        public static decimal ParseStringToDecimal(string value) { return Converter.ParseToDecimal(value); }

        public static string ParseDecimalToString(decimal value, int digits)
        {
            return Math.Round(value, digits, MidpointRounding.AwayFromZero).ToString("F" + digits, CultureInfo.InvariantCulture);
        }

        public static int ParseToInt32(object value) { return Converter.ParseToInt32(value); }
        public static decimal ParseToDecimal(object value) { return Converter.ParseToDecimal(value); }
        public static string ParseToString(object value) { return Converter.ParseToString(value); }

        public static bool IsNumeric(object value)
        {
            decimal d;
            return decimal.TryParse(Convert.ToString(value), NumberStyles.Any, CultureInfo.CurrentCulture, out d);
        }

        /// <summary>Numbers the grid's data rows 1, 2, … in its first column.</summary>
        public static void SetSerial(C1.Win.C1FlexGrid.C1FlexGrid grid)
        {
            for (int r = grid.Rows.Fixed; r < grid.Rows.Count; r++)
                grid[r, 0] = r - grid.Rows.Fixed + 1;
        }
    }

    /// <summary>The finance calendar; here its months are calendar months.</summary>
    public class ModCommon
    {
        /// <summary>The finance month ("yyyy-MM") that the date falls in.</summary>
        public static string get_ShouldInFinanceMonth(object date)
        {
            return Convert.ToDateTime(date).ToString("yyyy-MM", CultureInfo.InvariantCulture);
        }

        public static DateTime get_SingleMonthFinanceBeginDate(string month)
        {
            return DateTime.ParseExact(month, "yyyy-MM", CultureInfo.InvariantCulture);
        }

        public static DateTime get_SingleDayFinanceBeginDate(object date)
        {
            var d = Convert.ToDateTime(date);
            return new DateTime(d.Year, d.Month, 1);
        }

        public static DateTime get_SingleDayFinanceEndDate(object date)
        {
            return get_SingleDayFinanceBeginDate(date).AddMonths(1).AddDays(-1);
        }
    }

    public class toolsfrm
    {
        /// <summary>Puts the grid's cells on the clipboard, a line per row, tabs between cells.</summary>
        public static void gridToClip(C1.Win.C1FlexGrid.C1FlexGrid grid)
        {
            var sb = new StringBuilder();
            for (int r = 0; r < grid.Rows.Count; r++)
            {
                for (int c = 0; c < grid.Cols.Count; c++)
                {
                    if (c > 0) sb.Append('\t');
                    sb.Append(Converter.ParseToString(grid[r, c]));
                }
                sb.AppendLine();
            }
            Clipboard.SetText(sb.ToString());
        }
    }
}

namespace TELLEVAN.Windows.Forms
{
    /// <summary>A TextBox that takes only numbers, used as a grid cell editor.</summary>
    public class TextBox : System.Windows.Forms.TextBox
    {
        public enum NumericTypes { None, Integer, DoubleNum, Real, Padec }

        public NumericTypes NumericType { get; set; }
        public string DecimalDigits { get; set; } = "";
        public bool OnlyNumber { get; set; }
        public bool LessThanZero { get; set; } = true;

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            if (OnlyNumber || NumericType != NumericTypes.None)
            {
                char c = e.KeyChar;
                bool ok = char.IsControl(c) || char.IsDigit(c)
                          || (c == '.' && NumericType != NumericTypes.Integer && !Text.Contains("."))
                          || (c == '-' && LessThanZero && SelectionStart == 0 && !Text.Contains("-"));
                if (!ok) e.Handled = true;
            }
            base.OnKeyPress(e);
        }
    }
}

namespace TELLEVAN.Forms { public static class Forms { } }

namespace YCH
{
    public class Converter : TELLEVAN.Converter { }
}

namespace YCH.DataBase
{
    public class Tools : TELLEVAN.DataBase.Tools { }
}

namespace YCH.CommonClass
{
    public class ModCommon : TELLEVAN.CommonClass.ModCommon { }
    public class toolsfrm : TELLEVAN.CommonClass.toolsfrm { }
}

namespace YCH.Windows.Forms
{
    public class TextBox : TELLEVAN.Windows.Forms.TextBox { }
}

// Names that the module's files import but from which nothing is called.
namespace TELLEVAN.DataBase { public class DButil { } }
namespace YCH.SmartClient { public static class Client { } }
namespace YCH.GridCommon { public static class Grid { } }
namespace YCH.Windows.Forms.C1flexGrid { public static class Grid { } }

/*
 * Builds a daily, weekly or monthly work report from rows of the DailyReport_Data table, writes it
 * as an A4 PDF and can mail it. Separately, it mails reminders to people who submitted nothing in
 * the range. The caller sets the connection string, the date range (directly or through
 * TodayfoWeek) and the ID-to-name and ID-to-email maps, then calls Run or Run_note. Run picks the
 * mode from the span of the range and loads rows through GetData. For week and month mode it
 * totals hours by category and by item, then lays out every line as its own one-row PdfPTable and
 * hands the file to SendEmail. Progress markers and problems are appended to the status string,
 * which Run clears first and Run_note does not.
 */
using iTextSharp.text;
using iTextSharp.text.pdf;
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

using System.Data;
using System.Data.SqlClient;
using System.Diagnostics;
using System.IO;
using System.Windows.Forms;
using System.Net;
using System.Net.Mail;
using System.Globalization;

namespace DailyReport {
    /// <summary>
    /// Holds the settings and scratch state of a report run; an instance can be reused, so fields
    /// such as _Mode, _status and the imported dictionaries carry over between calls.
    /// </summary>
    public class Report {

        /// <summary>
        /// Run chooses this from the date span on every call, so a value set through Mode
        /// beforehand is overwritten before it is used.
        /// </summary>
        public enum ReportMode { DayReport, WeekReport, MonthReport }
        
        //參數用來判斷製作的日週月報
        private ReportMode _Mode=ReportMode.DayReport;
        //開始-結束時間
        private DateTime _DT_Begin, _DT_End, _TodayfoWeek;
        //紀錄狀態
        private bool _auto;
        
        //報表名稱-中文(for pdf)
        private string _ReportName, _ReportTitle, _status,_period;
        //sql連線字串
        private string _SQLConnect;

        //人員ID->Name
        private Dictionary<string, string> _dict_user, _dict_userEMail;



        /// <summary>
        /// Fixed recipients of the finished PDF; Run passes this list to SendEmail, while Run_note
        /// builds its own list of people who have not submitted.
        /// </summary>
        private List<string> ReceiveAddressList = new List<string>() { "manager@company.example", "admin@company.example", "engineer@company.example", "assistant@company.example" };

        //新增
        //由外面判斷週報月報
        public ReportMode Mode
        {
            get { return _Mode; }
            set { _Mode = value; }
            
        }

        /// <summary>
        /// Start of the reporting range; only its year, month and day are used when Run and
        /// Run_note build the SQL lower bound.
        /// </summary>
        public DateTime Date_st
        {
            get { return _DT_Begin; }
            set { _DT_Begin = value; }
        }

        /// <summary>
        /// End of the reporting range, taken inclusively up to 23:59:59 of that day.
        /// </summary>
        public DateTime Date_ed
        {
            get { return _DT_End; }
            set { _DT_End = value; }
        }

        //由外面判斷週報月報
        public DateTime TodayfoWeek
        {
            get { return _TodayfoWeek; }
            // Expands the given day to the Sunday-to-Saturday week that contains it, overwriting
            // both Date_st and Date_ed.
            set
            {
                _TodayfoWeek = value;
                _DT_Begin = _TodayfoWeek;
                _DT_End = _TodayfoWeek;
                // Seven passes are enough because no day is more than six steps from Sunday or
                // Saturday, and each date stops moving once it reaches its target; e.g. a
                // Wednesday moves back three days to Sunday and forward three days to Saturday.
                for (int i = 0; i < 7; i++)
                {
                    // Enum ToString yields the English member name whatever the culture, so these
                    // string comparisons work on any regional setting.
                    if (_DT_Begin.DayOfWeek.ToString() != "Sunday") _DT_Begin = _DT_Begin.AddDays(-1);
                    if (_DT_End.DayOfWeek.ToString() != "Saturday") _DT_End = _DT_End.AddDays(+1);
                }
            }
        }


        //由外面判斷是否自動化
        public bool Auto
        {
            // When true, Run neither opens the PDF nor needs sSendEmail to mail it, and the
            // subject is tagged auto.
            get { return _auto; }
            set { _auto = value; }
        }

        /// <summary>
        /// Running log of progress markers and problems; SendEmail also appends to it through this
        /// property.
        /// </summary>
        public string status
        {
            get { return _status; }
            set { _status = value; }
        }

        //由外面傳入
        public string sql_connect
        {
            // Used by every SqlConnection that GetData opens, so it must be set before Run or
            // Run_note.
            get { return _SQLConnect; }
            set { _SQLConnect = value; }
        }



        /// <summary>
        /// Copies the entries, so later changes to the caller's dictionary do not affect the
        /// report; Run and Run_note both iterate this map, so it must be imported before either is
        /// called.
        /// </summary>
        public void import_dict_user(Dictionary<string, string> dc)
        {
            _dict_user = new Dictionary<string, string>(dc);
        }
        /// <summary>
        /// Copies the ID-to-email map; only Run_note reads it, and it must be imported before
        /// Run_note.
        /// </summary>
        public void import_dict_userEmail(Dictionary<string, string> dc)
        {
            _dict_userEMail = new Dictionary<string, string>(dc);
        }

        /// <summary>
        /// run and email note
        /// </summary>
        public void Run_note()
        {
            //數據
            List<reportData_Day> Report_Data =
                new List<reportData_Day>();
            Report_Data.Clear();
            //時間
            string st_Date = Convert.ToString(_DT_Begin.Year) + "-" + Convert.ToString(_DT_Begin.Month) + "-" + Convert.ToString(_DT_Begin.Day) + " 00:00:00";
            // The bounds cover the first day from midnight to the last second of the last day;
            // month and day are not zero-padded, so month 3 day 5 gives -3-5, and both bounds go
            // to SQL as text parameters.
            string ed_Date = Convert.ToString(_DT_End.Year) + "-" + Convert.ToString(_DT_End.Month) + "-" + Convert.ToString(_DT_End.Day) + " 23:59:59";

            DataTable dt;
            dt = new DataTable();
            // The Name column holds the user IDs that key the imported dictionaries, which is why
            // it is compared with pairs.Key below.
            dt = GetData("Select Name,Type,Item,LinesQ,LinesNQ,Time,Note From DailyReport_Data  WHERE Date >= @st_Date AND Date <= @ed_Date", new SqlParameter("@st_Date", st_Date), new SqlParameter("@ed_Date", ed_Date));
            //無資料
            if (dt == null || !(dt.Rows.Count > 0))
            {
                // Covers both a query error, where GetData returns null, and an empty range;
                // either way the method returns without sending any reminder.
                _status += "未交提醒 今日無資料  \n" + st_Date + " ~ " + ed_Date + "\n";
                return;
            }

            // Distinct IDs of everyone who submitted at least one row in the range.
            List<string> t_name = new List<string>();
            t_name.Clear();
            foreach (DataRow dr in dt.Rows)
            {
                string t_str = dr[0].ToString();
                if(!t_name.Contains(t_str)) t_name.Add(t_str);
            }

            List<string> mail_ToAddress = new List<string>();
            foreach (KeyValuePair<string, string> pairs in _dict_user)
            {
                // These two IDs are never reminded; Run's day report skips the same pair when
                // listing missing users.
                if (pairs.Key.ToString() == "T00033" || pairs.Key.ToString()=="T00000")
                    continue;
                // Only users with no submitted row are considered; a user absent from the email
                // map is skipped silently, and an address without '@' is logged to status instead
                // of being mailed.
                if (!t_name.Contains(pairs.Key.ToString()))
                {
                    if (_dict_userEMail.ContainsKey(pairs.Key.ToString()))
                    {
                        if (!_dict_userEMail[pairs.Key.ToString()].Contains('@'))
                        {
                            _status += "未交提醒:" + pairs.Key.ToString() + "(" + _dict_userEMail[pairs.Key.ToString()] + ") 郵件錯誤!!\n";
                        }
                        else mail_ToAddress.Add(_dict_userEMail[pairs.Key.ToString()]);
                    }
                }
            }
            // The fixed admin address is added only when at least one reminder goes out, and the
            // reminder carries no attachment.
            if (mail_ToAddress.Count > 0)
            {
                mail_ToAddress.Add("admin@company.example");
                // The subject date uses the pattern with spaces around the dashes, unlike the
                // compact form used in report names.
                SendEmail(mail_ToAddress, "<研發-行政> 提醒 今日工作日報尚未提交 " + _DT_Begin.ToString("yyyy - MM - dd"), new string[0]);
            }
        }




        /// <summary>
        /// run and maybe email the report
        /// </summary>
        /// <param name="sSendEmail">email or not</param>
        public void Run(bool sSendEmail) 
        {
            //數據
            List<reportData_Day> Report_Data =
                new List<reportData_Day>();
            List<reportData_Week> Report_Data_Week =
                new List<reportData_Week>();
            //郵件main
            string Mail_Main = string.Empty;
            //郵件sub
            string Mail_Sub = string.Empty;


            //檔案位置 目前先放在目前目錄

            //數據初始化
            Report_Data.Clear();
            _ReportName = string.Empty;
            _ReportTitle = string.Empty;

            // Run starts from an empty status and period, so the markers appended below describe
            // this run only.
            _status = string.Empty; 
            _period = string.Empty;

            //總時數
            double all_hours = 0.0;
            //for 週報
            //把分類做份Copy,展開來做
            List<week_showdata> Total_Type = new List<week_showdata>();
            // Type_item receives one entry per distinct category-and-item pair, and Total_Type one
            // per fixed category; both are filled only in week and month mode.
            List<week_showdata> Type_item = new List<week_showdata>();

            //時間
            string st_Date = Convert.ToString(_DT_Begin.Year) + "-" + Convert.ToString(_DT_Begin.Month) + "-" + Convert.ToString(_DT_Begin.Day) + " 00:00:00";
            // Same bounds as in Run_note: the whole first day through the last second of the last
            // day.
            string ed_Date = Convert.ToString(_DT_End.Year) + "-" + Convert.ToString(_DT_End.Month) + "-" + Convert.ToString(_DT_End.Day) + " 23:59:59";

            //自動判斷報表類別
            //若時間區間同天->日報
            //若時間區間差距10天以上->月報,否則週報
            if (_DT_Begin.ToString("yyyy-MM-dd") == _DT_End.ToString("yyyy-MM-dd"))
            {
                // The same calendar date at both ends means a daily report, whatever the time
                // parts are.
                _Mode = ReportMode.DayReport;
            }
            else
            {
                // Days counts whole days, so Sunday to Saturday gives 6 and stays a week report,
                // the 1st to the 31st gives 30 and becomes a month report, and a span of exactly
                // 10 days is still a week; a reversed range gives a negative span and also lands
                // in the week branch.
                TimeSpan ts = new TimeSpan(_DT_End.Ticks - _DT_Begin.Ticks);
                if (ts.Days > 10)
                {
                    _Mode = ReportMode.MonthReport;
                }
                else
                {
                    _Mode = ReportMode.WeekReport;
                }
            }
            if (_Mode == ReportMode.DayReport)
            {
                _ReportTitle = "研發工作日報";
                //檔名跟period相同
                _period = _DT_Begin.ToString("yyyy-MM-dd");
                _ReportName = _ReportTitle + "_" + _period;
                Mail_Main = _ReportName;
            }
            else if (_Mode == ReportMode.WeekReport)
            {
                DateTimeFormatInfo dfi = DateTimeFormatInfo.CurrentInfo;
                Calendar cal = dfi.Calendar;
                _ReportTitle = "研發工作週報";
                // The week number comes from the current culture's calendar, week rule and first
                // day of week, so the same date can be numbered differently on machines with other
                // regional settings.
                _period = "第" + cal.GetWeekOfYear(_DT_Begin, dfi.CalendarWeekRule, dfi.FirstDayOfWeek).ToString() + "週(" + _DT_Begin.ToString("yyyy-MM-dd") + "~" + _DT_End.ToString("yyyy-MM-dd") + ")";
                _ReportName = _ReportTitle + "_" + _period;
                Mail_Main = _ReportName;
            }
            else if (_Mode == ReportMode.MonthReport)
            {
                _ReportTitle = "研發工作月報";
                //檔名跟period相同
                _period = _DT_Begin.ToString("yyyy年MM月");
                _ReportName = _ReportTitle + "_" + _period;
                Mail_Main = _ReportName;
            }

            //sql to load data
            DataTable dt;
            dt = new DataTable();


            //日報與週/月報的區分處理
            if (_Mode == ReportMode.DayReport)
            {
                // Day mode reads every column, including the note flag, because each row is
                // printed individually.
                dt = GetData("Select Name,Type,Item,LinesQ,LinesNQ,Time,Note From DailyReport_Data  WHERE Date >= @st_Date AND Date <= @ed_Date", new SqlParameter("@st_Date", st_Date), new SqlParameter("@ed_Date", ed_Date));
                //無資料
                if (dt == null || !(dt.Rows.Count > 0))
                {
                    // No PDF is created and nothing is mailed; the status line records the empty
                    // range.
                    _status += "There are no Data at \n" + st_Date + " ~ " + ed_Date + "\n";
                    return;
                }

                // Short markers like D1_ and W1_ trace how far Run got, so a status without END
                // shows where it stopped.
                _status += "D1_";
                //load data
                foreach (DataRow dr in dt.Rows)
                {
                    reportData_Day add_data = new reportData_Day();
                    // Name holds the user ID at this point and is replaced by the display name in
                    // the next loop.
                    add_data.Name = dr[0].ToString();
                    add_data.Type = dr[1].ToString();
                    add_data.Item = dr[2].ToString();
                    add_data.LinesQ = dr[3].ToString();
                    add_data.LinesNQ = dr[4].ToString();
                    add_data.Hours = dr[5].ToString();
                    add_data.Note = dr[6].ToString();
                    Report_Data.Add(add_data);
                }
                //replace id with name
                foreach (reportData_Day rd in Report_Data)
                {
                    // IDs without an entry in the name map are printed as the raw ID.
                    if (_dict_user.ContainsKey(rd.Name))
                    {
                        rd.Name = _dict_user[rd.Name];
                    }
                }

            }
            else 
            {
                // Week and month mode need only category, item and hours, since rows are
                // aggregated rather than listed.
                dt = GetData("Select Type,Item,Time From DailyReport_Data  WHERE Date >= @st_Date AND Date <= @ed_Date", new SqlParameter("@st_Date", st_Date), new SqlParameter("@ed_Date", ed_Date));
                //無資料
                if (dt == null || !(dt.Rows.Count > 0))
                {
                    _status += "There are no Data at \n" + st_Date + " ~ " + ed_Date + "\n";
                    return;
                }

                _status += "W1_";
                //load data
                foreach (DataRow dr in dt.Rows)
                {
                    reportData_Week add_data = new reportData_Week();
                    add_data.Type = dr[0].ToString();
                    add_data.Item = dr[1].ToString();
                    //因防呆,時間可能有全形or中文
                    double hours;
                    // Full-width digits are narrowed first, e.g. full-width 8 becomes 8 and parses
                    // as 8; text that still fails to parse leaves hours at 0 without any error.
                    double.TryParse(ToNarrow(dr[2].ToString()), out hours);
                    add_data.Hours = hours;
                    // all_hours totals every row, including rows whose type matches none of the
                    // four categories below, so the category percentages can then add up to less
                    // than 100%.
                    all_hours += add_data.Hours;
                    Report_Data_Week.Add(add_data);
                }
                _status += "W2_";
                //過濾WeekData 算出 各項目比率
                //準備每位人員名單
                Total_Type.Clear();
                // Only these four category names are aggregated; rows with any other Type appear
                // in neither the category nor the item table.
                Total_Type.Add(new week_showdata  { Type = "專案", Time = 0, Percent = 0 });
                Total_Type.Add(new week_showdata  { Type = "學習", Time = 0, Percent = 0 });
                Total_Type.Add(new week_showdata  { Type = "會議", Time = 0, Percent = 0 });
                Total_Type.Add(new week_showdata  { Type = "行政", Time = 0, Percent = 0 });

                Type_item.Clear();
                //掃描週報資料
                foreach (week_showdata name in Total_Type)
                {
                    foreach (reportData_Week data_row in Report_Data_Week)
                    {
                        //是該類別->紀錄
                        if (name.Type == data_row.Type)
                        {
                            // Categories are scanned in this list's order, so Type_item ends up
                            // grouped: every item of the first category, then those of the second,
                            // and so on, which the PDF output relies on.
                            name.Time += data_row.Hours;

                            // Despite its name, not_have becomes true when a matching item already
                            // exists; an unmatched item starts a new entry holding this row's
                            // hours.
                            bool not_have = false;
                            foreach (week_showdata type_item in Type_item)
                            {
                                //是該項目->紀錄
                                if (type_item.Item == data_row.Item && type_item.Type == data_row.Type)
                                {
                                    type_item.Time += data_row.Hours;
                                    not_have = true;
                                }
                            }
                            //沒有此項目
                            if (!not_have)
                            {
                                Type_item.Add(new week_showdata { Type = data_row.Type, Item = data_row.Item, Time = data_row.Hours });
                            }
                        }
                    }
                    //time轉換成百分比
                    name.Percent = (double)name.Time / all_hours;
                }
                //把原INT時間轉換
                foreach (week_showdata wk in Type_item)
                {
                    // Each item's share is also taken against the grand total, not against its
                    // category, so a category's item shares add up to that category's share.
                    wk.Percent = (double)wk.Time / all_hours;
                }
                _status += "W3_";
                //把分類片斷重新處理
                foreach (week_showdata name in Total_Type)
                {
                    // Every ordered pair is checked and contents are exchanged whenever the outer
                    // entry's share is larger, which leaves Total_Type in descending order of
                    // Percent.
                    foreach (week_showdata name2 in Total_Type)
                    {
                        if (name.Type != name2.Type)
                        {
                            if (name.Percent > name2.Percent)
                            {
                                // Fields are copied through a temporary object so the two entries
                                // trade contents in place, since foreach variables themselves
                                // cannot be reassigned.
                                week_showdata buff = new week_showdata { Type = name.Type, Time = name.Time, Item = name.Item, Percent = name.Percent };
                                name.Type = name2.Type;
                                name.Time = name2.Time;
                                name.Percent = name2.Percent;
                                name.Item = name2.Item;

                                name2.Type = buff.Type;
                                name2.Time = buff.Time;
                                name2.Percent = buff.Percent;
                                name2.Item = buff.Item;
                            }
                        }
                    }
                }

                //排列Type_item
                foreach (week_showdata ti in Type_item)
                {
                    foreach (week_showdata ti2 in Type_item)
                    {
                        // Limiting exchanges to entries with the same Type sorts each category's
                        // items by descending Percent while the groups stay where they were.
                        if (ti.Type == ti2.Type)
                        {
                            if (ti.Percent > ti2.Percent)
                            {
                                week_showdata buff = new week_showdata { Type = ti.Type, Time = ti.Time, Item = ti.Item, Percent = ti.Percent };
                                ti.Type = ti2.Type;
                                ti.Time = ti2.Time;
                                ti.Percent = ti2.Percent;
                                ti.Item = ti2.Item;

                                ti2.Type = buff.Type;
                                ti2.Time = buff.Time;
                                ti2.Percent = buff.Percent;
                                ti2.Item = buff.Item;
                            }
                        }
                    }
                }

            }


            // The PDF goes to the process's current directory, named after the report, and
            // FileMode.Create replaces any existing file of that name.
            string fileName = Directory.GetCurrentDirectory() + "\\" + _ReportName + ".pdf";

            //pdf
            _status += "P1_";
            FileStream stream = new FileStream(fileName, FileMode.Create);
            // A4 page with 30-point margins on every side.
            Document document = new Document(PageSize.A4, 30, 30, 30, 30);
            PdfWriter writer = PdfWriter.GetInstance(document, stream);

            document.Open();
            // Every paragraph and cell uses the base font loaded in the constructor so the Chinese
            // text can be drawn.
            Paragraph title = new Paragraph("範例綜合工業股份有限公司", new iTextSharp.text.Font(chBaseFont, 14));
            title.Alignment = Element.ALIGN_CENTER;
            document.Add(title);
            title = new Paragraph(_ReportTitle, new iTextSharp.text.Font(chBaseFont, 14));
            title.Alignment = Element.ALIGN_CENTER;
            title.SpacingAfter = 10;
            document.Add(title);
            title = new Paragraph("日期:" + _period, new iTextSharp.text.Font(chBaseFont, 10));
            title.Alignment = Element.ALIGN_RIGHT;
            title.SpacingAfter = 10;
            title.SpacingBefore = 10;
            document.Add(title);

            if (_Mode == ReportMode.DayReport)
            {
                _status += "D2_";
                //table - define
                string[] str_add = { "人員", "項目", "內容", "工時" };
                // The header row is passed with newuser true, so it gets top rules like the first
                // row of each person.
                document.Add(PDFTable_Day(str_add, true));
                string NameBuff = "";
                foreach (reportData_Day rr in Report_Data)
                {

                    // Row layout: name, category over item, the two line fields stacked, then
                    // hours with hr appended; each embedded newline adds a line to the cell
                    // height.
                    string[] s5 = { rr.Name , rr.Type + "\n" + rr.Item, rr.LinesQ + "\n" + rr.LinesNQ, rr.Hours+ "hr" };
                    // Rows whose Note is anything other than "1" get a <*> marker after the hours.
                    if (rr.Note != "1")
                        s5[3] +="<*>";
                    // Consecutive rows with the same name share one printed name and one top rule;
                    // a person whose rows are not adjacent gets the name again at each new run of
                    // rows.
                    document.Add(PDFTable_Day(s5, (rr.Name != NameBuff)));
                    NameBuff = rr.Name;
                }

                List<string> notedemail = new List<string>();
                foreach (KeyValuePair<string, string> pairs in _dict_user)
                {
                    if (pairs.Key == "T00033" || pairs.Key=="T00000")
                        continue;
                    // Missing users are found by comparing display names after the ID replacement,
                    // and each gets a no-data row after all submitted rows.
                    bool not_have = true;
                    foreach (reportData_Day rr in Report_Data)
                    {
                        if (pairs.Value == rr.Name)
                        {
                            not_have = false;
                            break;
                        }
                    }
                    if (not_have)
                    {
                        string[] s5 = { pairs.Value, "今日無資料", "", ""};
                        document.Add(PDFTable_Day(s5, true));
                    }
                }
                _status += "D3_";
            }
            else if (_Mode == ReportMode.WeekReport || _Mode == ReportMode.MonthReport)
            {
                _status += "W4_";
                // Header row: regular font with top rules (bBOLD false, newuser true).
                string[] str_add = { "類別", "總項目", "工時", "占比", "完成率" };
                document.Add(PDFTable_Week(str_add, false,true));
                foreach (week_showdata wk in Total_Type)
                {
                    // Category totals leave the first and last columns blank; the P format follows
                    // the current culture, e.g. 0.3 prints as 30.00 with a percent sign.
                    string[] s5 = { " " , wk.Type, wk.Time.ToString() , wk.Percent.ToString("P") , " "};
                    document.Add(PDFTable_Week(s5, true,false));
                }
                //分類類別判斷-用於文字顯示
                string Type_buff ="";
                // Because Type_item is grouped by category, only the first item of each group
                // shows the category name and draws a top rule.
                foreach (week_showdata wk in Type_item)
                {
                    bool userbool = true;
                    if (wk.Type == Type_buff)
                    {
                        //對於同類別,第二次不顯示
                        wk.Type = "";
                        userbool = false;
                    }
                    else
                        Type_buff = wk.Type;

                    string[] s5 = { wk.Type , wk.Item, wk.Time.ToString(), wk.Percent.ToString("P"), " " };
                    document.Add(PDFTable_Week(s5, false , userbool));
                }
            }



            // Closing the document finishes writing the PDF, and the stream is closed before the
            // file is opened or attached.
            document.Close();
            stream.Close();
            _status += ">>_";
            
            // In manual mode the PDF is opened with the system's default handler for its file type
            // before any mail is sent.
            if (Auto)
            {
                Mail_Main = "<研發-行政>" + Mail_Main + " auto";
            }
            else
            {
                //開啟檔案
                Process ps = Process.Start(fileName);
                Mail_Main = "<研發-行政>" + Mail_Main + " manual";
            }

            // Auto mode always mails the report; manual mode mails only when the caller passes
            // sSendEmail.
            if(Auto||sSendEmail)
                SendEmail(ReceiveAddressList , Mail_Main , new string[] { fileName });

            // END marks a complete run; the early returns for empty data leave the trail without
            // it.
            _status += "END\n";
        }

        /// <summary>
        /// get data from sql server
        /// sql指令帶入
        /// </summary>
        /// <param name="sqlCommand">指令</param>
        /// <returns>輸出DataTable</returns>
        public DataTable GetData(string sqlCommand)
        {
            // Runs a query that has no parameters through the private overload.
            return GetData(sqlCommand, new SqlParameter[0]);
        }

        /// <summary>
        /// Fills a DataTable using the instance's connection string; on any exception it shows a
        /// message box and returns null, which Run and Run_note both handle like an empty result.
        /// </summary>
        private DataTable GetData(string sqlCommand, params SqlParameter[] parameters)
        {
            try
            {
                SqlConnection connection = new SqlConnection(_SQLConnect);
                SqlCommand command = new SqlCommand(sqlCommand, connection);
                command.Parameters.AddRange(parameters);
                SqlDataAdapter adapter = new SqlDataAdapter();
                adapter.SelectCommand = command;
                DataTable dtTable = new DataTable();
                dtTable.Locale = System.Globalization.CultureInfo.InvariantCulture;
                // Fill opens the closed connection itself and returns it to closed afterwards, so
                // no explicit Open is needed.
                adapter.Fill(dtTable);

                return dtTable;
            }
            catch (Exception ex)
            {
                MessageBox.Show("exception occured while creating table:" + ex.Message + "\t" + ex.GetType());
                return null;
            }

        }



        /// <summary>
        /// turn 全型 to 半型
        /// </summary>
        /// <param name="input"></param>
        /// <returns></returns>
        private static string ToNarrow(string input)
        {
            // Maps the full-width block to ASCII: the ideographic space U+3000 becomes a plain
            // space, and U+FF01 to U+FF5E shift down by 65248 to '!' through '~', e.g. full-width
            // 3 (65299) becomes '3' (51); other characters, including Chinese text, pass through
            // unchanged.
            char[] c = input.ToCharArray();
            for (int i = 0; i < c.Length; i++)
            {
                if (c[i] == 12288)
                {
                    c[i] = (char)32;
                    continue;
                }
                if (c[i] > 65280 && c[i] < 65375)
                    c[i] = (char)(c[i] - 65248);
            }

            return new string(c);

        }


        /// <summary>
        /// add to csv and pdf
        /// </summary>
        /// <param name="SQ">csv</param>
        /// <param name="dc">pdf</param>
        /// <param name="mode">format</param>
        /// <param name="st_Types">add data</param>
        public void Add_Doc(StreamWriter SQ , Document dc , ReportMode mode, string[] st_Types ,bool bol)
        {
            // Each field becomes one CSV cell: commas and newlines inside it turn into full-width
            // commas so they cannot split the line, e.g. {"a,b","c"} is written as a，b,c, plus a
            // newline, keeping a trailing comma.
            string st = string.Empty;
            foreach(string s in st_Types)
            {
                string s1 = s.Replace(',', '，');
                s1 = s1.Replace('\n', '，');
                st += s1 + ",";
            }
            st += "\n";
            SQ.Write(st);
            // Only day mode also adds a PDF row; in other modes only the CSV line is written.
            if (mode == ReportMode.DayReport)
                dc.Add(PDFTable_Day(st_Types,bol));
        }
        //東亞的字型調用
        BaseFont chBaseFont;
        //創建新字型，大小為 10。
        //用此字型即表明使用了上述調用的東亞字型。再作為列印用的默認的字型。
        //ENSURE YOUR FONT FILE IS EXIST IN THE PATH!
        //BaseFont bf中文字型
        string chFontPath = "c:\\windows\\fonts\\kaiu.ttf";
        /// <summary>
        /// 10-point regular font built on the Chinese base font and used for every day-report cell.
        /// </summary>
        Font chFont;
        public Report()
        {
            chFontPath = "c:\\windows\\fonts\\kaiu.ttf";
            // Loads the font from the Windows fonts folder with Identity-H encoding so any Unicode
            // character can be addressed, with the embed flag false; constructing a Report depends
            // on that file being present.
            chBaseFont = BaseFont.CreateFont(chFontPath, BaseFont.IDENTITY_H, false);
            chFont = new iTextSharp.text.Font(chBaseFont, 10);
        }
        /// <summary>
        /// 週報月報
        /// 每行每cell都是自訂的
        /// </summary>
        /// <param name="dt_row">每個cell的字</param>
        /// <param name="bBOLD">是否類別要逼bold</param>
        /// <returns>輸出PdfPTable</returns>
        private PdfPTable PDFTable_Week(string[] dt_row, bool bBOLD, bool newuser = false)
        {
            // Relative widths 3:10:2:2:2 over a locked 500-point table, so the item column gets
            // 10/19 of the width, about 263 points.
            float[] widths = new float[] { 3, 10, 2, 2, 2 };
            //產生含5個cell的列
            PdfPTable table = new PdfPTable(widths);
            //設定表格總寬
            table.TotalWidth = 500f;
            //不可修改表格寬度
            table.LockedWidth = true;
            //第一列的內容
            for (int i = 0; i < dt_row.Length; i++)
            {
                // Height grows with the number of text lines; Split always returns at least one
                // piece, so a single-line cell is 25 points bold or 20 points regular, and two
                // lines double that.
                int count = dt_row[i].Split('\n').Length;
                if (count == 0)
                    count = 1;
                PdfPCell cell ;
                if (bBOLD)
                    cell = new PdfPCell(new Phrase(dt_row[i], new iTextSharp.text.Font(chBaseFont, 12, iTextSharp.text.Font.BOLD)));
                else
                    cell = new PdfPCell(new Phrase(dt_row[i], new iTextSharp.text.Font(chBaseFont, 10)));
                cell.HorizontalAlignment = Element.ALIGN_LEFT;
                cell.VerticalAlignment = Element.ALIGN_TOP;
                if (bBOLD)
                    cell.FixedHeight = 25 * count;
                else
                    cell.FixedHeight = 20 * count;
                // newuser draws a top rule on every column except the first, so the first column
                // never has a border.
                if (newuser && i != 0)
                    cell.Border = Rectangle.TOP_BORDER;
                else
                    cell.Border = Rectangle.NO_BORDER;
                table.AddCell(cell);

            }
            // Each call returns a one-row table, and the caller stacks these tables one after
            // another in the document.
            return table;
        }


        /// <summary>
        /// 日報
        /// 每行每cell都是自訂的
        /// </summary>
        /// <param name="dt_row">每個cell的字</param>
        /// <returns>輸出PdfPTable</returns>
        private PdfPTable PDFTable_Day(string[] dt_row, bool newuser = false)
        {
            // Relative widths 2:3:8:1 over 500 points give the content column about 286 points;
            // when newuser is false, the first cell is blanked in the caller's own array before
            // layout so a repeated name is not printed.
            float[] widths = new float[] { 2, 3, 8, 1 };
            //產生含4個cell的列
            PdfPTable table = new PdfPTable(widths);
            //設定表格總寬
            table.TotalWidth = 500f;
            //不可修改表格寬度
            table.LockedWidth = true;
            //第一列的內容
            if(!newuser) dt_row[0] = "";
            for (int i = 0; i < dt_row.Length; i++)
            {
                int count = dt_row[i].Split('\n').Length;
                if (count == 0)
                    count = 1;
                PdfPCell cell = new PdfPCell(new Phrase(dt_row[i], chFont));
                cell.HorizontalAlignment = Element.ALIGN_LEFT;
                cell.VerticalAlignment = Element.ALIGN_TOP;
                // 14 points per text line, e.g. category over item gives 28 points.
                cell.FixedHeight = 14 * count;
                
                if (newuser && i != 0)
                {
                    cell.Border = Rectangle.TOP_BORDER;
                }
                else
                {
                    cell.Border = Rectangle.NO_BORDER;
                }
                table.AddCell(cell);

            }

            return table;
        }
        /// <summary>
        /// 寄送郵件
        /// </summary>
        /// <param name="Mial_Main">郵件訊息</param>
        /// <param name="AttachFile">附件</param>
        private void SendEmail(List<string> RecAddressList, string Mial_Main , string[] AttachFile )
        {


            // The status line is appended before sending, so it appears even if the send later
            // fails.
            status += "寄送" + Mial_Main +"\n";
            SmtpClient client = new SmtpClient("mail.company.example");
            // The sender's password is read from the application settings rather than kept in the
            // code.
            client.Credentials = new NetworkCredential("admin@company.example", System.Configuration.ConfigurationManager.AppSettings["MailPassword"]);

            MailMessage msg = new MailMessage();
            // Subject and body use the Big5 code page for traditional Chinese text.
            msg.SubjectEncoding = System.Text.Encoding.GetEncoding("BIG5");
            msg.BodyEncoding = System.Text.Encoding.GetEncoding("BIG5");

            msg.Priority = MailPriority.Normal;
            msg.IsBodyHtml = false;

            //寄件者以及收件者
            msg.From = new MailAddress("admin@company.example");

            // An empty recipient list returns without sending; Run passes the fixed list, and
            // Run_note calls this only when it has at least one address.
            if (RecAddressList.Count == 0)
            {
                return;
            }

            foreach (string str in RecAddressList)
            {
                msg.To.Add(str);
            }

            msg.Subject = Mial_Main;
            // The body repeats the subject; the report itself travels as the attachment.
            msg.Body = Mial_Main;
            //添加附件
            foreach (string af in AttachFile)
            {
                // Each path is attached under its file name only, without the directory.
                Attachment attachment = new Attachment(af);

                attachment.Name = Path.GetFileName(af);
                msg.Attachments.Add(attachment);
            }
            try
            {
                client.Send(msg);//寄出該信件 
            }
            catch (Exception)
            {
                throw;
            }
            finally
            {
                // The client and the message, which holds the attached files open, are disposed
                // whether or not the send succeeds. Send errors are rethrown to the caller.
                client.Dispose();
                msg.Dispose();
            }
        }

    }

    //自製類別 for weekreport
    public class reportData_Week
    {
        private string _Type;
        private string _Item;
        /// <summary>
        /// Parsed hours; 0 when the stored text could not be parsed.
        /// </summary>
        private double _Hours;

        // Properties 
        public string Type
        {
            get { return _Type; }
            set { _Type = value; }
        }
        public string Item
        {
            get { return _Item; }
            set { _Item = value; }
        }
        public double Hours
        {
            get { return _Hours; }
            set { _Hours = value; }
        }
    }

    //自製類別 for dayreport
    public class reportData_Day
    {
        /// <summary>
        /// Holds the user ID as read from the table until Run replaces it with the display name.
        /// </summary>
        private string _Name;
        //類別
        private string _Type;
        //項目
        private string _Item;
        private string _LinesQ;
        private string _LinesNQ;
        /// <summary>
        /// Hours kept as raw text and printed with hr appended, so day mode never parses them.
        /// </summary>
        private string _Hours;
        //有無note說明
        private string _Note;

        // Properties
        public string Name
        {
            get { return _Name; }
            set { _Name = value; }
        }

        public string Type
        {
            get { return _Type; }
            set { _Type = value; }
        }

        public string Item
        {
            get { return _Item; }
            set { _Item = value; }
        }

        public string LinesQ
        {
            get { return _LinesQ; }
            set { _LinesQ = value; }
        }

        public string LinesNQ
        {
            get { return _LinesNQ; }
            set { _LinesNQ = value; }
        }

        public string Hours
        {
            get { return _Hours; }
            set { _Hours = value; }
        }

        /// <summary>
        /// Run compares this with "1"; any other value adds the &lt;*&gt; marker to the printed
        /// hours.
        /// </summary>
        public string Note
        {
            get { return _Note; }
            set { _Note = value; }
        }
    }

    //自製類別
    public class User
    {
        private string _ID;
        private string _Name_Ch;
        private string _Name_En;

        // Properties
        public string ID
        {
            get { return _ID; }
            set { _ID = value; }
        }

        public string Name_Ch
        {
            get { return _Name_Ch; }
            set { _Name_Ch = value; }
        }
        public string Name_En
        {
            get { return _Name_En; }
            set { _Name_En = value; }
        }
    }

    /// <summary>
    /// Shared shape for category totals, whose Item stays null, and for per-item rows in week and
    /// month reports.
    /// </summary>
    public class week_showdata
    {
        //類別
        public string Type { get; set; }
        public string Item { get; set; }
        /// <summary>
        /// Sum of the hours of the rows that fall into this category or item.
        /// </summary>
        public double Time { get; set; }
        /// <summary>
        /// Fraction from 0 to 1 of all hours in the range, later printed with the P format.
        /// </summary>
        public double Percent { get; set; }
    }
}

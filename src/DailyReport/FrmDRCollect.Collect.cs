/*
 * Imports an account-balance sheet from an Excel workbook into dbo.COST_SubjectBalance when the
 * report date calls for it, then starts the collection query in the background. The click handler
 * asks for an exchange rate for types 0 and 1 and decides whether an import is due. If so, it
 * opens the chosen workbook through Excel interop, checks the two header rows and walks the data
 * rows. GetCellText reads every cell, and XmlAttribute turns each row's values into escaped
 * attributes that form one XML document, which a single SQL batch shreds into the table after
 * truncating it. Excel objects are closed and released in a finally block; only then does the
 * handler disable the button and call m_Query asynchronously with Collect_Complete as its
 * callback.
 */
namespace DailyReport.DailyReport
{
    using System;
    using Excel = Microsoft.Office.Interop.Excel;
    using System.Windows.Forms;
    using YCH.CommonClass;
    using YCH.DataBase;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using YCH.Windows.Forms;
    using YCH.SmartClient;
    using System.Security.Cryptography.X509Certificates;
    using System.Collections;
    using System.Xml;
    using ZhiBanCommon;
    using ZhiBanConfig;

    using System.Web.Services.Discovery;



    /// <summary>
    /// 余额采集
    /// </summary>
    public partial class FrmDRCollect : ZhiBanCommon.Form
    {
        /// <summary>
        /// Runs on the UI thread. An early return starts no query and leaves the button enabled;
        /// this happens when the rate dialog or file dialog is cancelled, when the file name is
        /// empty, or when the header check fails. An exception during the import, an empty sheet
        /// and a failed SQL batch all still fall through to the background query at the end.
        /// </summary>
        private void btnCollect_Click(object sender, EventArgs e)
        {
            // Reused: it first holds the month-end query, then its single result, then each
            // statement added to the database batch.
            string strSql = "";

            // Types 0 and 1 need a rate. Any other type keeps whatever HuiLv already held and
            // skips both the dialog and the import.
            if (m_iType == 0 || m_iType == 1)
            {
                // Shown modally over this form and told the type. Its ret field is false when the
                // user backs out, and its huilv value becomes HuiLv, which is later passed to
                // m_Query.
                FrmHUILV frm = new FrmHUILV();
                frm.StartPosition = FormStartPosition.CenterParent;
                frm.m_iType = m_iType;
                frm.ShowDialog();
                // Cancelling the rate dialog abandons the whole collection, not just the import.
                if (frm.ret == false)
                    return;
                HuiLv = Convert.ToDecimal(frm.huilv);
            }

            // 1 means the balance sheet must be imported before the query runs. It stays 0 for
            // every type other than 0 and 1.
            int iMonthEndFlag = 0;
            if (m_iType == 0)
            {
                // The date is written into the batch as text, including its time part, so that it
                // can be compared with the period end returned by HD_fn_DailyReport_GetKJQJ.
                strSql = "declare @mDate datetime='" + m_dDate.ToString("yyyy-MM-dd HH:mm:ss") + "'";
                // The batch selects 1 when @mDate is exactly one day before the period's endDate,
                // and 0 otherwise. If the function returns an endDate one day after m_dDate,
                // DATEADD(DD,-1,...) equals @mDate and the flag is 1. Because full datetime values
                // are compared, a differing time part on m_dDate gives 0.
                strSql += @"declare @MonthEnd datetime--会计期间，@p_Date所在月第一天
                        declare @MonthLastDay tinyint--@p_Date是否本月最后一天 0-否；1-是
                        set @MonthLastDay=0
                        select @MonthEnd=endDate from dbo.HD_fn_DailyReport_GetKJQJ(@mDate,1)
                        if(@mDate=dateadd(DD,-1,@MonthEnd))
                        begin
                            set @MonthLastDay=1
                        end	
                        select @MonthLastDay";

                // The result comes back as text. Only the exact string "1" turns the import on;
                // anything else leaves the flag at 0.
                strSql = Common.Data.GetOneResult(strSql);
                if (strSql == "1")
                    iMonthEndFlag = 1;
            }
            else if (m_iType == 1)
            {
                // Type 1 imports the balance sheet on every run, whatever the date.
                iMonthEndFlag = 1;
            }

            if (iMonthEndFlag == 1)
            {
                #region 导入科目余额表
                // Declared outside the try so the finally block can close and release whatever was
                // created before a failure.
                Excel.ApplicationClass excelApp = null;
                Excel.Workbook workbook = null;
                Excel.Worksheet sheet = null;
                // These variables serve twice: during the header check they hold header text, and
                // in the row loop they hold cell values. They start as "" or "0", so a blank first
                // header cell fails the check instead of matching.
                string code = "", name = "", currency = "", direction1 = "";
                string initBalance = "0", initOriginal = "0", initFractional = "0";
                string debit = "0", debitOriginal = "0", debitFractional = "0";
                string credit = "0", creditOriginal = "0", creditFractional = "0";
                string debitTotal = "0", debitTotalOriginal = "0", debitTotalFractional = "0";
                string creditTotal = "0", creditTotalOriginal = "0", creditTotalFractional = "0";
                string direction2 = "";
                string finalBalance = "0", finalOriginal = "0", finalFractional = "0";
                // Used only by the header check, for the sub-titles in the second header row of
                // each amount group.
                string originalTitle = "", fractionalTitle = "", localTitle = "";
                // Both are 1-based Excel row numbers and are set below for the chosen layout.
                int titleRow = 1;//标题行
                int startRow = 1;//数据起始行
                // The NCC layout has 17 columns, with headers on rows 2 and 3 and data from row 4.
                // The other layout has 23 columns, adding a 辅币 column to every amount group, with
                // headers on rows 8 and 9 and data from row 10.
                if (m_IsUsedNCC == "1")
                {
                    titleRow = 2;
                    startRow = 4;
                    // The text lists the headers this layout expects and is shown only if the
                    // check fails. A GetMsg result equal to "not found" in any letter case falls
                    // back to the built-in text, the same pattern used for every message below.
                    msg = GetMsg("msg_FrmDRCollect_CollectMsg_NCC");
                    if (msg.ToLower() == "not found") { msg = "当前列标题格式不正确，科目编码、科目名称、币种、方向、期初余额原币、期初余额本币、本期借方原币、本期借方本币、本期贷方原币、本期贷方本币、借方累计原币、借方累计本币、贷方累计原币、贷方累计本币、方向、期末余额原币、期末余额本币！"; }
                }
                else
                {
                    titleRow = 8;
                    startRow = 10;
                    msg = GetMsg("msg_FrmDRCollect_CollectMsg");
                    if (msg.ToLower() == "not found") { msg = "当前列标题格式不正确，科目编码、科目名称、币种、方向、期初余额原币、期初余额辅币、期初余额本币、本期借方原币、本期借方辅币、本期借方本币、本期贷方原币、本期贷方辅币、本期贷方本币、借方累计原币、借方累计辅币、借方累计本币、贷方累计原币、贷方累计辅币、贷方累计本币、方向、期末余额原币、期末余额辅币、期末余额本币！"; }
                }
                // Copied because msg is reused for the dialog title before the header check can
                // report a failure.
                string titleMsg = msg;
                // Counts the rows turned into XML elements. Zero means nothing is written to the
                // database.
                int count = 0;
                try
                {
                    // The .xlsx filter is listed first, so it is the one the dialog starts with.
                    OpenFileDialog openDlg = new OpenFileDialog();
                    msg = GetMsg("msg_FrmDRCollect_CollectTitle");
                    if (msg.ToLower() == "not found") { msg = "导入科目余额"; }
                    openDlg.Title = msg;
                    openDlg.Filter = "Excel文件(*.xlsx)|*.xlsx|Excel文件(*.xls)|*.xls";
                    // Cancelling here returns before Excel is started, so the finally block finds
                    // every object null and does nothing.
                    if (openDlg.ShowDialog() != DialogResult.OK) { return; }

                    // Excel is started before the file name is checked, so an empty name returns
                    // with excelApp set and the finally block quits it.
                    excelApp = new Excel.ApplicationClass();
                    string strFileName = openDlg.FileName;
                    if (string.IsNullOrEmpty(strFileName)) { return; }
                    // Keeps Excel from raising its own prompts while it runs without a visible
                    // window.
                    excelApp.DisplayAlerts = false;
                    // Missing.Value leaves each optional argument of Workbooks.Open at Excel's
                    // default.
                    object missing = Missing.Value;
                    workbook = excelApp.Workbooks.Open(strFileName, missing, missing, missing, missing, missing, missing, missing, missing, missing, missing, missing, missing, missing, missing);
                    // Only the first worksheet is read; Worksheets is indexed from 1.
                    sheet = (Excel.Worksheet)workbook.Worksheets[1];

                    //校验列标题，空单元格沿用同一标题上一次读到的值
                    bool titleOk;
                    // The chain uses &&, so it stops at the first mismatch. Each call passes the
                    // variable being assigned as the default, so a valueless cell inherits the
                    // group's previous header. For example, if columns 5 and 6 are merged under
                    // 期初余额, column 6 has no value of its own, initBalance keeps 期初余额, and the
                    // check passes.
                    if (m_IsUsedNCC == "1")
                    {
                        // Each amount group spans two columns here, 原币 then 本币. Column 15 of the
                        // second header row must read 方向, either directly or by inheriting it from
                        // the row above when that cell is blank.
                        titleOk = (code = GetCellText(sheet, titleRow, 1, code)) == "科目编码"
                            && (name = GetCellText(sheet, titleRow, 2, name)) == "科目名称"
                            && (currency = GetCellText(sheet, titleRow, 3, currency)) == "币种"
                            && (direction1 = GetCellText(sheet, titleRow, 4, direction1)) == "方向"
                            && (initBalance = GetCellText(sheet, titleRow, 5, initBalance)) == "期初余额"
                            && (initBalance = GetCellText(sheet, titleRow, 6, initBalance)) == "期初余额"
                            && (debit = GetCellText(sheet, titleRow, 7, debit)) == "本期借方"
                            && (debit = GetCellText(sheet, titleRow, 8, debit)) == "本期借方"
                            && (credit = GetCellText(sheet, titleRow, 9, credit)) == "本期贷方"
                            && (credit = GetCellText(sheet, titleRow, 10, credit)) == "本期贷方"
                            && (debitTotal = GetCellText(sheet, titleRow, 11, debitTotal)) == "借方累计"
                            && (debitTotal = GetCellText(sheet, titleRow, 12, debitTotal)) == "借方累计"
                            && (creditTotal = GetCellText(sheet, titleRow, 13, creditTotal)) == "贷方累计"
                            && (creditTotal = GetCellText(sheet, titleRow, 14, creditTotal)) == "贷方累计"
                            && (direction2 = GetCellText(sheet, titleRow, 15, direction2)) == "方向"
                            && (finalBalance = GetCellText(sheet, titleRow, 16, finalBalance)) == "期末余额"
                            && (finalBalance = GetCellText(sheet, titleRow, 17, finalBalance)) == "期末余额"
                            && (originalTitle = GetCellText(sheet, titleRow + 1, 5, originalTitle)) == "原币"
                            && (localTitle = GetCellText(sheet, titleRow + 1, 6, localTitle)) == "本币"
                            && (originalTitle = GetCellText(sheet, titleRow + 1, 7, originalTitle)) == "原币"
                            && (localTitle = GetCellText(sheet, titleRow + 1, 8, localTitle)) == "本币"
                            && (originalTitle = GetCellText(sheet, titleRow + 1, 9, originalTitle)) == "原币"
                            && (localTitle = GetCellText(sheet, titleRow + 1, 10, localTitle)) == "本币"
                            && (originalTitle = GetCellText(sheet, titleRow + 1, 11, originalTitle)) == "原币"
                            && (localTitle = GetCellText(sheet, titleRow + 1, 12, localTitle)) == "本币"
                            && (originalTitle = GetCellText(sheet, titleRow + 1, 13, originalTitle)) == "原币"
                            && (localTitle = GetCellText(sheet, titleRow + 1, 14, localTitle)) == "本币"
                            && (direction2 = GetCellText(sheet, titleRow + 1, 15, direction2)) == "方向"
                            && (originalTitle = GetCellText(sheet, titleRow + 1, 16, originalTitle)) == "原币"
                            && (localTitle = GetCellText(sheet, titleRow + 1, 17, localTitle)) == "本币";
                    }
                    else
                    {
                        // Each amount group spans three columns here, 原币, 辅币 and 本币, so the check
                        // covers columns 1 to 23 and their sub-titles from column 5 on.
                        titleOk = (code = GetCellText(sheet, titleRow, 1, code)) == "科目编码"
                            && (name = GetCellText(sheet, titleRow, 2, name)) == "科目名称"
                            && (currency = GetCellText(sheet, titleRow, 3, currency)) == "币种"
                            && (direction1 = GetCellText(sheet, titleRow, 4, direction1)) == "方向"
                            && (initBalance = GetCellText(sheet, titleRow, 5, initBalance)) == "期初余额"
                            && (initBalance = GetCellText(sheet, titleRow, 6, initBalance)) == "期初余额"
                            && (initBalance = GetCellText(sheet, titleRow, 7, initBalance)) == "期初余额"
                            && (debit = GetCellText(sheet, titleRow, 8, debit)) == "本期借方"
                            && (debit = GetCellText(sheet, titleRow, 9, debit)) == "本期借方"
                            && (debit = GetCellText(sheet, titleRow, 10, debit)) == "本期借方"
                            && (credit = GetCellText(sheet, titleRow, 11, credit)) == "本期贷方"
                            && (credit = GetCellText(sheet, titleRow, 12, credit)) == "本期贷方"
                            && (credit = GetCellText(sheet, titleRow, 13, credit)) == "本期贷方"
                            && (debitTotal = GetCellText(sheet, titleRow, 14, debitTotal)) == "借方累计"
                            && (debitTotal = GetCellText(sheet, titleRow, 15, debitTotal)) == "借方累计"
                            && (debitTotal = GetCellText(sheet, titleRow, 16, debitTotal)) == "借方累计"
                            && (creditTotal = GetCellText(sheet, titleRow, 17, creditTotal)) == "贷方累计"
                            && (creditTotal = GetCellText(sheet, titleRow, 18, creditTotal)) == "贷方累计"
                            && (creditTotal = GetCellText(sheet, titleRow, 19, creditTotal)) == "贷方累计"
                            && (direction2 = GetCellText(sheet, titleRow, 20, direction2)) == "方向"
                            && (finalBalance = GetCellText(sheet, titleRow, 21, finalBalance)) == "期末余额"
                            && (finalBalance = GetCellText(sheet, titleRow, 22, finalBalance)) == "期末余额"
                            && (finalBalance = GetCellText(sheet, titleRow, 23, finalBalance)) == "期末余额"
                            && (originalTitle = GetCellText(sheet, titleRow + 1, 5, originalTitle)) == "原币"
                            && (fractionalTitle = GetCellText(sheet, titleRow + 1, 6, fractionalTitle)) == "辅币"
                            && (localTitle = GetCellText(sheet, titleRow + 1, 7, localTitle)) == "本币"
                            && (originalTitle = GetCellText(sheet, titleRow + 1, 8, originalTitle)) == "原币"
                            && (fractionalTitle = GetCellText(sheet, titleRow + 1, 9, fractionalTitle)) == "辅币"
                            && (localTitle = GetCellText(sheet, titleRow + 1, 10, localTitle)) == "本币"
                            && (originalTitle = GetCellText(sheet, titleRow + 1, 11, originalTitle)) == "原币"
                            && (fractionalTitle = GetCellText(sheet, titleRow + 1, 12, fractionalTitle)) == "辅币"
                            && (localTitle = GetCellText(sheet, titleRow + 1, 13, localTitle)) == "本币"
                            && (originalTitle = GetCellText(sheet, titleRow + 1, 14, originalTitle)) == "原币"
                            && (fractionalTitle = GetCellText(sheet, titleRow + 1, 15, fractionalTitle)) == "辅币"
                            && (localTitle = GetCellText(sheet, titleRow + 1, 16, localTitle)) == "本币"
                            && (originalTitle = GetCellText(sheet, titleRow + 1, 17, originalTitle)) == "原币"
                            && (fractionalTitle = GetCellText(sheet, titleRow + 1, 18, fractionalTitle)) == "辅币"
                            && (localTitle = GetCellText(sheet, titleRow + 1, 19, localTitle)) == "本币"
                            && (direction2 = GetCellText(sheet, titleRow + 1, 20, direction2)) == "方向"
                            && (originalTitle = GetCellText(sheet, titleRow + 1, 21, originalTitle)) == "原币"
                            && (fractionalTitle = GetCellText(sheet, titleRow + 1, 22, fractionalTitle)) == "辅币"
                            && (localTitle = GetCellText(sheet, titleRow + 1, 23, localTitle)) == "本币";
                    }
                    // A failed check returns inside the try, so the finally block still closes the
                    // workbook, but no query is started.
                    if (!titleOk)
                    {
                        MessageBox.Show(titleMsg);
                        return;
                    }

                    // All rows are gathered into one XML string so the database receives them in a
                    // single statement.
                    string strXml = "<SubjectBalance>";
                    // UsedRange.Rows.Count is read again through COM on every pass. The loop ends
                    // at that count or at the 总计 row, whichever comes first. Rows with a blank
                    // code are still exported, with an empty cCode.
                    for (int row = startRow; row <= sheet.UsedRange.Rows.Count; row++)
                    {
                        // The resets clear the header text and the previous row's values, so a
                        // blank cell yields "" for text fields and "0" for amounts. The 辅币
                        // variables stay "0" in the NCC layout because no column feeds them.
                        code = "";
                        currency = "";
                        direction1 = "";
                        initBalance = "0";
                        initOriginal = "0";
                        initFractional = "0";
                        debit = "0";
                        debitOriginal = "0";
                        debitFractional = "0";
                        credit = "0";
                        creditOriginal = "0";
                        creditFractional = "0";
                        debitTotal = "0";
                        debitTotalOriginal = "0";
                        debitTotalFractional = "0";
                        creditTotal = "0";
                        creditTotalOriginal = "0";
                        creditTotalFractional = "0";
                        direction2 = "";
                        finalBalance = "0";
                        finalOriginal = "0";
                        finalFractional = "0";

                        // The code is read first because the 总计 test decides whether the row is
                        // exported at all.
                        code = GetCellText(sheet, row, 1, code);
                        // The total row and everything below it are ignored.
                        if (code == "总计")
                            break;

                        // Column 2, the account name, is read in neither layout, so only the code
                        // identifies a row.
                        if (m_IsUsedNCC == "1")
                        {
                            // NCC order: 原币 then 本币 for each of the five amount groups, with the
                            // second direction in column 15.
                            currency = GetCellText(sheet, row, 3, currency);
                            direction1 = GetCellText(sheet, row, 4, direction1);
                            initOriginal = GetCellText(sheet, row, 5, initOriginal);
                            initBalance = GetCellText(sheet, row, 6, initBalance);
                            debitOriginal = GetCellText(sheet, row, 7, debitOriginal);
                            debit = GetCellText(sheet, row, 8, debit);
                            creditOriginal = GetCellText(sheet, row, 9, creditOriginal);
                            credit = GetCellText(sheet, row, 10, credit);
                            debitTotalOriginal = GetCellText(sheet, row, 11, debitTotalOriginal);
                            debitTotal = GetCellText(sheet, row, 12, debitTotal);
                            creditTotalOriginal = GetCellText(sheet, row, 13, creditTotalOriginal);
                            creditTotal = GetCellText(sheet, row, 14, creditTotal);
                            direction2 = GetCellText(sheet, row, 15, direction2);
                            finalOriginal = GetCellText(sheet, row, 16, finalOriginal);
                            finalBalance = GetCellText(sheet, row, 17, finalBalance);
                        }
                        else
                        {
                            // Standard order: 原币, 辅币 and 本币 for each amount group, with the second
                            // direction in column 20.
                            currency = GetCellText(sheet, row, 3, currency);
                            direction1 = GetCellText(sheet, row, 4, direction1);
                            initOriginal = GetCellText(sheet, row, 5, initOriginal);
                            initFractional = GetCellText(sheet, row, 6, initFractional);
                            initBalance = GetCellText(sheet, row, 7, initBalance);
                            debitOriginal = GetCellText(sheet, row, 8, debitOriginal);
                            debitFractional = GetCellText(sheet, row, 9, debitFractional);
                            debit = GetCellText(sheet, row, 10, debit);
                            creditOriginal = GetCellText(sheet, row, 11, creditOriginal);
                            creditFractional = GetCellText(sheet, row, 12, creditFractional);
                            credit = GetCellText(sheet, row, 13, credit);
                            debitTotalOriginal = GetCellText(sheet, row, 14, debitTotalOriginal);
                            debitTotalFractional = GetCellText(sheet, row, 15, debitTotalFractional);
                            debitTotal = GetCellText(sheet, row, 16, debitTotal);
                            creditTotalOriginal = GetCellText(sheet, row, 17, creditTotalOriginal);
                            creditTotalFractional = GetCellText(sheet, row, 18, creditTotalFractional);
                            creditTotal = GetCellText(sheet, row, 19, creditTotal);
                            direction2 = GetCellText(sheet, row, 20, direction2);
                            finalOriginal = GetCellText(sheet, row, 21, finalOriginal);
                            finalFractional = GetCellText(sheet, row, 22, finalFractional);
                            finalBalance = GetCellText(sheet, row, 23, finalBalance);
                        }

                        // Attribute names must match the XPath names in the SQL batch exactly,
                        // letter case included, or value() yields NULL for that column. Text
                        // fields pass isNumber false, so an empty code or direction stays empty
                        // rather than becoming 0.
                        strXml += "<ValueDetail"
                            + XmlAttribute("cCode", code, false)
                            + XmlAttribute("CurrencyType", currency, false)
                            + XmlAttribute("Direction1", direction1, false)
                            + XmlAttribute("InitialBalance", initBalance, true)
                            + XmlAttribute("Initialoriginal", initOriginal, true)
                            + XmlAttribute("Initialfractional", initFractional, true)
                            + XmlAttribute("DebitCurrent", debit, true)
                            + XmlAttribute("Debitoriginal", debitOriginal, true)
                            + XmlAttribute("Debitfractional", debitFractional, true)
                            + XmlAttribute("CreditCurrent", credit, true)
                            + XmlAttribute("Creditoriginal", creditOriginal, true)
                            + XmlAttribute("Creditfractional", creditFractional, true)
                            + XmlAttribute("DebitTotal", debitTotal, true)
                            + XmlAttribute("DebitTotaloriginal", debitTotalOriginal, true)
                            + XmlAttribute("DebitTotalfractional", debitTotalFractional, true)
                            + XmlAttribute("CreditTotal", creditTotal, true)
                            + XmlAttribute("CreditTotaloriginal", creditTotalOriginal, true)
                            + XmlAttribute("CreditTotalfractional", creditTotalFractional, true)
                            + XmlAttribute("Direction2", direction2, false)
                            + XmlAttribute("FinalBalance", finalBalance, true)
                            + XmlAttribute("FinalBalanceoriginal", finalOriginal, true)
                            + XmlAttribute("FinalBalancefractional", finalFractional, true)
                            + " />";
                        // Counts every exported row, including rows with a blank code.
                        count++;
                    }
                    // Closes the root element so the batch receives a single well-formed document.
                    strXml += "</SubjectBalance>";

                    // An empty sheet shows a message and still falls through to the background
                    // query. The table keeps its previous contents, because the truncate is never
                    // sent.
                    if (count == 0)
                    {
                        msg = GetMsg("msg_FrmDRCollect_CollectNoData");
                        if (msg.ToLower() == "not found") { msg = "导入的科目余额表没有数据！"; }
                        MessageBox.Show(msg);
                    }
                    else
                    {
                        // The statements go to ExecuteNonQueryMulti in list order: the truncate
                        // clears the old balances, then the batch inserts the new ones.
                        ArrayList sqlList = new ArrayList();
                        // Removes every existing row. It is sent only when at least one row was
                        // read from the sheet.
                        strSql = "truncate table dbo.COST_SubjectBalance";
                        sqlList.Add(strSql);
                        // The xml type's nodes() and value() methods require ARITHABORT ON. The
                        // XML is embedded as a string literal. Escape in XmlAttribute turns
                        // apostrophes into &apos;, so cell text does not end the literal early.
                        strSql = @"SET ARITHABORT ON
                            declare @xmlDate xml='" + strXml + "'";
                        // The table variable stages the shredded rows before they are copied into
                        // dbo.COST_SubjectBalance. value() yields NULL for a missing attribute,
                        // and a numeric attribute that is not a valid decimal makes the whole
                        // batch fail.
                        strSql += @"declare @t_SubjectBalance table
                            (
                                cCode varchar(50),--科目编码
                                 CurrencyType varchar(50),--币种
                                Direction1 varchar(10),--方向1
                                InitialBalance decimal(18,2),--期初余额本币
                                Initialoriginal decimal(18,2),--期初余额原币
                                Initialfractional decimal(18,2),--期初余额辅币
                                DebitCurrent decimal(18,2),--本期借方本币
                                Debitoriginal decimal(18,2),--本期借方原币
                                Debitfractional decimal(18,2),--本期借方辅币
                                CreditCurrent decimal(18,2),--本期贷方本币
                                Creditoriginal decimal(18,2),--本期贷方原币
                                Creditfractional decimal(18,2),--本期贷方辅币
                                DebitTotal decimal(18,2),--借方累计本币
                                DebitTotaloriginal decimal(18,2),--借方累计原币
                                DebitTotalfractional decimal(18,2),--借方累计辅币
                                CreditTotal decimal(18,2),--贷方累计本币
                                CreditTotaloriginal decimal(18,2),--贷方累计原币
                                CreditTotalfractional decimal(18,2),--贷方累计辅币
                                Direction2 varchar(10),--方向2
                                FinalBalance decimal(18,2),--期末余额本币
                                FinalBalanceoriginal decimal(18,2),--期末余额原币
                                FinalBalancefractional decimal(18,2)--期末余额辅币
                            )
                            insert into @t_SubjectBalance(cCode,CurrencyType,Direction1,InitialBalance,Initialoriginal,Initialfractional,DebitCurrent,Debitoriginal,Debitfractional,CreditCurrent,Creditoriginal,Creditfractional,DebitTotal,DebitTotaloriginal,DebitTotalfractional,CreditTotal,CreditTotaloriginal,CreditTotalfractional,Direction2,FinalBalance,FinalBalanceoriginal,FinalBalancefractional)
                            select
                                T.c.value('(@cCode)[1]', 'varchar(50)')--科目编码
                                ,T.c.value('(@CurrencyType)[1]', 'varchar(10)')--币种
                                ,T.c.value('(@Direction1)[1]', 'varchar(10)')--方向1
                                ,T.c.value('(@InitialBalance)[1]', 'decimal(18,2)')--期初余额本币
                                ,T.c.value('(@Initialoriginal)[1]', 'decimal(18,2)')--期初余额原币
                                ,T.c.value('(@Initialfractional)[1]', 'decimal(18,2)')--期初余额辅币
                                ,T.c.value('(@DebitCurrent)[1]', 'decimal(18,2)')--本期借方本币
                                ,T.c.value('(@Debitoriginal)[1]', 'decimal(18,2)')--本期借方原币
                                ,T.c.value('(@Debitfractional)[1]', 'decimal(18,2)')--本期借方辅币

                                ,T.c.value('(@CreditCurrent)[1]', 'decimal(18,2)')--本期贷方本币
                                ,T.c.value('(@Creditoriginal)[1]', 'decimal(18,2)')--本期贷方原币
                                ,T.c.value('(@Creditfractional)[1]', 'decimal(18,2)')--本期贷方辅币
                                ,T.c.value('(@DebitTotal)[1]', 'decimal(18,2)')--借方累计本币
                                ,T.c.value('(@DebitTotaloriginal)[1]', 'decimal(18,2)')--借方累计原币
                                ,T.c.value('(@DebitTotalfractional)[1]', 'decimal(18,2)')--借方累计辅币
                                ,T.c.value('(@CreditTotal)[1]', 'decimal(18,2)')--贷方累计本币
                                ,T.c.value('(@CreditTotaloriginal)[1]', 'decimal(18,2)')--贷方累计原币
                                ,T.c.value('(@CreditTotalfractional)[1]', 'decimal(18,2)')--贷方累计辅币
                                ,T.c.value('(@Direction2)[1]', 'varchar(10)')--方向2
                                ,T.c.value('(@FinalBalance)[1]', 'decimal(18,2)')--期末余额本币
                                ,T.c.value('(@FinalBalanceoriginal)[1]', 'decimal(18,2)')--期末余额原币
                                ,T.c.value('(@FinalBalancefractional)[1]', 'decimal(18,2)')--期末余额辅币
                            from @xmlDate.nodes('//ValueDetail') as T(c)
                            --插入COST_SubjectBalance
                            insert into dbo.COST_SubjectBalance(cCode,CurrencyType,Direction1,InitialBalance,Initialoriginal,Initialfractional,DebitCurrent,Debitoriginal,Debitfractional,CreditCurrent,Creditoriginal,Creditfractional,DebitTotal,DebitTotaloriginal,DebitTotalfractional,CreditTotal,CreditTotaloriginal,CreditTotalfractional,Direction2,FinalBalance,FinalBalanceoriginal,FinalBalancefractional)
                            select cCode,CurrencyType,Direction1,InitialBalance,Initialoriginal,Initialfractional,DebitCurrent,Debitoriginal,Debitfractional,CreditCurrent,Creditoriginal,Creditfractional,DebitTotal,DebitTotaloriginal,DebitTotalfractional,CreditTotal,CreditTotaloriginal,CreditTotalfractional,Direction2,FinalBalance,FinalBalanceoriginal,FinalBalancefractional
                            from @t_SubjectBalance";
                        // Added as the second statement, after the truncate.
                        sqlList.Add(strSql);

                        // A false result shows the error text but, like the other failures after
                        // the header check, does not stop the query started below.
                        if (!Common.Data.ExecuteNonQueryMulti(sqlList))
                        {
                            msg = GetMsg("msg_FrmDRCollect_CollectError");
                            if (msg.ToLower() == "not found") { msg = "导入科目余额时出现错误！"; }
                            MessageBox.Show(msg);
                        }
                    }
                }
                catch (Exception er)
                {
                    // Excel and parsing exceptions land here. The exception message is appended to
                    // the text shown, and execution continues through the finally block to the
                    // query.
                    msg = GetMsg("msg_FrmDRCollect_CollectError");
                    if (msg.ToLower() == "not found") { msg = "导入科目余额时出现错误！"; }
                    MessageBox.Show(msg + er.Message.ToString());
                }
                finally
                {
                    // The workbook is closed first, then any other open workbooks, then Excel is
                    // quit, and finally each interop wrapper is released so the Excel process can
                    // exit.
                    if (workbook != null && sheet != null)
                    {
                        ((Excel._Workbook)workbook).Close(null, null, null);
                        excelApp.Application.Workbooks.Close();
                        excelApp.Quit();
                        if (Marshal.IsComObject(excelApp)) Marshal.ReleaseComObject(excelApp);
                        if (Marshal.IsComObject(workbook)) Marshal.ReleaseComObject(workbook);
                        if (Marshal.IsComObject(sheet)) Marshal.ReleaseComObject(sheet);
                        excelApp = null;
                        workbook = null;
                        sheet = null;
                        // Nulling the locals and forcing collection lets the runtime drop
                        // remaining references to Excel objects. This includes the Range objects
                        // created in GetCellText, which are not released one by one.
                        GC.Collect();
                        GC.Collect();
                    }
                    else if (excelApp != null)
                    {
                        // Reached when Excel was started but the workbook or sheet was never
                        // obtained, for example after an empty file name or a failed Open.
                        excelApp.Quit();
                        if (Marshal.IsComObject(excelApp)) Marshal.ReleaseComObject(excelApp);
                        excelApp = null;
                        GC.Collect();
                        GC.Collect();
                    }
                }
                #endregion
            }

            // Disabled so the button cannot start a second collection while the first one runs.
            btnCollect.Enabled = false;
            pnlStatus.Visible = true;
            // BeginInvoke runs m_Query on a thread-pool thread, and Collect_Complete is called on
            // that thread when it finishes, not on the UI thread. The date, type and rate are
            // passed with their values at this moment.
            AsyncCallback Collect_cb = new AsyncCallback(Collect_Complete);
            m_Query.BeginInvoke(m_dDate, m_iType, 1, 1, HuiLv, Collect_cb, null);
        }

        /// <summary>
        /// 读取单元格文本，单元格为空时返回默认值
        /// </summary>
        private static string GetCellText(Excel.Worksheet sheet, int row, int column, string defaultValue)
        {
            // Value2 returns the cell's raw value rather than its displayed text. A number
            // formatted as 1,234.50 therefore comes back as a double whose ToString gives 1234.5,
            // and a blank cell gives null.
            object value = ((Excel.Range)sheet.Cells[row, column]).Value2;
            return value == null ? defaultValue : value.ToString();
        }

        /// <summary>
        /// 生成XML属性，金额为空时取0
        /// </summary>
        private static string XmlAttribute(string name, string value, bool isNumber)
        {
            // Only numeric attributes get the 0 default. For example, XmlAttribute("DebitCurrent",
            // "", true) yields DebitCurrent="0", which value() can convert to decimal where an
            // empty string could not be.
            if (isNumber && value == "")
                value = "0";
            // SecurityElement.Escape replaces &, <, >, " and ' with entities. For example,
            // XmlAttribute("cCode", "A&B", false) yields cCode="A&amp;B", so the value cannot
            // break the attribute or the XML document.
            return " " + name + "=\"" + System.Security.SecurityElement.Escape(value) + "\"";
        }
    }

}

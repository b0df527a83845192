/*
 * Loads one report's rows into the flex grid dg1, lays them out, and recalculates formula rows
 * after the user edits a cell. SearchData runs the stored procedure through GetSearchData and
 * binds its first table to the grid. It then calls SetItemStyle to number rows, style labels and
 * merge repeated labels, and formats the value columns. The field m_iType picks the layout: 1 has
 * value columns 4–9 with column 5 editable, any other value makes column 4 editable.
 * dg1_BeforeEdit allows editing only on rows whose bModify2 is not 0. dg1_AfterEdit normalises the
 * entered number and calls ComputeFormula, which substitutes ~ItemCode~ tokens with current cell
 * values and evaluates each formula through CalcByJs.
 */
using System;
using System.Windows.Forms;
using System.Data.SqlClient;
using Microsoft.JScript;
using Microsoft.JScript.Vsa;

using Common = TELLEVAN.CommonClass.Common;
using DButil = TELLEVAN.DataBase.DButil;
using C1.Win.C1FlexGrid;
using TELLEVAN.DataBase;
using Microsoft.Win32;
using System.Data;
using System.Drawing;
using ZhiBanConfig;


using System.Drawing.Printing;
using TELLEVAN.Windows.Forms;
using ZhiBanCommon;

namespace DailyReport.DailyReport
{
    public partial class FrmDRCollect : ZhiBanCommon.Form
    {
        /// <summary>
        /// The layout branch below depends on the field m_iType, while the iType argument is only
        /// passed on to the query. The grid must expose the named columns iDecimalDigit2, align1,
        /// iBold1 and iColSpan1, which SetItemStyle and the formatting loops read.
        /// </summary>
        private void SearchData(DateTime dDate, int iType, int iCollectType)
        {
            DataTable tt = new DataTable();
            DataSet ds = new DataSet();
            ds = GetSearchData(dDate, iType, iCollectType);
            // Unless the procedure returns exactly two tables (rows, then memo), the grid and memo
            // are left as they were.
            if (ds.Tables.Count != 2) return;
            dg1.DataSource = ds.Tables[0];
            ResetColumnNames(ref dg1);

            // Only the first cell of the second table is shown; an empty table leaves txtMemo
            // unchanged.
            if (ds.Tables[1].Rows.Count > 0) txtMemo.Text = ds.Tables[1].Rows[0][0].ToString();

            //解决格式化显示
            if (dg1.Rows.Count <= 1) return;
            // Rows.Count includes header row 0, so reaching this line means at least one data row
            // exists.
            SetItemStyle();
            if (m_iType == 0)
            {
                if (iCollectType == 3)
                {
                    // Collect type 3 shows five value columns (4–8), other types show three (4–6);
                    // columns past that range stay bound but hidden.
                    dg1.Cols[4].Width = 150;
                    dg1.Cols[5].Width = 150;
                    dg1.Cols[6].Width = 150;
                    dg1.Cols[7].Width = 150;
                    dg1.Cols[8].Width = 150;

                    for (int i = 0; i < dg1.Cols.Count; i++)
                    {
                        dg1.Cols[i].AllowEditing = false;
                        if (i > 8) dg1.Cols[i].Visible = false;
                    }

                    for (int i = 1; i < dg1.Rows.Count; i++)
                    {
                        // Each data row gets its own right-aligned style, applied only to that
                        // row's value cells.
                        CellStyle cs = dg1.Styles.Add("Decimalstyle" + i);
                        cs.TextAlign = TextAlignEnum.RightCenter;
                        CellRange rg = dg1.GetCellRange(i, 4, i, 8);
                        rg.Style = cs;
                    }

                    for (int i = 1; i < dg1.Rows.Count; i++)
                    {
                        int iFormat2 = TELLEVAN.Converter.ParseToInt32(dg1.Rows[i]["iDecimalDigit2"]);

                        for (int j = 4; j < 9; j++)
                        {
                            // Each value is re-rendered with the row's own digit count, e.g.
                            // 1234.5000 with iDecimalDigit2 = 2 gives "1,234.50", which the next
                            // line trims to "1,234.5".
                            dg1.Rows[i][j] = String.Format("{0:N" + iFormat2.ToString() + "}", TELLEVAN.Converter.ParseToDecimal(dg1.Rows[i][j]));

                            // Trimming only runs when digits > 0, so a whole number such as "100"
                            // formatted with N0 is not cut down to "1".
                            if (iFormat2 > 0) dg1.Rows[i][j] = dg1.Rows[i][j].ToString().TrimEnd('0').TrimEnd('.');
                        }
                    }
                }
                else
                {
                    dg1.Cols[4].Width = 150;
                    dg1.Cols[5].Width = 150;
                    dg1.Cols[6].Width = 150;

                    for (int i = 0; i < dg1.Cols.Count; i++)
                    {
                        dg1.Cols[i].AllowEditing = false;
                        if (i > 6) dg1.Cols[i].Visible = false;
                    }

                    for (int i = 1; i < dg1.Rows.Count; i++)
                    {
                        CellStyle cs = dg1.Styles.Add("Decimalstyle" + i);
                        cs.TextAlign = TextAlignEnum.RightCenter;
                        CellRange rg = dg1.GetCellRange(i, 4, i, 6);
                        rg.Style = cs;
                    }

                    for (int i = 1; i < dg1.Rows.Count; i++)
                    {
                        int iFormat2 = TELLEVAN.Converter.ParseToInt32(dg1.Rows[i]["iDecimalDigit2"]);

                        for (int j = 4; j < 7; j++)
                        {

                            dg1.Rows[i][j] = String.Format("{0:N" + iFormat2.ToString() + "}", TELLEVAN.Converter.ParseToDecimal(dg1.Rows[i][j]));

                            if (iFormat2 > 0) dg1.Rows[i][j] = dg1.Rows[i][j].ToString().TrimEnd('0').TrimEnd('.');
                        }
                    }
                }
            }
            else if (m_iType == 1)
            {
                // Header cell of column 9 copies the caption of column 6.
                dg1.Rows[0][9] = dg1.Rows[0][6];

                dg1.Cols[4].Width = 150;
                dg1.Cols[5].Width = 150;
                dg1.Cols[6].Width = 100;

                dg1.Cols[7].Width = 150;
                dg1.Cols[8].Width = 150;
                dg1.Cols[9].Width = 100;
                dg1.Cols[10].Width = 150;

                for (int i = 0; i < dg1.Cols.Count; i++)
                {
                    dg1.Cols[i].AllowEditing = false;
                    if (i > 10) dg1.Cols[i].Visible = false;
                }

                for (int i = 1; i < dg1.Rows.Count; i++)
                {
                    CellStyle cs = dg1.Styles.Add("Decimalstyle" + i);
                    cs.TextAlign = TextAlignEnum.RightCenter;
                    // Columns 4–9 are right-aligned here, while column 10 keeps the default
                    // alignment.
                    CellRange rg = dg1.GetCellRange(i, 4, i, 9);
                    rg.Style = cs;
                }

                for (int i = 1; i < dg1.Rows.Count; i++)
                {
                    int iFormat2 = TELLEVAN.Converter.ParseToInt32(dg1.Rows[i]["iDecimalDigit2"]);

                    for (int j = 4; j < 10; j++)
                    {

                        dg1.Rows[i][j] = String.Format("{0:N" + iFormat2.ToString() + "}", TELLEVAN.Converter.ParseToDecimal(dg1.Rows[i][j]));

                        if (iFormat2 > 0) dg1.Rows[i][j] = dg1.Rows[i][j].ToString().TrimEnd('0').TrimEnd('.');
                    }
                }
            }
        }

        /// <summary>
        /// Builds an EXEC string for the stored procedure and returns whatever DataSet it yields;
        /// SearchData expects two tables back.
        /// </summary>
        private DataSet GetSearchData(DateTime dDate, int iType, int iCollectType)
        {
            string sSql = "";
            DataTable tt = new DataTable();
            DataSet ds = new DataSet();
            // Single quotes in the language value are doubled so the literal stays closed; the
            // date is inserted as DateTime's default string form.
            sSql = "dbo.HD_sp_DailyReport_DRSearch @p_Date='" + dDate + "',@p_Type=" + iType + ",@p_CollectType=" + iCollectType + ",@p_Language='" + ("" + Common.CurrentLanguage).Replace("'", "''") + "'";

            // The rate argument depends on the field m_iCollectType and the checkbox, not on the
            // iCollectType parameter.
            if (m_iCollectType==3&&checkBox1.Checked)
            {
                sSql += ",@p_Rate=" + m_rate;
            }

            ds = Common.Data.GetDataSet(sSql);

            return ds;
        }

        //设置格式和排序。
        private void SetItemStyle()
        {
            // Numbers the rows, centres and merges the header over columns 1–2, then styles column
            // 1 per row and merges runs of equal column-1 text. Example: labels A, A, B in rows
            // 1–3 merge rows 1–2; B stays alone.
            addSequenceC1(dg1);
            dg1.Cols[1].Width = 100;
            dg1.Cols[2].Width = 150;

            //解决显示不全的问题
            dg1.Styles.Normal.WordWrap = true;
            // Word wrap is turned on before AutoSizeRows so long labels get taller rows instead of
            // being clipped.
            dg1.AutoSizeRows();

            dg1.Rows[0].TextAlign =TextAlignEnum.CenterCenter;
            // Copying column 2's caption into column 1 lets the merged header range show one
            // label.
            dg1.Rows[0][1] = dg1.Rows[0][2];
            CellRange rg = dg1.GetCellRange(0, 1, 0, 2);
            dg1.MergedRanges.Add(rg);

            string sOne = "";
            string sTwo = "";

            // iMerge is the first row of the current run and sOne is its text; -1 and "" mean no
            // open run.
            int iMerge = -1;//记录起始位

            for (int i = 1; i < dg1.Rows.Count; i++)
            {

                int iAlign1 = TELLEVAN.Converter.ParseToInt32(dg1.Rows[i]["align1"].ToString());
                int iBold1 = TELLEVAN.Converter.ParseToInt32(dg1.Rows[i]["iBold1"].ToString());
                int iMerge1 = TELLEVAN.Converter.ParseToInt32(dg1.Rows[i]["iColSpan1"].ToString());
                sTwo = TELLEVAN.Converter.ParseToString(dg1.Rows[i][1].ToString());

                int iFormat2 = TELLEVAN.Converter.ParseToInt32(dg1.Rows[i]["iDecimalDigit2"].ToString());

                if (i == 1)
                {//第一条
                    iMerge = i;
                    sOne = sTwo;
                }
                else
                {
                    // After a run is closed, the next row reopens it starting at the previous row,
                    // with that row's text.
                    if (sOne == "") sOne = TELLEVAN.Converter.ParseToString(dg1.Rows[i - 1][1].ToString());
                    if (iMerge == -1) iMerge = i - 1;
                }
                CellStyle cs = dg1.Styles.Add("style" + i);
                // Align codes map 0 to left, 1 to centre and 2 to right; any other value keeps the
                // default alignment.
                if (iAlign1 == 0)
                    cs.TextAlign = TextAlignEnum.LeftCenter;
                else if (iAlign1 == 1)
                    cs.TextAlign = TextAlignEnum.CenterCenter;
                else if (iAlign1 == 2)
                    cs.TextAlign = TextAlignEnum.RightCenter;

                if (iBold1 == 1)
                    cs.Font = new System.Drawing.Font(cs.Font, System.Drawing.FontStyle.Bold);

                CellRange rg1 = dg1.GetCellRange(i, 1);
                rg1.Style = cs;

                // A run closes when the label changes or the current row spans two columns, and
                // covers rows iMerge through i-1. Empty label text never forms a run.
                if ((sOne != sTwo || iMerge1 == 2) && sOne != "" && iMerge != -1)
                {
                    CellRange rg2 = dg1.GetCellRange(iMerge, 1, i - 1, 1);
                    dg1.MergedRanges.Add(rg2);
                    sOne = "";
                    iMerge = -1;
                }

                //最后一条
                if (i == dg1.Rows.Count - 1 && sOne != "" && iMerge != -1)
                {
                    // On the last row an open run is closed including that row, e.g. labels B, B
                    // in rows 3–4 merge rows 3–4.
                    CellRange rg2 = dg1.GetCellRange(iMerge, 1, i, 1);
                    dg1.MergedRanges.Add(rg2);
                }

                //合并单元格
                if (iMerge1 == 2)
                {
                    // iColSpan1 = 2 makes the row's label span columns 1 and 2.
                    CellRange rg2 = dg1.GetCellRange(i, 1, i, 2);
                    dg1.MergedRanges.Add(rg2);
                }
            }



        }

        /// <summary>
        /// Makes column 0 a fixed column if none exists and writes 1-based row numbers into it,
        /// leaving header row 0 untouched.
        /// </summary>
        private void addSequenceC1(ZhiBanCommon.MyC1FlexGrid theC1)
        {

            int iStart = 0;
            //设置序列
            if (theC1.Cols.Fixed == 0)
            {
                theC1.Cols.Fixed = 1;
            }
            theC1.Cols[0].Caption = "行号";
            theC1.Cols[0].Width = 40;
            //序列从第1行开始
            for (iStart = 1; iStart < theC1.Rows.Count; iStart++)
                theC1.Rows[iStart][0] = iStart.ToString();
        }
       

        /// <summary>
        /// Rows are re-autosized whenever a column resize starts, so wrapped text heights follow
        /// the column widths.
        /// </summary>
        private void dg1_BeforeResizeColumn(object sender, C1.Win.C1FlexGrid.RowColEventArgs e)
        {
            dg1.AutoSizeRows();
        }

        /// <summary>
        /// Normalises the edited value, then recalculates dependent formula rows. ComputeFormula
        /// uses the values present when it starts, so each extra pass carries a change one more
        /// level through chained formulas; three passes cover chains up to three deep.
        /// </summary>
        private void dg1_AfterEdit(object sender, C1.Win.C1FlexGrid.RowColEventArgs e)
        {
            #region 处理日报编辑
            if (m_iType == 1)
            {
                if (e.Col == 5)
                {
                    int iDecimalDigit2 = TELLEVAN.Converter.ParseToInt32(dg1.Rows[e.Row]["iDecimalDigit2"]);
                    string sValue = "";
                    sValue = dg1.Rows[e.Row][e.Col].ToString();
                    // An empty entry is stored as 0 formatted with the row's digit count rather
                    // than left blank.
                    if (sValue == "") sValue = "0";
                    dg1.Rows[e.Row][e.Col] = Common.ParseDecimalToString(Common.ParseStringToDecimal(sValue), iDecimalDigit2);

                    // Writes the difference of the two named columns (the first minus the second)
                    // into the named target column, rounded to the row's digits.
                    dg1.Rows[e.Row]["调整金额"] = Common.ParseDecimalToString(Common.ParseStringToDecimal(dg1.Rows[e.Row]["当月累计(调整后)"].ToString()) - Common.ParseStringToDecimal(dg1.Rows[e.Row]["当月累计(调整前)"].ToString()), iDecimalDigit2);

                    // Column 6 is recomputed for every row; iNotRow = -1 excludes no row and keeps
                    // formulas without a D token.
                    ComputeFormula(6, 0, -1, 1);
                    ComputeFormula(6, 0, -1, 1);
                    ComputeFormula(6, 0, -1, 1);

                }

                if (e.Col == 7) dg1.AutoSizeRows();

                // Column 5 is recomputed with the edited row excluded, so the number the user
                // typed is not overwritten by its own formula.
                ComputeFormula(5, 0, e.Row, 1);
                ComputeFormula(5, 0, e.Row, 1);
                ComputeFormula(5, 0, e.Row, 1);
            }
            #endregion
            #region 处理汇总维护
            else
            {
                // Outside m_iType 1 the editable value column is 4; empty input again becomes a
                // formatted 0.
                if (e.Col == 4)
                {
                    int iDecimalDigit2 = TELLEVAN.Converter.ParseToInt32(dg1.Rows[e.Row]["iDecimalDigit2"]);
                    string sValue = "";
                    sValue = dg1.Rows[e.Row][e.Col].ToString();
                    if (sValue == "") sValue = "0";
                    dg1.Rows[e.Row][e.Col] = Common.ParseDecimalToString(Common.ParseStringToDecimal(sValue), iDecimalDigit2);
                }

                if (e.Col == 5) dg1.AutoSizeRows();
                ComputeFormula(4, 0, e.Row, 1);
                ComputeFormula(4, 0, e.Row, 1);
                ComputeFormula(4, 0, e.Row, 1);
            }
            #endregion
        }

        /// <summary>
        /// Works in three passes over the data rows. First it copies cFormula (iType 0) or
        /// cUseFormula into FormulaValue. Second it replaces every ~code~ token with the bracketed
        /// value of that code's row in column iCol. Third it evaluates each formula and writes the
        /// formatted result back into iCol.
        /// </summary>
        private void ComputeFormula(int iCol, int iType, int iNotRow, int iDays)
        {
            int i = 1;

            for (; i < dg1.Rows.Count; i++)
            {
                if (iType == 0)
                    dg1.Rows[i]["FormulaValue"] = dg1.Rows[i]["cFormula"].ToString();
                else
                    dg1.Rows[i]["FormulaValue"] = dg1.Rows[i]["cUseFormula"].ToString();

                string sItemCode = TELLEVAN.Converter.ParseToString(dg1.Rows[i]["ItemCode2"].ToString());

                // When iCol is 7 or 8, the D004 token in the listed item codes is replaced by a
                // bracketed difference of tokens before values are substituted.
                if ((m_iType == 0 || m_iType == 1) && (iCol == 7 || iCol == 8))
                {
                    string sNewItemCode = "~D004~";
                    string sNewCMTItemCode = "(~D004~-~D197~)";
                    string sNewCMTPSItemCode = "(~D004~-~D197~-~D213~)";

                    //修改公式关于成材率
                    if (sItemCode == "D152" || sItemCode == "D154")
                    {
                        dg1.Rows[i]["FormulaValue"] = dg1.Rows[i]["FormulaValue"].ToString().Replace(sNewItemCode, sNewCMTItemCode);
                    }
                    else if (sItemCode == "D153" || sItemCode == "D155" || sItemCode == "D265" || sItemCode == "D266" || sItemCode == "D267")
                    {
                        dg1.Rows[i]["FormulaValue"] = dg1.Rows[i]["FormulaValue"].ToString().Replace(sNewItemCode, sNewCMTPSItemCode);
                    }

                }

                // When iCol is 7 or 8, only items D191, D192, D194, D195 and D212 keep a formula;
                // every other row's value is left as is.
                if (m_iType == 0 && (iCol == 7 || iCol == 8))
                {
                    if (!(sItemCode == "D191" || sItemCode == "D192" || sItemCode == "D194" || sItemCode == "D195" || sItemCode == "D212"))
                    {
                        dg1.Rows[i]["FormulaValue"] = "";
                    }
                }

                if (m_iType == 1 && (iCol == 7 || iCol == 8))
                {
                    if (!(sItemCode == "D191" || sItemCode == "D192" || sItemCode == "D194" || sItemCode == "D195" || sItemCode == "D212"))
                    {
                        dg1.Rows[i]["FormulaValue"] = "";
                    }
                }

                // The excluded row gets no formula, so its current value is kept and only
                // substituted into other rows.
                if (i == iNotRow) dg1.Rows[i]["FormulaValue"] = "";

                // With an excluded row given, formulas containing no "D" (no item token) are
                // dropped, so constants are not recomputed.
                if (iNotRow > -1)
                {
                    if (!dg1.Rows[i]["FormulaValue"].ToString().Contains("D")) dg1.Rows[i]["FormulaValue"] = "";
                }

                // For rows flagged cFree3 = "1", the formula is divided by iDays, e.g.
                // "~D001~+~D002~" with 30 days becomes "(~D001~+~D002~)/30".
                if (iDays != 1)
                {
                    if (dg1.Rows[i]["cFree3"].ToString() == "1" && dg1.Rows[i]["FormulaValue"].ToString() != "")
                    {
                        dg1.Rows[i]["FormulaValue"] = "(" + dg1.Rows[i]["FormulaValue"].ToString() + ")/" + iDays;
                    }
                }
            }

            i = 1;
            for (; i < dg1.Rows.Count; i++)
            {
                string sItemCode = TELLEVAN.Converter.ParseToString(dg1.Rows[i]["ItemCode2"].ToString());
                string sUnit = TELLEVAN.Converter.ParseToString(dg1.Rows[i][3].ToString());
                string sCol = "";

                // Percent rows store values ×100, so they are divided back before substitution:
                // 12.5 in a "%" row becomes 0.125.
                if (sUnit == "%")
                    sCol = (TELLEVAN.Converter.ParseToDouble(dg1.Rows[i][iCol]) / 100).ToString();
                else
                    sCol = dg1.Rows[i][iCol].ToString();

                if (sCol == "") sCol = "0";

                // An empty cell is treated as 0 so the token still becomes a number.
                decimal dd = Common.ParseStringToDecimal(sCol);

                // Every token of this item in every formula is replaced by the bracketed value,
                // e.g. ~D010~ becomes (0.125).
                for (int j = 1; j < dg1.Rows.Count; j++)
                {
                    string sFormulaValue = TELLEVAN.Converter.ParseToString(dg1.Rows[j]["FormulaValue"].ToString());
                    if (sFormulaValue == "")
                    {

                    }
                    else
                        dg1.Rows[j]["FormulaValue"] = sFormulaValue.Replace("~" + sItemCode + "~", "(" + dd.ToString() + ")");
                }
            }

            i = 1;
            for (; i < dg1.Rows.Count; i++)
            {
                string sFormulaValue = TELLEVAN.Converter.ParseToString(dg1.Rows[i]["FormulaValue"].ToString());
                //记录小数位数
                int iFormat2 = TELLEVAN.Converter.ParseToInt32(dg1.Rows[i]["iDecimalDigit2"]);
                string sUnit = TELLEVAN.Converter.ParseToString(dg1.Rows[i][3].ToString());
                int bModify2 = TELLEVAN.Converter.ParseToInt32(dg1.Rows[i]["bModify2"].ToString());

                if (sFormulaValue == "")
                {

                }
                else
                {
                    //日报编辑
                    if(iType == 0 && bModify2 == 1)
                    {
                        // With iType 0, rows with bModify2 = 1 keep their entered value even
                        // though they have a formula.
                        continue;
                    }

                    // Results for "%" rows are scaled back by 100. Example: "(1200)/(1500)" gives
                    // 0.8, then 80, which N2 formats as "80.00" and trimming turns into "80".
                    dg1.Rows[i][iCol] = CalcByJs(sFormulaValue);

                    if (sUnit == "%")
                        dg1.Rows[i][iCol] = TELLEVAN.Converter.ParseToDouble(dg1.Rows[i][iCol]) * 100;

                    dg1.Rows[i][iCol] = String.Format("{0:N" + iFormat2.ToString() + "}", TELLEVAN.Converter.ParseToDecimal(dg1.Rows[i][iCol]));

                    if (iFormat2 > 0) dg1.Rows[i][iCol] = dg1.Rows[i][iCol].ToString().TrimEnd('0').TrimEnd('.');
                }
            }
        }

        /// <summary>
        /// 计算一个字符串表达式的数学计算结果。
        /// </summary>
        /// <param name="expression">字符串表达式，如：1+1、(2+2/4)*3</param>
        /// <returns></returns>
        public static decimal CalcByJs(string expression)
        {
            // Microsoft.JScript.Vsa命名空间可以执行JavaScript脚本
            VsaEngine ve = VsaEngine.CreateEngine();
            // A new engine is created per call, and the expression is run as JScript, so its
            // operators and precedence apply.
            object ret;
            try
            {
                ret = Microsoft.JScript.Eval.JScriptEvaluate(expression, ve);
            }
            catch (Exception)
            {
                // Any evaluation error yields 0 instead of propagating, so a malformed formula
                // shows as a zero value.
                ret = 0;
            }

            return TELLEVAN.Converter.ParseToDecimal(ret.ToString());
        }

        /// <summary>
        /// Editing is cancelled on the value column (5 when m_iType is 1, otherwise 4) for rows
        /// whose bModify2 is 0, and is allowed only on rows flagged modifiable, matching the column
        /// dg1_AfterEdit normalises.
        /// </summary>
        private void dg1_BeforeEdit(object sender, C1.Win.C1FlexGrid.RowColEventArgs e)
        {
            if (m_iType == 1)
            {
                if (e.Col == 5 && TELLEVAN.Converter.ParseToInt32(dg1.Rows[e.Row]["bModify2"]) == 0)
                    e.Cancel = true;

            }
            else
            {
                if (e.Col == 4 && TELLEVAN.Converter.ParseToInt32(dg1.Rows[e.Row]["bModify2"]) == 0)
                    e.Cancel = true;
            }

        }
    }
}

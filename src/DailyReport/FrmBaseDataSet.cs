/*
 * Loads base-item values from the database into an editable grid and writes the user's changes
 * back. Two radio buttons pick the dataset. The first shows items of type 2 and 3, stored with
 * source 0. The second shows in-use base departments crossed with type-4 items (source 1), plus
 * type-5 items (source 2). getdata builds the query, then hides key columns, numbers rows, sizes
 * columns and attaches numeric editors. btnSave_Click replaces all stored rows of the chosen
 * source(s) in one batch and then reloads, so values in percent units are shown ×100 and divided
 * by 100 again on save.
 */
using System;
using System.Data;
using System.Windows.Forms;
namespace DailyReport.DailyReport
{
	public class FrmBaseDataSet : ZhiBanCommon.Form
	{
		private System.Windows.Forms.Panel panel1;
		private System.Windows.Forms.Button btnSave;
		private System.Windows.Forms.Button btnExit;
		private System.Windows.Forms.Panel panel2;
		private System.Windows.Forms.RadioButton radioButton1;
		private System.Windows.Forms.RadioButton radioButton2;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Label lblSum;
		private ZhiBanCommon.MyC1FlexGrid dg1;
		/// <summary>
		/// 必需的设计器变量。
		/// </summary>
		private System.ComponentModel.IContainer components = null;
		public FrmBaseDataSet()
		{
			//
			// Windows 窗体设计器支持所必需的
			//
			InitializeComponent();
		}


		private  void FrmBaseDataSet_Load(object sender, System.EventArgs e)
		{
			getdata();

		}
		/// <summary>
		/// Picks the query from the checked radio button. Outside zh-CN, each display text comes
		/// from a column named after the culture, falling back to the default text when null. For
		/// example, en-US gives ISNULL(A.[en-US],A.cName). The later steps find columns by the SQL
		/// aliases (数据, 备注, 单位, 小数位, cCode, itype), so renaming an alias breaks them.
		/// </summary>
		private  void getdata()
		{
			try
			{
				string culturename = ZhiBanCommon.Program.GetCultureName();
                string sql = "";
                if (radioButton1.Checked)
                {
                    sql = @"select A.cCode,"+(culturename=="zh-CN"?"A.cName":"ISNULL(A.["+culturename+"],A.cName)")+@" 名称,"+(culturename=="zh-CN"?"B.cText":"ISNULL(B.["+culturename+"],B.cText)")+@" 单位,(case when B.cText='%' then cast(isnull(D.iValue,0)*100 as float) else cast(isnull(D.iValue,0) as float) end) 数据,isnull(D.cMemo,'') 备注,"+(culturename=="zh-CN"?"C.cText":"ISNULL(C.["+culturename+"],C.cText)")+@" 类型,A.itype,A.iDecimalDigit 小数位
 from dbo.COST_BaseItem A 
 left join dbo.sb_NormalType B on A.cUnitName=B.cCode and B.cType='COST_Unit'
 left join dbo.sb_NormalType C on A.iType=C.cCode and C.cType='COST_BaseItemType'
 left join dbo.COST_BaseItem_Value D on A.cCode=D.cCode and iSource=0 
 where A.itype in(2,3) 
 order by A.iOrder
";
                }
				else if (radioButton2.Checked)
				{
					// T1 and T2 are joined with no condition. Each department is therefore paired
					// with every type-4 item and carries that item's unit and decimals, while its
					// value comes from the source-1 row keyed by the department code. The union
					// then adds the type-5 items and drops exact duplicate rows.
					sql = @"select 
 T1.cDeptCode cCode,T1.名称,T2.单位,(case when T2.单位='%' then cast(isnull(T1.数据,0)*100 as float) else cast(isnull(T1.数据,0) as float) end) 数据,isnull(T1.备注,'') 备注,T2.类型,T2.itype,T2.iDecimalDigit 小数位 from
 (
 select E.cDeptCode,"+(culturename=="zh-CN"?"E.cDeptName":"ISNULL(E.["+culturename+"],E.cDeptName)")+@" 名称,D.iValue 数据,D.cMemo 备注 from dbo.sb_Department E
 left join dbo.COST_BaseItem_Value D on D.cCode = E.cDeptCode and iSource=1
 where E.bUse =1 and E.bBase =1  and ((E.cFaCode ='001' and E.cDeptCode not in('012','019','020')) or E.cFaCode ='012')
 ) T1, 
 ( 
 select A.itype,"+(culturename=="zh-CN"?"B.cText":"ISNULL(B.["+culturename+"],B.cText)")+@" 单位,"+(culturename=="zh-CN"?"C.cText":"ISNULL(C.["+culturename+"],C.cText)")+@" 类型,A.iDecimalDigit 
 from dbo.COST_BaseItem A 
 left join sb_NormalType B on A.cUnitName=B.cCode and B.cType='COST_Unit'
 left join sb_NormalType C on A.iType=C.cCode and C.cType='COST_BaseItemType'
 where A.itype=4
 ) T2
 union
 select A.cCode,"+(culturename=="zh-CN"?"A.cName":"ISNULL(A.["+culturename+"],A.cName)")+@" 名称,"+(culturename=="zh-CN"?"B.cText":"ISNULL(B.["+culturename+"],B.cText)")+@" 单位,(case when B.cText='%' then cast(isnull(D.iValue,0)*100 as float) else cast(isnull(D.iValue,0) as float) end) 数据,isnull(D.cMemo,'') 备注,"+(culturename=="zh-CN"?"C.cText":"ISNULL(C.["+culturename+"],C.cText)")+@" 类型,A.itype,A.iDecimalDigit 小数位
 from dbo.COST_BaseItem A 
  left join sb_NormalType B on A.cUnitName=B.cCode and B.cType='COST_Unit'
  left join sb_NormalType C on A.iType=C.cCode and C.cType='COST_BaseItemType'
 left join dbo.COST_BaseItem_Value D on D.cCode = A.cCode and iSource=2
 where A.itype=5
";
				}
				DataTable theDt = Common.Data.GetDataTable(sql);
				dg1.DataSource = theDt;
				int i=0;
				// Only the 数据 and 备注 columns accept edits. The key columns stay in the grid but
				// hidden, because the save reads cCode and itype from them.
				for(i=0;i<dg1.Cols.Count;i++)
				{
					if(dg1.Cols[i].Name=="cCode"||dg1.Cols[i].Name=="itype"||dg1.Cols[i].Name=="小数位")
					{
						dg1.Cols[i].Visible=false;
					}
					if(dg1.Cols[i].Name=="数据"||dg1.Cols[i].Name=="备注")
					{
						dg1.Cols[i].AllowEditing=true;
					}
					else
					{
						dg1.Cols[i].AllowEditing=false;
					}
				}
				addSequenceC1(dg1);
				ResetColumnNames(ref dg1);
				SetColWidth();

				if(dg1.Rows.Count==0)return;
				// Data rows start at 1 because row 0 is the header.
				for(i=1;i<dg1.Rows.Count;i++)
				{
					YCH.Windows.Forms.TextBox thetext=new YCH.Windows.Forms.TextBox();
					thetext.DecimalDigits=dg1.Rows[i]["小数位"].ToString();
					thetext.NumericType=YCH.Windows.Forms.TextBox.NumericTypes.DoubleNum;//限制只能输入数字
					thetext.OnlyNumber=true;
					// Uses one named style per row, reusing it on reload so that a second load
					// adds no duplicate styles. Each style holds a number-only editor with that
					// row's decimal digits.
					C1.Win.C1FlexGrid.CellStyle mystyle=dg1.Styles.Contains("style"+i)?dg1.Styles["style"+i]:dg1.Styles.Add("style"+i);
					mystyle.Editor=thetext;
					// Column 4 is 数据 when column 0 is the fixed row-number column, followed by
					// cCode, 名称 and 单位.
					C1.Win.C1FlexGrid.CellRange r=dg1.GetCellRange(i,4);
					r.Style=mystyle;
				}
			}
			catch(Exception ex)
			{
				MessageBox.Show(ex.ToString());
			}
		}
		/// <summary>
		/// Forces at least one fixed column and writes 1-based row numbers into it. Because of
		/// this, column indexes elsewhere count from that column.
		/// </summary>
		private  void addSequenceC1(ZhiBanCommon.MyC1FlexGrid theC1)
		{
			int i=0;
			if (theC1.Cols.Fixed==0)
			{
				theC1.Cols.Fixed=1;
			}
			theC1.Cols[0].Caption="行号";
			theC1.Cols[0].Width=40;
			for(i=1;i<theC1.Rows.Count;i++)
				theC1.Rows[i][0]=i.ToString();
		}


		private void dg1_AfterEdit(object sender, C1.Win.C1FlexGrid.RowColEventArgs e)
		{
			SetColWidth();
		}
		/// <summary>
		/// Auto-sizes the columns, then enforces minimum widths of 100 for 数据 and 200 for 备注. It
		/// runs after each edit so the widths follow the new content.
		/// </summary>
		private void SetColWidth()
		{
			dg1.AutoSizeCols();
			for(int i=1;i<dg1.Cols.Count;i++)
			{
				if(dg1.Cols[i].Name=="数据")
				{
					if(dg1.Cols[i].Width<100)
					{
						dg1.Cols[i].Width=100;
					}
				}
				if(dg1.Cols[i].Name=="备注")
				{
					if(dg1.Cols[i].Width<200)
					{
						dg1.Cols[i].Width=200;
					}
				}

			}
		}

		/// <summary>
		/// Queues a delete of the chosen source(s) followed by one insert per grid row, and sends
		/// the whole list in a single call. If a 数据 cell isn't a number, Convert throws, the catch
		/// shows the exception, and no statement is run. The button stays disabled until each
		/// outcome re-enables it.
		/// </summary>
		private void btnSave_Click(object sender, System.EventArgs e)
		{
			try
			{
				btnSave.Enabled = false;
				string sql="";
				System.Collections.ArrayList al=new System.Collections.ArrayList();
				
				string cCode="";
				decimal iValue=0;
				string cMemo="";
				int iSource=0;//数据来源：0-日报总表；1-电费附表-部门；2-电费附表-日报总表非部门上报项名；
				if(radioButton1.Checked)
				{
					sql="delete from dbo.COST_BaseItem_Value where iSource=0";
					al.Add(sql);
					for(int i=1;i<dg1.Rows.Count;i++)
					{
						iSource=0;
						cCode=dg1.Rows[i]["cCode"].ToString();
						iValue=Convert.ToDecimal(dg1.Rows[i]["数据"].ToString());
                        // A percent value typed as 12.5 is stored as 0.125, reversing the ×100 in
                        // the query.
                        if (dg1.Rows[i]["单位"].ToString() == "%")
                        {
                            iValue = iValue / 100;
                        }
						cMemo=dg1.Rows[i]["备注"].ToString();
						sql="insert into dbo.COST_BaseItem_Value(iSource,cCode,iValue,cMemo)";
						// The decimal is concatenated with invariant formatting, so the SQL always
						// uses a dot decimal separator whatever the current culture.
						sql+=" values("+iSource+",'"+cCode.Replace("'","''")+"',"+iValue.ToString(System.Globalization.CultureInfo.InvariantCulture)+",'"+cMemo.Replace("'","''")+"')";
						al.Add(sql);
					}

				}
				else if(radioButton2.Checked)
				{
					sql="delete from dbo.COST_BaseItem_Value where iSource in(1,2)";
					al.Add(sql);
					for(int i=1;i<dg1.Rows.Count;i++)
					{
						//数据来源：0-日报总表；1-电费附表-部门；2-电费附表-日报总表非部门上报项名；
						if(dg1.Rows[i]["itype"].ToString()=="4")
						{
							iSource=1;
						}
						else if(dg1.Rows[i]["itype"].ToString()=="5")
						{
							iSource=2;
						}
						cCode=dg1.Rows[i]["cCode"].ToString();
						iValue=Convert.ToDecimal(dg1.Rows[i]["数据"].ToString());
                        if (dg1.Rows[i]["单位"].ToString() == "%")
                        {
                            iValue = iValue / 100;
                        }
						cMemo=dg1.Rows[i]["备注"].ToString();
						sql="insert into dbo.COST_BaseItem_Value(iSource,cCode,iValue,cMemo)";
						sql+=" values("+iSource+",'"+cCode.Replace("'","''")+"',"+iValue.ToString(System.Globalization.CultureInfo.InvariantCulture)+",'"+cMemo.Replace("'","''")+"')";
						al.Add(sql);
					}
				}
				// The list holds at least the delete whenever either radio button is checked.
				if(al.Count>0)
				{
					string guanlimsg="";
					if(Common.Data.ExecuteNonQueryMulti(al))
					{
						guanlimsg=GetMsg("msg_save_success");
						// GetMsg yields "not found", compared case-insensitively, when the key has
						// no text, and the Chinese default is used instead.
						if(guanlimsg.ToLower()=="not found") guanlimsg="保存成功！";
						MessageBox.Show(guanlimsg);
						btnSave.Enabled = true;
						// Reloads so the grid reflects exactly what was stored.
						getdata();
					}
					else
					{
						guanlimsg=GetMsg("msg_save_failure");
						if(guanlimsg.ToLower()=="not found") guanlimsg="保存失败！";
						MessageBox.Show(guanlimsg);
						btnSave.Enabled = true;
					}
				}
			}
			catch(Exception ex)
			{
				MessageBox.Show(ex.ToString());
				btnSave.Enabled = true;
			}
		}

		private void btnExit_Click(object sender, System.EventArgs e)
		{
			Close();
		}

		/// <summary>
		/// Only this button is wired. Switching to either option changes radioButton1's state, so
		/// this one handler reloads for both.
		/// </summary>
		private void radioButton1_CheckedChanged(object sender, System.EventArgs e)
		{
			getdata();
		}

		/// <summary>
		/// Sums the 数据 cells inside the selection rectangle from Row/Col to RowSel/ColSel. Other
		/// columns and cells that don't parse add nothing. Selecting 数据 cells holding 2 and 3.5
		/// shows 5.5.
		/// </summary>
		private void dg1_MouseUp(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			lblSum.Text="0";
			decimal sum=0;
			for(int r=dg1.Row;r<=dg1.RowSel;r++)
			{
				for(int c=dg1.Col;c<=dg1.ColSel;c++)
				{
					try
					{
						if(dg1.Cols[c].Name=="数据")
						{
							sum+=Convert.ToDecimal(dg1.Rows[r]["数据"].ToString());
						}
					}
					catch{sum=sum+0;}
				}
			}
			lblSum.Text=sum.ToString();
		}
		public override  void ResetText() 
		{ 
			base.ResetText();
			// Reapplies the grid's column captions after the base text reset.
			ResetColumnNames(ref dg1);
		} 
		/// <summary>
		/// 清理所有正在使用的资源。
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if(disposing)
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		#region Windows 窗体设计器生成的代码
		/// <summary>
		/// 设计器支持所需的方法 - 不要使用代码编辑器修改
		/// 此方法的内容。
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FrmBaseDataSet));
			this.panel1 = new System.Windows.Forms.Panel();
			this.btnExit = new System.Windows.Forms.Button();
			this.btnSave = new System.Windows.Forms.Button();
			this.panel2 = new System.Windows.Forms.Panel();
			this.lblSum = new System.Windows.Forms.Label();
			this.label1 = new System.Windows.Forms.Label();
			this.radioButton2 = new System.Windows.Forms.RadioButton();
			this.radioButton1 = new System.Windows.Forms.RadioButton();
			this.dg1 = new ZhiBanCommon.MyC1FlexGrid();
			this.panel1.SuspendLayout();
			this.panel2.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.dg1)).BeginInit();
			this.SuspendLayout();
			// 
			// panel1
			// 
			this.panel1.Controls.Add(this.btnExit);
			this.panel1.Controls.Add(this.btnSave);
			this.panel1.Dock = System.Windows.Forms.DockStyle.Bottom;
			this.panel1.Location = new System.Drawing.Point(0, 459);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(904, 42);
			this.panel1.TabIndex = 0;
			// 
			// btnExit
			// 
			this.btnExit.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnExit.Location = new System.Drawing.Point(671, 9);
			this.btnExit.Name = "btnExit";
			this.btnExit.Size = new System.Drawing.Size(163, 23);
			this.btnExit.TabIndex = 1;
			this.btnExit.Text = "退 出";
			this.btnExit.UseVisualStyleBackColor = true;
			this.btnExit.Click += new System.EventHandler(this.btnExit_Click);
			// 
			// btnSave
			// 
			this.btnSave.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
			this.btnSave.Location = new System.Drawing.Point(474, 9);
			this.btnSave.Name = "btnSave";
			this.btnSave.Size = new System.Drawing.Size(164, 23);
			this.btnSave.TabIndex = 0;
			this.btnSave.Text = "保 存";
			this.btnSave.UseVisualStyleBackColor = true;
			this.btnSave.Click += new System.EventHandler(this.btnSave_Click);
			// 
			// panel2
			// 
			this.panel2.Controls.Add(this.lblSum);
			this.panel2.Controls.Add(this.label1);
			this.panel2.Controls.Add(this.radioButton2);
			this.panel2.Controls.Add(this.radioButton1);
			this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
			this.panel2.Location = new System.Drawing.Point(0, 0);
			this.panel2.Name = "panel2";
			this.panel2.Size = new System.Drawing.Size(904, 43);
			this.panel2.TabIndex = 1;
			// 
			// lblSum
			// 
			this.lblSum.AutoSize = true;
			this.lblSum.Location = new System.Drawing.Point(767, 12);
			this.lblSum.Name = "lblSum";
			this.lblSum.Size = new System.Drawing.Size(11, 12);
			this.lblSum.TabIndex = 3;
			this.lblSum.Text = "0";
			// 
			// label1
			// 
			this.label1.AutoSize = true;
			this.label1.Location = new System.Drawing.Point(707, 12);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(59, 12);
			this.label1.TabIndex = 2;
			this.label1.Text = "选中合计:";
			// 
			// radioButton2
			// 
			this.radioButton2.AutoSize = true;
			this.radioButton2.Location = new System.Drawing.Point(330, 12);
			this.radioButton2.Name = "radioButton2";
			this.radioButton2.Size = new System.Drawing.Size(71, 16);
			this.radioButton2.TabIndex = 1;
			this.radioButton2.TabStop = true;
			this.radioButton2.Text = "电费附表";
			this.radioButton2.UseVisualStyleBackColor = true;
			// 
			// radioButton1
			// 
			this.radioButton1.AutoSize = true;
			this.radioButton1.Checked = true;
			this.radioButton1.Location = new System.Drawing.Point(32, 12);
			this.radioButton1.Name = "radioButton1";
			this.radioButton1.Size = new System.Drawing.Size(71, 16);
			this.radioButton1.TabIndex = 0;
			this.radioButton1.TabStop = true;
			this.radioButton1.Text = "日报总表";
			this.radioButton1.UseVisualStyleBackColor = true;
			this.radioButton1.CheckedChanged += new System.EventHandler(this.radioButton1_CheckedChanged);
			// 
			// dg1
			// 
			this.dg1.AutoResize = true;
			this.dg1.ColumnInfo = resources.GetString("dg1.ColumnInfo");
			this.dg1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.dg1.Location = new System.Drawing.Point(0, 43);
			this.dg1.Name = "dg1";
			this.dg1.Rows.DefaultSize = 18;
			this.dg1.Size = new System.Drawing.Size(904, 416);
			this.dg1.TabIndex = 21;
			this.dg1.MouseUp += new System.Windows.Forms.MouseEventHandler(this.dg1_MouseUp);
			this.dg1.AfterEdit += new C1.Win.C1FlexGrid.RowColEventHandler(this.dg1_AfterEdit);
			// 
			// FrmBaseDataSet
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(904, 501);
			this.Controls.Add(this.dg1);
			this.Controls.Add(this.panel2);
			this.Controls.Add(this.panel1);
			this.Name = "FrmBaseDataSet";
			this.Text = "日报经验值、系数设置";
			this.Load += new System.EventHandler(this.FrmBaseDataSet_Load);
			this.panel1.ResumeLayout(false);
			this.panel2.ResumeLayout(false);
			this.panel2.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.dg1)).EndInit();
			this.ResumeLayout(false);

		}
		#endregion
	}
}

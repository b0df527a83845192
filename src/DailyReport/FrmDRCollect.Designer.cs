namespace DailyReport.DailyReport
{
    /// <summary>Gets the collected report rows for a date, type, collect flag, collect type and rate.</summary>
    public delegate System.Data.DataTable m_ExecQuery(System.DateTime dDate, int iType, int bCollect, int iCollectType, decimal HuiLv1);

    partial class FrmDRCollect
    {
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.splitContainer1 = new System.Windows.Forms.SplitContainer();
            this.panel1 = new System.Windows.Forms.Panel();
            this.lblDate = new System.Windows.Forms.Label();
            this.txtDate = new System.Windows.Forms.TextBox();
            this.checkBox1 = new System.Windows.Forms.CheckBox();
            this.dg1 = new ZhiBanCommon.MyC1FlexGrid();
            this.dg = new ZhiBanCommon.MyC1FlexGrid();
            this.lblMemo = new System.Windows.Forms.Label();
            this.txtMemo = new System.Windows.Forms.RichTextBox();
            this.lblShenPiYiJian = new System.Windows.Forms.Label();
            this.txtShenPiYiJian = new System.Windows.Forms.RichTextBox();
            this.contextMenuStrip1 = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.复制ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.查看明细ToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.pnlStatus = new System.Windows.Forms.Panel();
            this.lblStatus = new System.Windows.Forms.Label();
            this.picRunning = new System.Windows.Forms.PictureBox();
            this.btnCollect = new System.Windows.Forms.Button();
            this.btnImportLastYear = new System.Windows.Forms.Button();
            this.btnSave = new System.Windows.Forms.Button();
            this.btnSubmit = new System.Windows.Forms.Button();
            this.btnExport = new System.Windows.Forms.Button();
            this.btnExportALL = new System.Windows.Forms.Button();
            this.btnMaterial = new System.Windows.Forms.Button();
            this.btnArtificial = new System.Windows.Forms.Button();
            this.btnElectricityFees = new System.Windows.Forms.Button();
            this.btnShenPiStatus_SP = new System.Windows.Forms.Button();
            this.btnShenPiStatus_SP2 = new System.Windows.Forms.Button();
            this.btnAgree = new System.Windows.Forms.Button();
            this.btnNoAgree = new System.Windows.Forms.Button();
            this.btnSubmitShenHeYiJian = new System.Windows.Forms.Button();
            this.btnReport = new System.Windows.Forms.Button();
            this.btnExit = new System.Windows.Forms.Button();
            this.splitContainer1.SuspendLayout();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            //
            // panel1: the date; the buttons sit in the strip the form keeps free at its bottom, where
            // 审批流程 opens the flow grid just above them
            //
            this.panel1.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel1.Height = 36;
            this.panel1.Name = "panel1";
            this.lblDate.AutoSize = true;
            this.lblDate.Location = new System.Drawing.Point(8, 12);
            this.lblDate.Name = "lblDate";
            this.lblDate.Text = "日期";
            this.txtDate.Location = new System.Drawing.Point(50, 8);
            this.txtDate.Name = "txtDate";
            this.txtDate.ReadOnly = true;
            this.txtDate.Size = new System.Drawing.Size(100, 21);
            this.checkBox1.AutoSize = true;
            this.checkBox1.Location = new System.Drawing.Point(160, 10);
            this.checkBox1.Name = "checkBox1";
            this.checkBox1.Text = "折算";
            this.checkBox1.Visible = false;
            this.checkBox1.CheckedChanged += new System.EventHandler(this.checkBox1_CheckedChanged);
            this.panel1.Controls.Add(this.lblDate);
            this.panel1.Controls.Add(this.txtDate);
            this.panel1.Controls.Add(this.checkBox1);
            this.btnCollect.Location = new System.Drawing.Point(8, 524);
            this.btnCollect.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnCollect.Name = "btnCollect";
            this.btnCollect.Size = new System.Drawing.Size(64, 28);
            this.btnCollect.Text = "汇总";
            this.btnCollect.Click += new System.EventHandler(this.btnCollect_Click);
            this.Controls.Add(this.btnCollect);
            this.btnImportLastYear.Location = new System.Drawing.Point(75, 524);
            this.btnImportLastYear.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnImportLastYear.Name = "btnImportLastYear";
            this.btnImportLastYear.Size = new System.Drawing.Size(76, 28);
            this.btnImportLastYear.Text = "导入上年同期";
            this.btnImportLastYear.Click += new System.EventHandler(this.btnImportLastYear_Click);
            this.Controls.Add(this.btnImportLastYear);
            this.btnSave.Location = new System.Drawing.Point(154, 524);
            this.btnSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnSave.Name = "btnSave";
            this.btnSave.Size = new System.Drawing.Size(70, 28);
            this.btnSave.Text = "保存";
            this.btnSave.Visible = false;
            this.btnSave.Click += new System.EventHandler(this.btnSave_Click);
            this.Controls.Add(this.btnSave);
            this.btnSubmit.Location = new System.Drawing.Point(227, 524);
            this.btnSubmit.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnSubmit.Name = "btnSubmit";
            this.btnSubmit.Size = new System.Drawing.Size(70, 28);
            this.btnSubmit.Text = "提交";
            this.btnSubmit.Visible = false;
            this.btnSubmit.Click += new System.EventHandler(this.btnSubmit_Click);
            this.Controls.Add(this.btnSubmit);
            this.btnExport.Location = new System.Drawing.Point(300, 524);
            this.btnExport.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnExport.Name = "btnExport";
            this.btnExport.Size = new System.Drawing.Size(70, 28);
            this.btnExport.Text = "导出";
            this.btnExport.Click += new System.EventHandler(this.btnExport_Click);
            this.Controls.Add(this.btnExport);
            this.btnExportALL.Location = new System.Drawing.Point(373, 524);
            this.btnExportALL.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnExportALL.Name = "btnExportALL";
            this.btnExportALL.Size = new System.Drawing.Size(70, 28);
            this.btnExportALL.Text = "导出全部";
            this.btnExportALL.Click += new System.EventHandler(this.btnExportALL_Click);
            this.Controls.Add(this.btnExportALL);
            this.btnMaterial.Location = new System.Drawing.Point(446, 524);
            this.btnMaterial.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnMaterial.Name = "btnMaterial";
            this.btnMaterial.Size = new System.Drawing.Size(70, 28);
            this.btnMaterial.Text = "材料";
            this.btnMaterial.Click += new System.EventHandler(this.btnMaterial_Click);
            this.Controls.Add(this.btnMaterial);
            this.btnArtificial.Location = new System.Drawing.Point(519, 524);
            this.btnArtificial.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnArtificial.Name = "btnArtificial";
            this.btnArtificial.Size = new System.Drawing.Size(70, 28);
            this.btnArtificial.Text = "人工";
            this.btnArtificial.Click += new System.EventHandler(this.btnArtificial_Click);
            this.Controls.Add(this.btnArtificial);
            this.btnElectricityFees.Location = new System.Drawing.Point(592, 524);
            this.btnElectricityFees.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnElectricityFees.Name = "btnElectricityFees";
            this.btnElectricityFees.Size = new System.Drawing.Size(70, 28);
            this.btnElectricityFees.Text = "电费";
            this.btnElectricityFees.Click += new System.EventHandler(this.btnElectricityFees_Click);
            this.Controls.Add(this.btnElectricityFees);
            this.btnShenPiStatus_SP.Location = new System.Drawing.Point(665, 524);
            this.btnShenPiStatus_SP.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnShenPiStatus_SP.Name = "btnShenPiStatus_SP";
            this.btnShenPiStatus_SP.Size = new System.Drawing.Size(70, 28);
            this.btnShenPiStatus_SP.Text = "审批流程";
            this.btnShenPiStatus_SP.Visible = false;
            this.btnShenPiStatus_SP.Click += new System.EventHandler(this.btnShenPiStatus_SP_Click);
            this.Controls.Add(this.btnShenPiStatus_SP);
            this.btnShenPiStatus_SP2.Location = new System.Drawing.Point(738, 524);
            this.btnShenPiStatus_SP2.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnShenPiStatus_SP2.Name = "btnShenPiStatus_SP2";
            this.btnShenPiStatus_SP2.Size = new System.Drawing.Size(70, 28);
            this.btnShenPiStatus_SP2.Text = "关闭审批流程";
            this.btnShenPiStatus_SP2.Visible = false;
            this.btnShenPiStatus_SP2.Click += new System.EventHandler(this.btnShenPiStatus_SP2_Click);
            this.Controls.Add(this.btnShenPiStatus_SP2);
            this.btnAgree.Location = new System.Drawing.Point(811, 524);
            this.btnAgree.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnAgree.Name = "btnAgree";
            this.btnAgree.Size = new System.Drawing.Size(70, 28);
            this.btnAgree.Text = "同意";
            this.btnAgree.Visible = false;
            this.btnAgree.Click += new System.EventHandler(this.btnAgree_Click);
            this.Controls.Add(this.btnAgree);
            this.btnNoAgree.Location = new System.Drawing.Point(884, 524);
            this.btnNoAgree.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnNoAgree.Name = "btnNoAgree";
            this.btnNoAgree.Size = new System.Drawing.Size(70, 28);
            this.btnNoAgree.Text = "不同意";
            this.btnNoAgree.Visible = false;
            this.btnNoAgree.Click += new System.EventHandler(this.btnNoAgree_Click);
            this.Controls.Add(this.btnNoAgree);
            this.btnSubmitShenHeYiJian.Location = new System.Drawing.Point(957, 524);
            this.btnSubmitShenHeYiJian.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnSubmitShenHeYiJian.Name = "btnSubmitShenHeYiJian";
            this.btnSubmitShenHeYiJian.Size = new System.Drawing.Size(70, 28);
            this.btnSubmitShenHeYiJian.Text = "提交意见";
            this.btnSubmitShenHeYiJian.Visible = false;
            this.btnSubmitShenHeYiJian.Click += new System.EventHandler(this.btnSubmitShenHeYiJian_Click);
            this.Controls.Add(this.btnSubmitShenHeYiJian);
            this.btnReport.Location = new System.Drawing.Point(1030, 524);
            this.btnReport.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnReport.Name = "btnReport";
            this.btnReport.Size = new System.Drawing.Size(70, 28);
            this.btnReport.Text = "上报";
            this.btnReport.Click += new System.EventHandler(this.btnReport_Click);
            this.Controls.Add(this.btnReport);
            this.btnExit.Location = new System.Drawing.Point(1103, 524);
            this.btnExit.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
            this.btnExit.Name = "btnExit";
            this.btnExit.Size = new System.Drawing.Size(70, 28);
            this.btnExit.Text = "退出";
            this.btnExit.Click += new System.EventHandler(this.btnExit_Click);
            this.Controls.Add(this.btnExit);
            //
            // dg1: the report; dg: the approval flow, shown on request
            //
            this.dg1.AllowEditing = true;
            this.dg1.ContextMenuStrip = this.contextMenuStrip1;
            this.dg1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.dg1.Name = "dg1";
            this.dg1.AfterEdit += new C1.Win.C1FlexGrid.RowColEventHandler(this.dg1_AfterEdit);
            this.dg1.BeforeEdit += new C1.Win.C1FlexGrid.RowColEventHandler(this.dg1_BeforeEdit);
            this.dg1.BeforeResizeColumn += new C1.Win.C1FlexGrid.RowColEventHandler(this.dg1_BeforeResizeColumn);
            this.dg1.Click += new System.EventHandler(this.dg1_Click);
            this.dg.AllowEditing = false;
            this.dg.AutoResize = true;
            this.dg.Name = "dg";
            this.dg.Size = new System.Drawing.Size(600, 95);
            this.dg.Visible = false;
            this.复制ToolStripMenuItem.Name = "复制ToolStripMenuItem";
            this.复制ToolStripMenuItem.Text = "复制";
            this.复制ToolStripMenuItem.Click += new System.EventHandler(this.复制ToolStripMenuItem_Click);
            this.查看明细ToolStripMenuItem.Name = "查看明细ToolStripMenuItem";
            this.查看明细ToolStripMenuItem.Text = "查看明细";
            this.查看明细ToolStripMenuItem.Click += new System.EventHandler(this.查看明细ToolStripMenuItem_Click);
            this.contextMenuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] { this.复制ToolStripMenuItem, this.查看明细ToolStripMenuItem });
            this.contextMenuStrip1.Name = "contextMenuStrip1";
            this.contextMenuStrip1.Opening += new System.ComponentModel.CancelEventHandler(this.contextMenuStrip1_Opening);
            //
            // splitContainer1: the report above, the memo and the approval opinion below
            //
            this.splitContainer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.splitContainer1.Name = "splitContainer1";
            this.splitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal;
            this.splitContainer1.SplitterDistance = 380;
            this.splitContainer1.Panel1.Controls.Add(this.dg1);
            this.lblMemo.AutoSize = true;
            this.lblMemo.Location = new System.Drawing.Point(8, 8);
            this.lblMemo.Name = "lblMemo";
            this.lblMemo.Text = "备注";
            this.txtMemo.Location = new System.Drawing.Point(60, 4);
            this.txtMemo.Name = "txtMemo";
            this.txtMemo.Size = new System.Drawing.Size(420, 60);
            this.lblShenPiYiJian.AutoSize = true;
            this.lblShenPiYiJian.Location = new System.Drawing.Point(500, 8);
            this.lblShenPiYiJian.Name = "lblShenPiYiJian";
            this.lblShenPiYiJian.Text = "审批意见";
            this.lblShenPiYiJian.Visible = false;
            this.txtShenPiYiJian.Location = new System.Drawing.Point(570, 4);
            this.txtShenPiYiJian.Name = "txtShenPiYiJian";
            this.txtShenPiYiJian.Size = new System.Drawing.Size(380, 60);
            this.txtShenPiYiJian.Visible = false;
            this.splitContainer1.Panel2.Controls.Add(this.lblMemo);
            this.splitContainer1.Panel2.Controls.Add(this.txtMemo);
            this.splitContainer1.Panel2.Controls.Add(this.lblShenPiYiJian);
            this.splitContainer1.Panel2.Controls.Add(this.txtShenPiYiJian);
            //
            // pnlStatus: shown while the collection runs
            //
            this.pnlStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlStatus.Location = new System.Drawing.Point(360, 240);
            this.pnlStatus.Name = "pnlStatus";
            this.pnlStatus.Size = new System.Drawing.Size(260, 50);
            this.pnlStatus.Visible = false;
            this.picRunning.Location = new System.Drawing.Point(8, 9);
            this.picRunning.Name = "picRunning";
            this.picRunning.Size = new System.Drawing.Size(32, 32);
            this.lblStatus.AutoSize = true;
            this.lblStatus.Location = new System.Drawing.Point(48, 18);
            this.lblStatus.Name = "lblStatus";
            this.lblStatus.Text = "正在汇总，请稍候……";
            this.pnlStatus.Controls.Add(this.picRunning);
            this.pnlStatus.Controls.Add(this.lblStatus);
            //
            // FrmDRCollect
            //
            this.ClientSize = new System.Drawing.Size(1180, 560);
            this.Padding = new System.Windows.Forms.Padding(0, 0, 0, 40);
            this.Controls.Add(this.pnlStatus);
            this.Controls.Add(this.dg);
            this.Controls.Add(this.splitContainer1);
            this.Controls.Add(this.panel1);
            this.Name = "FrmDRCollect";
            this.Text = "日报表汇总";
            this.Load += new System.EventHandler(this.FrmDRCollect_Load);
            this.splitContainer1.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            this.ResumeLayout(false);
        }
    }
}

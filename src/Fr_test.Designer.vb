Namespace DailyReport
Partial Class Fr_test
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.htest_tp = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.InputUnitType_CB = New System.Windows.Forms.ComboBox()
        Me.htestcode_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hytest_tp = New System.Windows.Forms.TabPage()
        Me.hytestcode_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PStest_tp = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.P2method_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P1method_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.S2method_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.S1method_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anothertest_tp = New System.Windows.Forms.TabPage()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.return_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.clear_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.close_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.addrow = New System.Windows.Forms.ToolStripMenuItem()
        Me.delrow = New System.Windows.Forms.ToolStripMenuItem()
        Me.htest_dgv = New DailyReport.DataGridViewEx()
        Me.htdep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ht1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ht2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ｈｔ3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ht4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ht5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ht6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ht6_2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ht6_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ht7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ht7_2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ht7_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ht8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ht8_2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ht8_3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hytest_dgv = New DailyReport.DataGridViewEx()
        Me.Ptest_dgv = New DailyReport.DataGridViewEx()
        Me.Stest_dgv = New DailyReport.DataGridViewEx()
        Me.atest_dgv = New DailyReport.DataGridViewEx()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hytest0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hytest1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hytest2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.hytest3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hytest4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hytest5 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.hytest6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1.SuspendLayout()
        Me.htest_tp.SuspendLayout()
        CType(Me.htestcode_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.hytest_tp.SuspendLayout()
        CType(Me.hytestcode_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PStest_tp.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.P2method_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P1method_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S2method_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S1method_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.anothertest_tp.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.pop_cms.SuspendLayout()
        CType(Me.htest_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hytest_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ptest_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Stest_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.atest_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.htest_tp)
        Me.TabControl1.Controls.Add(Me.hytest_tp)
        Me.TabControl1.Controls.Add(Me.PStest_tp)
        Me.TabControl1.Controls.Add(Me.anothertest_tp)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.TabControl1.ItemSize = New System.Drawing.Size(100, 25)
        Me.TabControl1.Location = New System.Drawing.Point(13, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(967, 473)
        Me.TabControl1.TabIndex = 0
        '
        'htest_tp
        '
        Me.htest_tp.Controls.Add(Me.Label5)
        Me.htest_tp.Controls.Add(Me.InputUnitType_CB)
        Me.htest_tp.Controls.Add(Me.htestcode_dgv)
        Me.htest_tp.Controls.Add(Me.htest_dgv)
        Me.htest_tp.Location = New System.Drawing.Point(4, 29)
        Me.htest_tp.Name = "htest_tp"
        Me.htest_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.htest_tp.Size = New System.Drawing.Size(959, 440)
        Me.htest_tp.TabIndex = 0
        Me.htest_tp.Text = "孔内水平載荷試験"
        Me.htest_tp.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(768, 321)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "入力単位"
        '
        'InputUnitType_CB
        '
        Me.InputUnitType_CB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InputUnitType_CB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InputUnitType_CB.FormattingEnabled = True
        Me.InputUnitType_CB.Location = New System.Drawing.Point(848, 317)
        Me.InputUnitType_CB.Name = "InputUnitType_CB"
        Me.InputUnitType_CB.Size = New System.Drawing.Size(85, 24)
        Me.InputUnitType_CB.TabIndex = 5
        '
        'htestcode_dgv
        '
        Me.htestcode_dgv.AllowUserToAddRows = False
        Me.htestcode_dgv.AllowUserToDeleteRows = False
        Me.htestcode_dgv.AllowUserToResizeColumns = False
        Me.htestcode_dgv.AllowUserToResizeRows = False
        Me.htestcode_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.htestcode_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.htestcode_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.htestcode_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.htestcode_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.htestcode_dgv.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.htestcode_dgv.DefaultCellStyle = DataGridViewCellStyle2
        Me.htestcode_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.htestcode_dgv.Enabled = False
        Me.htestcode_dgv.Location = New System.Drawing.Point(6, 308)
        Me.htestcode_dgv.MultiSelect = False
        Me.htestcode_dgv.Name = "htestcode_dgv"
        Me.htestcode_dgv.ReadOnly = True
        Me.htestcode_dgv.RowHeadersVisible = False
        Me.htestcode_dgv.RowTemplate.Height = 28
        Me.htestcode_dgv.Size = New System.Drawing.Size(324, 126)
        Me.htestcode_dgv.TabIndex = 4
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn5.HeaderText = "コード"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn6.HeaderText = "試験方法"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'hytest_tp
        '
        Me.hytest_tp.Controls.Add(Me.hytestcode_dgv)
        Me.hytest_tp.Controls.Add(Me.hytest_dgv)
        Me.hytest_tp.Location = New System.Drawing.Point(4, 29)
        Me.hytest_tp.Name = "hytest_tp"
        Me.hytest_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.hytest_tp.Size = New System.Drawing.Size(959, 440)
        Me.hytest_tp.TabIndex = 1
        Me.hytest_tp.Text = "透水試験"
        Me.hytest_tp.UseVisualStyleBackColor = True
        '
        'hytestcode_dgv
        '
        Me.hytestcode_dgv.AllowUserToAddRows = False
        Me.hytestcode_dgv.AllowUserToDeleteRows = False
        Me.hytestcode_dgv.AllowUserToResizeColumns = False
        Me.hytestcode_dgv.AllowUserToResizeRows = False
        Me.hytestcode_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.hytestcode_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.hytestcode_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.hytestcode_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.hytestcode_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.hytestcode_dgv.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.hytestcode_dgv.DefaultCellStyle = DataGridViewCellStyle6
        Me.hytestcode_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.hytestcode_dgv.Enabled = False
        Me.hytestcode_dgv.Location = New System.Drawing.Point(6, 245)
        Me.hytestcode_dgv.MultiSelect = False
        Me.hytestcode_dgv.Name = "hytestcode_dgv"
        Me.hytestcode_dgv.ReadOnly = True
        Me.hytestcode_dgv.RowHeadersVisible = False
        Me.hytestcode_dgv.RowTemplate.Height = 28
        Me.hytestcode_dgv.Size = New System.Drawing.Size(727, 189)
        Me.hytestcode_dgv.TabIndex = 5
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn1.HeaderText = "コード"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn2.HeaderText = "試験方法"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PStest_tp
        '
        Me.PStest_tp.Controls.Add(Me.SplitContainer1)
        Me.PStest_tp.Location = New System.Drawing.Point(4, 29)
        Me.PStest_tp.Name = "PStest_tp"
        Me.PStest_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.PStest_tp.Size = New System.Drawing.Size(959, 440)
        Me.PStest_tp.TabIndex = 2
        Me.PStest_tp.Text = "PS検層"
        Me.PStest_tp.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Ptest_dgv)
        Me.SplitContainer1.Panel1.Controls.Add(Me.P2method_dgv)
        Me.SplitContainer1.Panel1.Controls.Add(Me.P1method_dgv)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.S2method_dgv)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Stest_dgv)
        Me.SplitContainer1.Panel2.Controls.Add(Me.S1method_dgv)
        Me.SplitContainer1.Size = New System.Drawing.Size(953, 434)
        Me.SplitContainer1.SplitterDistance = 214
        Me.SplitContainer1.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(638, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "P波試験"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.Label2.Location = New System.Drawing.Point(647, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(306, 20)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "P波振源"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P2method_dgv
        '
        Me.P2method_dgv.AllowUserToAddRows = False
        Me.P2method_dgv.AllowUserToDeleteRows = False
        Me.P2method_dgv.AllowUserToResizeColumns = False
        Me.P2method_dgv.AllowUserToResizeRows = False
        Me.P2method_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.P2method_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.P2method_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.P2method_dgv.ColumnHeadersHeight = 25
        Me.P2method_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.P2method_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn17})
        Me.P2method_dgv.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.P2method_dgv.DefaultCellStyle = DataGridViewCellStyle10
        Me.P2method_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.P2method_dgv.Location = New System.Drawing.Point(803, 23)
        Me.P2method_dgv.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.P2method_dgv.MultiSelect = False
        Me.P2method_dgv.Name = "P2method_dgv"
        Me.P2method_dgv.ReadOnly = True
        Me.P2method_dgv.RowHeadersVisible = False
        Me.P2method_dgv.RowTemplate.Height = 28
        Me.P2method_dgv.Size = New System.Drawing.Size(150, 188)
        Me.P2method_dgv.TabIndex = 13
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn17.HeaderText = "孔内起振受信方式"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'P1method_dgv
        '
        Me.P1method_dgv.AllowUserToAddRows = False
        Me.P1method_dgv.AllowUserToDeleteRows = False
        Me.P1method_dgv.AllowUserToResizeColumns = False
        Me.P1method_dgv.AllowUserToResizeRows = False
        Me.P1method_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.P1method_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.P1method_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.P1method_dgv.ColumnHeadersHeight = 25
        Me.P1method_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.P1method_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn18})
        Me.P1method_dgv.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.P1method_dgv.DefaultCellStyle = DataGridViewCellStyle13
        Me.P1method_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.P1method_dgv.Location = New System.Drawing.Point(647, 23)
        Me.P1method_dgv.MultiSelect = False
        Me.P1method_dgv.Name = "P1method_dgv"
        Me.P1method_dgv.ReadOnly = True
        Me.P1method_dgv.RowHeadersVisible = False
        Me.P1method_dgv.RowTemplate.Height = 28
        Me.P1method_dgv.Size = New System.Drawing.Size(150, 188)
        Me.P1method_dgv.TabIndex = 10
        '
        'DataGridViewTextBoxColumn18
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn18.HeaderText = "ダウンホール方式"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(638, 20)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "S波試験"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'S2method_dgv
        '
        Me.S2method_dgv.AllowUserToAddRows = False
        Me.S2method_dgv.AllowUserToDeleteRows = False
        Me.S2method_dgv.AllowUserToResizeColumns = False
        Me.S2method_dgv.AllowUserToResizeRows = False
        Me.S2method_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.S2method_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.S2method_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.S2method_dgv.ColumnHeadersHeight = 25
        Me.S2method_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.S2method_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn20})
        Me.S2method_dgv.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.S2method_dgv.DefaultCellStyle = DataGridViewCellStyle16
        Me.S2method_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.S2method_dgv.Location = New System.Drawing.Point(803, 23)
        Me.S2method_dgv.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.S2method_dgv.MultiSelect = False
        Me.S2method_dgv.Name = "S2method_dgv"
        Me.S2method_dgv.ReadOnly = True
        Me.S2method_dgv.RowHeadersVisible = False
        Me.S2method_dgv.RowTemplate.Height = 28
        Me.S2method_dgv.Size = New System.Drawing.Size(150, 190)
        Me.S2method_dgv.TabIndex = 15
        '
        'DataGridViewTextBoxColumn20
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.DataGridViewTextBoxColumn20.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn20.HeaderText = "孔内起振受信方式"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.Label3.Location = New System.Drawing.Point(647, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(306, 20)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "S波振源"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'S1method_dgv
        '
        Me.S1method_dgv.AllowUserToAddRows = False
        Me.S1method_dgv.AllowUserToDeleteRows = False
        Me.S1method_dgv.AllowUserToResizeColumns = False
        Me.S1method_dgv.AllowUserToResizeRows = False
        Me.S1method_dgv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.S1method_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.S1method_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.S1method_dgv.ColumnHeadersHeight = 25
        Me.S1method_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.S1method_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn19})
        Me.S1method_dgv.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.S1method_dgv.DefaultCellStyle = DataGridViewCellStyle19
        Me.S1method_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.S1method_dgv.Location = New System.Drawing.Point(647, 23)
        Me.S1method_dgv.MultiSelect = False
        Me.S1method_dgv.Name = "S1method_dgv"
        Me.S1method_dgv.ReadOnly = True
        Me.S1method_dgv.RowHeadersVisible = False
        Me.S1method_dgv.RowTemplate.Height = 28
        Me.S1method_dgv.Size = New System.Drawing.Size(150, 190)
        Me.S1method_dgv.TabIndex = 14
        '
        'DataGridViewTextBoxColumn19
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn19.HeaderText = "ダウンホール方式"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'anothertest_tp
        '
        Me.anothertest_tp.Controls.Add(Me.atest_dgv)
        Me.anothertest_tp.Location = New System.Drawing.Point(4, 29)
        Me.anothertest_tp.Name = "anothertest_tp"
        Me.anothertest_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.anothertest_tp.Size = New System.Drawing.Size(959, 440)
        Me.anothertest_tp.TabIndex = 3
        Me.anothertest_tp.Text = "その他の試験"
        Me.anothertest_tp.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(992, 24)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.return_menu, Me.clear_menu, Me.ToolStripSeparator1, Me.close_menu})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル(&F)"
        '
        'return_menu
        '
        Me.return_menu.Name = "return_menu"
        Me.return_menu.Size = New System.Drawing.Size(168, 22)
        Me.return_menu.Text = "初期状態に戻す(&R)"
        '
        'clear_menu
        '
        Me.clear_menu.Name = "clear_menu"
        Me.clear_menu.Size = New System.Drawing.Size(168, 22)
        Me.clear_menu.Text = "全項目クリア(&C)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(165, 6)
        '
        'close_menu
        '
        Me.close_menu.Name = "close_menu"
        Me.close_menu.Size = New System.Drawing.Size(168, 22)
        Me.close_menu.Text = "閉じる(&X)"
        '
        'pop_cms
        '
        Me.pop_cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addrow, Me.delrow})
        Me.pop_cms.Name = "ContextMenuStrip1"
        Me.pop_cms.Size = New System.Drawing.Size(111, 48)
        '
        'addrow
        '
        Me.addrow.Name = "addrow"
        Me.addrow.Size = New System.Drawing.Size(110, 22)
        Me.addrow.Text = "行挿入"
        '
        'delrow
        '
        Me.delrow.Name = "delrow"
        Me.delrow.Size = New System.Drawing.Size(110, 22)
        Me.delrow.Text = "行削除"
        '
        'htest_dgv
        '
        Me.htest_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.htest_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.htest_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.htest_dgv.ColumnHeadersHeight = 40
        Me.htest_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.htest_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.htdep, Me.ht1, Me.ht2, Me.ｈｔ3, Me.ht4, Me.ht5, Me.ht6, Me.ht6_2, Me.ht6_3, Me.ht7, Me.ht7_2, Me.ht7_3, Me.ht8, Me.ht8_2, Me.ht8_3, Me.Column5})
        Me.htest_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.htest_dgv.Location = New System.Drawing.Point(6, 6)
        Me.htest_dgv.Name = "htest_dgv"
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.htest_dgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.htest_dgv.RowHeadersWidth = 55
        Me.htest_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.htest_dgv.RowTemplate.Height = 21
        Me.htest_dgv.Size = New System.Drawing.Size(947, 296)
        Me.htest_dgv.TabIndex = 0
        '
        'htdep
        '
        Me.htdep.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N2"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.htdep.DefaultCellStyle = DataGridViewCellStyle23
        Me.htdep.HeaderText = "試験深度(m)"
        Me.htdep.MaxInputLength = 6
        Me.htdep.Name = "htdep"
        Me.htdep.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.htdep.Width = 70
        '
        'ht1
        '
        Me.ht1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ht1.DefaultCellStyle = DataGridViewCellStyle24
        Me.ht1.DisplayStyleForCurrentCellOnly = True
        Me.ht1.HeaderText = ""
        Me.ht1.Items.AddRange(New Object() {""})
        Me.ht1.Name = "ht1"
        Me.ht1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ht1.Width = 50
        '
        'ht2
        '
        Me.ht2.HeaderText = "試験方法"
        Me.ht2.Name = "ht2"
        Me.ht2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ｈｔ3
        '
        Me.ｈｔ3.HeaderText = "載荷パターン"
        Me.ｈｔ3.Name = "ｈｔ3"
        Me.ｈｔ3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ht4
        '
        Me.ht4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.NullValue = Nothing
        Me.ht4.DefaultCellStyle = DataGridViewCellStyle25
        Me.ht4.HeaderText = "初期圧(kN/m2)"
        Me.ht4.Name = "ht4"
        Me.ht4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ht4.Width = 80
        '
        'ht5
        '
        Me.ht5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.NullValue = Nothing
        Me.ht5.DefaultCellStyle = DataGridViewCellStyle26
        Me.ht5.HeaderText = "降伏圧(kN/m2)"
        Me.ht5.Name = "ht5"
        Me.ht5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ht5.Width = 80
        '
        'ht6
        '
        Me.ht6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.NullValue = Nothing
        Me.ht6.DefaultCellStyle = DataGridViewCellStyle27
        Me.ht6.HeaderText = "変形係数"
        Me.ht6.Name = "ht6"
        Me.ht6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ht6_2
        '
        Me.ht6_2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ht6_2.DefaultCellStyle = DataGridViewCellStyle28
        Me.ht6_2.DisplayStyleForCurrentCellOnly = True
        Me.ht6_2.HeaderText = "（kN/m2）"
        Me.ht6_2.Items.AddRange(New Object() {"E+", "E-"})
        Me.ht6_2.Name = "ht6_2"
        Me.ht6_2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ht6_2.Width = 55
        '
        'ht6_3
        '
        Me.ht6_3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ht6_3.DefaultCellStyle = DataGridViewCellStyle29
        Me.ht6_3.HeaderText = ""
        Me.ht6_3.MaxInputLength = 2
        Me.ht6_3.Name = "ht6_3"
        Me.ht6_3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ht6_3.Width = 45
        '
        'ht7
        '
        Me.ht7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.NullValue = Nothing
        Me.ht7.DefaultCellStyle = DataGridViewCellStyle30
        Me.ht7.HeaderText = "割線弾性係数"
        Me.ht7.Name = "ht7"
        Me.ht7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ht7_2
        '
        Me.ht7_2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ht7_2.DefaultCellStyle = DataGridViewCellStyle31
        Me.ht7_2.DisplayStyleForCurrentCellOnly = True
        Me.ht7_2.HeaderText = "（kN/m2）"
        Me.ht7_2.Items.AddRange(New Object() {"E+", "E-"})
        Me.ht7_2.Name = "ht7_2"
        Me.ht7_2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ht7_2.Width = 55
        '
        'ht7_3
        '
        Me.ht7_3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ht7_3.DefaultCellStyle = DataGridViewCellStyle32
        Me.ht7_3.HeaderText = ""
        Me.ht7_3.MaxInputLength = 2
        Me.ht7_3.Name = "ht7_3"
        Me.ht7_3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ht7_3.Width = 45
        '
        'ht8
        '
        Me.ht8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.NullValue = Nothing
        Me.ht8.DefaultCellStyle = DataGridViewCellStyle33
        Me.ht8.HeaderText = "接線弾性係数"
        Me.ht8.Name = "ht8"
        Me.ht8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ht8_2
        '
        Me.ht8_2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ht8_2.DefaultCellStyle = DataGridViewCellStyle34
        Me.ht8_2.DisplayStyleForCurrentCellOnly = True
        Me.ht8_2.HeaderText = "（kN/m2）"
        Me.ht8_2.Items.AddRange(New Object() {"E+", "E-"})
        Me.ht8_2.Name = "ht8_2"
        Me.ht8_2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ht8_2.Width = 55
        '
        'ht8_3
        '
        Me.ht8_3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ht8_3.DefaultCellStyle = DataGridViewCellStyle35
        Me.ht8_3.HeaderText = ""
        Me.ht8_3.MaxInputLength = 2
        Me.ht8_3.Name = "ht8_3"
        Me.ht8_3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ht8_3.Width = 45
        '
        'Column5
        '
        Me.Column5.HeaderText = "試験実施日"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 130
        '
        'hytest_dgv
        '
        Me.hytest_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.hytest_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle36.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.hytest_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle36
        Me.hytest_dgv.ColumnHeadersHeight = 40
        Me.hytest_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.hytest_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.hytest0, Me.hytest1, Me.hytest2, Me.hytest3, Me.hytest4, Me.hytest5, Me.hytest6, Me.Column4})
        Me.hytest_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.hytest_dgv.Location = New System.Drawing.Point(6, 6)
        Me.hytest_dgv.Name = "hytest_dgv"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle37.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.hytest_dgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.hytest_dgv.RowHeadersWidth = 55
        Me.hytest_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.hytest_dgv.RowTemplate.Height = 21
        Me.hytest_dgv.Size = New System.Drawing.Size(727, 233)
        Me.hytest_dgv.TabIndex = 1
        '
        'Ptest_dgv
        '
        Me.Ptest_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ptest_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Ptest_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Ptest_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.Ptest_dgv.ColumnHeadersHeight = 40
        Me.Ptest_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Ptest_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.Column2})
        Me.Ptest_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Ptest_dgv.Location = New System.Drawing.Point(3, 23)
        Me.Ptest_dgv.Name = "Ptest_dgv"
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle39.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Ptest_dgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.Ptest_dgv.RowHeadersWidth = 55
        Me.Ptest_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Ptest_dgv.RowTemplate.Height = 21
        Me.Ptest_dgv.Size = New System.Drawing.Size(638, 188)
        Me.Ptest_dgv.TabIndex = 2
        '
        'Stest_dgv
        '
        Me.Stest_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Stest_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Stest_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle40.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Stest_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.Stest_dgv.ColumnHeadersHeight = 40
        Me.Stest_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Stest_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.Column3})
        Me.Stest_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Stest_dgv.Location = New System.Drawing.Point(3, 23)
        Me.Stest_dgv.Name = "Stest_dgv"
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Stest_dgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.Stest_dgv.RowHeadersWidth = 55
        Me.Stest_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Stest_dgv.RowTemplate.Height = 21
        Me.Stest_dgv.Size = New System.Drawing.Size(638, 190)
        Me.Stest_dgv.TabIndex = 3
        '
        'atest_dgv
        '
        Me.atest_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.atest_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle42.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.atest_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle42
        Me.atest_dgv.ColumnHeadersHeight = 40
        Me.atest_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.atest_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn16, Me.Column1})
        Me.atest_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.atest_dgv.Location = New System.Drawing.Point(6, 6)
        Me.atest_dgv.Name = "atest_dgv"
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle43.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.atest_dgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle43
        Me.atest_dgv.RowHeadersWidth = 55
        Me.atest_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.atest_dgv.RowTemplate.Height = 21
        Me.atest_dgv.Size = New System.Drawing.Size(715, 428)
        Me.atest_dgv.TabIndex = 3
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "その他の試験の名称"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Width = 180
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.Format = "N2"
        DataGridViewCellStyle44.NullValue = Nothing
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle44
        Me.DataGridViewTextBoxColumn13.HeaderText = "上端深度(m)"
        Me.DataGridViewTextBoxColumn13.MaxInputLength = 6
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Width = 70
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.Format = "N2"
        DataGridViewCellStyle45.NullValue = Nothing
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle45
        Me.DataGridViewTextBoxColumn14.HeaderText = "下端深度(m)"
        Me.DataGridViewTextBoxColumn14.MaxInputLength = 6
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Width = 70
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle46
        Me.DataGridViewTextBoxColumn16.HeaderText = "試験結果等"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column1.HeaderText = "試験実施日"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 130
        '
        'hytest0
        '
        Me.hytest0.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.Format = "N2"
        DataGridViewCellStyle47.NullValue = Nothing
        Me.hytest0.DefaultCellStyle = DataGridViewCellStyle47
        Me.hytest0.HeaderText = "上端深度(m)"
        Me.hytest0.MaxInputLength = 6
        Me.hytest0.Name = "hytest0"
        Me.hytest0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.hytest0.Width = 70
        '
        'hytest1
        '
        Me.hytest1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle48.Format = "N2"
        DataGridViewCellStyle48.NullValue = Nothing
        Me.hytest1.DefaultCellStyle = DataGridViewCellStyle48
        Me.hytest1.HeaderText = "下端深度(m)"
        Me.hytest1.MaxInputLength = 6
        Me.hytest1.Name = "hytest1"
        Me.hytest1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.hytest1.Width = 70
        '
        'hytest2
        '
        Me.hytest2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.hytest2.DefaultCellStyle = DataGridViewCellStyle49
        Me.hytest2.DisplayStyleForCurrentCellOnly = True
        Me.hytest2.HeaderText = ""
        Me.hytest2.Items.AddRange(New Object() {""})
        Me.hytest2.Name = "hytest2"
        Me.hytest2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.hytest2.Width = 50
        '
        'hytest3
        '
        Me.hytest3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.hytest3.HeaderText = "試験方法"
        Me.hytest3.Name = "hytest3"
        Me.hytest3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'hytest4
        '
        Me.hytest4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle50.Format = "N2"
        DataGridViewCellStyle50.NullValue = Nothing
        Me.hytest4.DefaultCellStyle = DataGridViewCellStyle50
        Me.hytest4.HeaderText = "透水係数"
        Me.hytest4.MaxInputLength = 4
        Me.hytest4.Name = "hytest4"
        Me.hytest4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.hytest4.Width = 90
        '
        'hytest5
        '
        Me.hytest5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.hytest5.DefaultCellStyle = DataGridViewCellStyle51
        Me.hytest5.DisplayStyleForCurrentCellOnly = True
        Me.hytest5.HeaderText = "(m/sec)"
        Me.hytest5.Items.AddRange(New Object() {"E+", "E-"})
        Me.hytest5.Name = "hytest5"
        Me.hytest5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.hytest5.Width = 60
        '
        'hytest6
        '
        Me.hytest6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.hytest6.DefaultCellStyle = DataGridViewCellStyle52
        Me.hytest6.HeaderText = ""
        Me.hytest6.MaxInputLength = 2
        Me.hytest6.Name = "hytest6"
        Me.hytest6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.hytest6.Width = 55
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column4.HeaderText = "試験実施日"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 130
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle53.Format = "N2"
        DataGridViewCellStyle53.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle53
        Me.DataGridViewTextBoxColumn3.HeaderText = "上端深度(m)"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 6
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 70
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle54.Format = "N2"
        DataGridViewCellStyle54.NullValue = Nothing
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle54
        Me.DataGridViewTextBoxColumn4.HeaderText = "下端深度(m)"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 6
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 70
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn7.HeaderText = "起振方式"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle55
        Me.DataGridViewTextBoxColumn8.FillWeight = 40.54054!
        Me.DataGridViewTextBoxColumn8.HeaderText = "速度(m/s)"
        Me.DataGridViewTextBoxColumn8.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column2.FillWeight = 218.9189!
        Me.Column2.HeaderText = "試験実施日"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 130
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle56.Format = "N2"
        DataGridViewCellStyle56.NullValue = Nothing
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle56
        Me.DataGridViewTextBoxColumn9.HeaderText = "上端深度(m)"
        Me.DataGridViewTextBoxColumn9.MaxInputLength = 6
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 70
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle57.Format = "N2"
        DataGridViewCellStyle57.NullValue = Nothing
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle57
        Me.DataGridViewTextBoxColumn10.HeaderText = "下端深度(m)"
        Me.DataGridViewTextBoxColumn10.MaxInputLength = 6
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 70
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn11.HeaderText = "起振方式"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle58
        Me.DataGridViewTextBoxColumn12.HeaderText = "速度(m/s)"
        Me.DataGridViewTextBoxColumn12.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column3.HeaderText = "試験実施日"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 130
        '
        'Fr_test
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(992, 506)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Fr_test"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "原位置試験"
        Me.TabControl1.ResumeLayout(False)
        Me.htest_tp.ResumeLayout(False)
        Me.htest_tp.PerformLayout()
        CType(Me.htestcode_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.hytest_tp.ResumeLayout(False)
        CType(Me.hytestcode_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PStest_tp.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.P2method_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P1method_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S2method_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S1method_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.anothertest_tp.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.pop_cms.ResumeLayout(False)
        CType(Me.htest_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hytest_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ptest_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Stest_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.atest_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace

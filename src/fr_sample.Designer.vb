Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fr_sample
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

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
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.sample_dgv = New DailyReport.DataGridViewEx()
        Me.sam0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sam1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sam2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sam3 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.sam4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sam5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sam6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.sample_tp = New System.Windows.Forms.TabPage()
        Me.TestColumnAdd_B = New System.Windows.Forms.Button()
        Me.samplingcode_dgv = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.material_tp = New System.Windows.Forms.TabPage()
        Me.material_dgv = New System.Windows.Forms.DataGridView()
        Me.mate0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mate1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.return_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.clear_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.close_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.addrow = New System.Windows.Forms.ToolStripMenuItem()
        Me.delrow = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.sample_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.sample_tp.SuspendLayout()
        CType(Me.samplingcode_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.material_tp.SuspendLayout()
        CType(Me.material_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.pop_cms.SuspendLayout()
        Me.SuspendLayout()
        '
        'sample_dgv
        '
        Me.sample_dgv.AllowUserToResizeRows = False
        Me.sample_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sample_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.sample_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.sample_dgv.ColumnHeadersHeight = 40
        Me.sample_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sam0, Me.sam1, Me.sam2, Me.sam3, Me.sam4, Me.sam5, Me.sam6})
        Me.sample_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.sample_dgv.Location = New System.Drawing.Point(6, 6)
        Me.sample_dgv.Name = "sample_dgv"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.sample_dgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.sample_dgv.RowHeadersWidth = 50
        Me.sample_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.sample_dgv.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.sample_dgv.RowTemplate.Height = 21
        Me.sample_dgv.Size = New System.Drawing.Size(950, 263)
        Me.sample_dgv.TabIndex = 2
        '
        'sam0
        '
        Me.sam0.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.sam0.DefaultCellStyle = DataGridViewCellStyle4
        Me.sam0.HeaderText = "上端深度(m)"
        Me.sam0.MaxInputLength = 6
        Me.sam0.Name = "sam0"
        Me.sam0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.sam0.Width = 80
        '
        'sam1
        '
        Me.sam1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.sam1.DefaultCellStyle = DataGridViewCellStyle5
        Me.sam1.HeaderText = "下端深度(m)"
        Me.sam1.MaxInputLength = 6
        Me.sam1.Name = "sam1"
        Me.sam1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.sam1.Width = 80
        '
        'sam2
        '
        Me.sam2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.sam2.DefaultCellStyle = DataGridViewCellStyle6
        Me.sam2.HeaderText = "試料番号"
        Me.sam2.MaxInputLength = 10
        Me.sam2.Name = "sam2"
        Me.sam2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.sam2.Width = 90
        '
        'sam3
        '
        Me.sam3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.sam3.DefaultCellStyle = DataGridViewCellStyle7
        Me.sam3.DisplayStyleForCurrentCellOnly = True
        Me.sam3.HeaderText = ""
        Me.sam3.Items.AddRange(New Object() {""})
        Me.sam3.Name = "sam3"
        Me.sam3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.sam3.Width = 60
        '
        'sam4
        '
        Me.sam4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.sam4.HeaderText = "採取方法"
        Me.sam4.Name = "sam4"
        Me.sam4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.sam4.Width = 120
        '
        'sam5
        '
        Me.sam5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.sam5.HeaderText = "採取日"
        Me.sam5.Name = "sam5"
        Me.sam5.ReadOnly = True
        Me.sam5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.sam5.Width = 150
        '
        'sam6
        '
        Me.sam6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.sam6.FillWeight = 80.0!
        Me.sam6.HeaderText = "試験名"
        Me.sam6.Name = "sam6"
        Me.sam6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.sam6.Width = 150
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.sample_tp)
        Me.TabControl1.Controls.Add(Me.material_tp)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.TabControl1.ItemSize = New System.Drawing.Size(76, 25)
        Me.TabControl1.Location = New System.Drawing.Point(12, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(970, 472)
        Me.TabControl1.TabIndex = 3
        '
        'sample_tp
        '
        Me.sample_tp.Controls.Add(Me.TestColumnAdd_B)
        Me.sample_tp.Controls.Add(Me.samplingcode_dgv)
        Me.sample_tp.Controls.Add(Me.sample_dgv)
        Me.sample_tp.Location = New System.Drawing.Point(4, 29)
        Me.sample_tp.Name = "sample_tp"
        Me.sample_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.sample_tp.Size = New System.Drawing.Size(962, 439)
        Me.sample_tp.TabIndex = 0
        Me.sample_tp.Text = "試料採取"
        Me.sample_tp.UseVisualStyleBackColor = True
        '
        'TestColumnAdd_B
        '
        Me.TestColumnAdd_B.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.TestColumnAdd_B.Location = New System.Drawing.Point(843, 275)
        Me.TestColumnAdd_B.Name = "TestColumnAdd_B"
        Me.TestColumnAdd_B.Size = New System.Drawing.Size(105, 35)
        Me.TestColumnAdd_B.TabIndex = 7
        Me.TestColumnAdd_B.Text = "試験名列追加"
        Me.TestColumnAdd_B.UseVisualStyleBackColor = True
        '
        'samplingcode_dgv
        '
        Me.samplingcode_dgv.AllowUserToAddRows = False
        Me.samplingcode_dgv.AllowUserToDeleteRows = False
        Me.samplingcode_dgv.AllowUserToResizeColumns = False
        Me.samplingcode_dgv.AllowUserToResizeRows = False
        Me.samplingcode_dgv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.samplingcode_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.samplingcode_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.samplingcode_dgv.ColumnHeadersHeight = 30
        Me.samplingcode_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.samplingcode_dgv.Cursor = System.Windows.Forms.Cursors.Default
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.samplingcode_dgv.DefaultCellStyle = DataGridViewCellStyle14
        Me.samplingcode_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.samplingcode_dgv.Enabled = False
        Me.samplingcode_dgv.Location = New System.Drawing.Point(6, 275)
        Me.samplingcode_dgv.MultiSelect = False
        Me.samplingcode_dgv.Name = "samplingcode_dgv"
        Me.samplingcode_dgv.ReadOnly = True
        Me.samplingcode_dgv.RowHeadersVisible = False
        Me.samplingcode_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.samplingcode_dgv.RowTemplate.Height = 24
        Me.samplingcode_dgv.Size = New System.Drawing.Size(821, 158)
        Me.samplingcode_dgv.TabIndex = 6
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn1.HeaderText = "コード"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn2.FillWeight = 120.0!
        Me.DataGridViewTextBoxColumn2.HeaderText = "採取方法"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column1.HeaderText = "コード"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 50
        '
        'Column2
        '
        Me.Column2.FillWeight = 110.0!
        Me.Column2.HeaderText = "採取方法"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle12
        Me.Column3.HeaderText = "コード"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 50
        '
        'Column4
        '
        Me.Column4.FillWeight = 90.0!
        Me.Column4.HeaderText = "採取方法"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'material_tp
        '
        Me.material_tp.Controls.Add(Me.material_dgv)
        Me.material_tp.Location = New System.Drawing.Point(4, 29)
        Me.material_tp.Name = "material_tp"
        Me.material_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.material_tp.Size = New System.Drawing.Size(962, 439)
        Me.material_tp.TabIndex = 1
        Me.material_tp.Text = "地盤材料の工学的分類"
        Me.material_tp.UseVisualStyleBackColor = True
        '
        'material_dgv
        '
        Me.material_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.material_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.material_dgv.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.material_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.material_dgv.ColumnHeadersHeight = 30
        Me.material_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.material_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.mate0, Me.mate1})
        Me.material_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.material_dgv.Location = New System.Drawing.Point(6, 6)
        Me.material_dgv.Name = "material_dgv"
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.material_dgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.material_dgv.RowHeadersWidth = 50
        Me.material_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.material_dgv.RowTemplate.Height = 21
        Me.material_dgv.Size = New System.Drawing.Size(987, 468)
        Me.material_dgv.TabIndex = 3
        '
        'mate0
        '
        Me.mate0.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.mate0.DefaultCellStyle = DataGridViewCellStyle20
        Me.mate0.HeaderText = "下端深度(m)"
        Me.mate0.MaxInputLength = 6
        Me.mate0.Name = "mate0"
        Me.mate0.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.mate0.Width = 80
        '
        'mate1
        '
        Me.mate1.HeaderText = "地盤材料の工学的分類"
        Me.mate1.Name = "mate1"
        Me.mate1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(994, 24)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.return_menu, Me.clear_menu, Me.ToolStripSeparator1, Me.close_menu})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル(&F)"
        '
        'return_menu
        '
        Me.return_menu.Name = "return_menu"
        Me.return_menu.Size = New System.Drawing.Size(165, 22)
        Me.return_menu.Text = "初期状態に戻す(&R)"
        '
        'clear_menu
        '
        Me.clear_menu.Name = "clear_menu"
        Me.clear_menu.Size = New System.Drawing.Size(165, 22)
        Me.clear_menu.Text = "全項目クリア(&C)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(162, 6)
        '
        'close_menu
        '
        Me.close_menu.Name = "close_menu"
        Me.close_menu.Size = New System.Drawing.Size(165, 22)
        Me.close_menu.Text = "閉じる(&X)"
        '
        'pop_cms
        '
        Me.pop_cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.addrow, Me.delrow})
        Me.pop_cms.Name = "ContextMenuStrip1"
        Me.pop_cms.Size = New System.Drawing.Size(107, 48)
        '
        'addrow
        '
        Me.addrow.Name = "addrow"
        Me.addrow.Size = New System.Drawing.Size(106, 22)
        Me.addrow.Text = "行挿入"
        '
        'delrow
        '
        Me.delrow.Name = "delrow"
        Me.delrow.Size = New System.Drawing.Size(106, 22)
        Me.delrow.Text = "行削除"
        '
        'fr_sample
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 508)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "fr_sample"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "試料採取"
        CType(Me.sample_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.sample_tp.ResumeLayout(False)
        CType(Me.samplingcode_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.material_tp.ResumeLayout(False)
        CType(Me.material_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.pop_cms.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents sample_dgv As DailyReport.DataGridViewEx
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents sample_tp As System.Windows.Forms.TabPage
    Friend WithEvents material_tp As System.Windows.Forms.TabPage
    Friend WithEvents samplingcode_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents material_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents return_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clear_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents close_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_cms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents addrow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents delrow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mate0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TestColumnAdd_B As System.Windows.Forms.Button
    Friend WithEvents sam0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sam1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sam2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sam3 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents sam4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sam5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sam6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace

Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fr_Ndata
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pop_cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.addrow = New System.Windows.Forms.ToolStripMenuItem()
        Me.delrow = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Ndata_dgvex = New DailyReport.DataGridViewEx()
        Me.Ndep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.N10co = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.N20co = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.N30co = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.N10va = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.N20va = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.N30va = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naddco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naddva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nbikou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Ndata2_dgv = New System.Windows.Forms.DataGridView()
        Me.N2dep = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.N2bikou = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.return_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.clear_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.close_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_cms.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Ndata_dgvex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.Ndata2_dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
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
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.TabControl1.ItemSize = New System.Drawing.Size(108, 25)
        Me.TabControl1.Location = New System.Drawing.Point(12, 29)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(970, 467)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Ndata_dgvex)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(962, 434)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "標準貫入試験"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Ndata_dgvex
        '
        Me.Ndata_dgvex.AllowUserToResizeColumns = False
        Me.Ndata_dgvex.AllowUserToResizeRows = False
        Me.Ndata_dgvex.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Ndata_dgvex.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.Ndata_dgvex.ColumnHeadersHeight = 60
        Me.Ndata_dgvex.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Ndata_dgvex.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ndep, Me.N10co, Me.N20co, Me.N30co, Me.N10va, Me.N20va, Me.N30va, Me.Naddco, Me.Naddva, Me.Nbikou})
        Me.Ndata_dgvex.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Ndata_dgvex.Location = New System.Drawing.Point(6, 6)
        Me.Ndata_dgvex.Name = "Ndata_dgvex"
        Me.Ndata_dgvex.RowHeadersWidth = 22
        Me.Ndata_dgvex.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Ndata_dgvex.RowTemplate.Height = 32
        Me.Ndata_dgvex.Size = New System.Drawing.Size(950, 422)
        Me.Ndata_dgvex.TabIndex = 1
        '
        'Ndep
        '
        Me.Ndep.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.Ndep.DefaultCellStyle = DataGridViewCellStyle2
        Me.Ndep.HeaderText = "測定開始深度(m)"
        Me.Ndep.MaxInputLength = 6
        Me.Ndep.Name = "Ndep"
        Me.Ndep.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ndep.Width = 70
        '
        'N10co
        '
        Me.N10co.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.N10co.DefaultCellStyle = DataGridViewCellStyle3
        Me.N10co.HeaderText = "打撃回数10cm"
        Me.N10co.MaxInputLength = 3
        Me.N10co.Name = "N10co"
        Me.N10co.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.N10co.Width = 60
        '
        'N20co
        '
        Me.N20co.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.N20co.DefaultCellStyle = DataGridViewCellStyle4
        Me.N20co.HeaderText = "打撃回数20cm"
        Me.N20co.MaxInputLength = 3
        Me.N20co.Name = "N20co"
        Me.N20co.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.N20co.Width = 60
        '
        'N30co
        '
        Me.N30co.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.N30co.DefaultCellStyle = DataGridViewCellStyle5
        Me.N30co.HeaderText = "打撃回数30cm"
        Me.N30co.MaxInputLength = 3
        Me.N30co.Name = "N30co"
        Me.N30co.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.N30co.Width = 60
        '
        'N10va
        '
        Me.N10va.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.N10va.DefaultCellStyle = DataGridViewCellStyle6
        Me.N10va.HeaderText = "貫入量10cm"
        Me.N10va.MaxInputLength = 3
        Me.N10va.Name = "N10va"
        Me.N10va.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.N10va.Width = 60
        '
        'N20va
        '
        Me.N20va.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.N20va.DefaultCellStyle = DataGridViewCellStyle7
        Me.N20va.HeaderText = "貫入量20cm"
        Me.N20va.MaxInputLength = 3
        Me.N20va.Name = "N20va"
        Me.N20va.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.N20va.Width = 60
        '
        'N30va
        '
        Me.N30va.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.N30va.DefaultCellStyle = DataGridViewCellStyle8
        Me.N30va.HeaderText = "貫入量30cm"
        Me.N30va.MaxInputLength = 3
        Me.N30va.Name = "N30va"
        Me.N30va.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.N30va.Width = 60
        '
        'Naddco
        '
        Me.Naddco.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Cyan
        Me.Naddco.DefaultCellStyle = DataGridViewCellStyle9
        Me.Naddco.HeaderText = "打撃回数合計"
        Me.Naddco.MaxInputLength = 3
        Me.Naddco.Name = "Naddco"
        Me.Naddco.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Naddco.Width = 60
        '
        'Naddva
        '
        Me.Naddva.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.Cyan
        Me.Naddva.DefaultCellStyle = DataGridViewCellStyle10
        Me.Naddva.HeaderText = "貫入量 合計"
        Me.Naddva.MaxInputLength = 3
        Me.Naddva.Name = "Naddva"
        Me.Naddva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Naddva.Width = 60
        '
        'Nbikou
        '
        Me.Nbikou.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Nbikou.HeaderText = "試験実施日"
        Me.Nbikou.Name = "Nbikou"
        Me.Nbikou.ReadOnly = True
        Me.Nbikou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Ndata2_dgv)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(962, 434)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "標準貫入試験詳細データ"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Ndata2_dgv
        '
        Me.Ndata2_dgv.AllowUserToResizeColumns = False
        Me.Ndata2_dgv.AllowUserToResizeRows = False
        Me.Ndata2_dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Ndata2_dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.Ndata2_dgv.ColumnHeadersHeight = 40
        Me.Ndata2_dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Ndata2_dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.N2dep, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.N2bikou})
        Me.Ndata2_dgv.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Ndata2_dgv.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Ndata2_dgv.Location = New System.Drawing.Point(6, 6)
        Me.Ndata2_dgv.Name = "Ndata2_dgv"
        Me.Ndata2_dgv.RowHeadersWidth = 22
        Me.Ndata2_dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Ndata2_dgv.RowTemplate.Height = 21
        Me.Ndata2_dgv.Size = New System.Drawing.Size(683, 475)
        Me.Ndata2_dgv.TabIndex = 1
        '
        'N2dep
        '
        Me.N2dep.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.N2dep.DefaultCellStyle = DataGridViewCellStyle12
        Me.N2dep.HeaderText = "測定開始深度(m)"
        Me.N2dep.MaxInputLength = 6
        Me.N2dep.Name = "N2dep"
        Me.N2dep.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.N2dep.Width = 120
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn2.HeaderText = "打撃回数"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 3
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 70
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn3.HeaderText = "打撃1回毎の貫入量（mm）"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 115
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.Cyan
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn4.HeaderText = "累積貫入量（mm）"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn4.Width = 115
        '
        'N2bikou
        '
        Me.N2bikou.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.N2bikou.HeaderText = "備考"
        Me.N2bikou.Name = "N2bikou"
        Me.N2bikou.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        'fr_Ndata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 508)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "fr_Ndata"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "標準貫入試験"
        Me.pop_cms.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.Ndata_dgvex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.Ndata2_dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pop_cms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents addrow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents delrow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Ndata2_dgv As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents return_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clear_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents close_menu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ndata_dgvex As DailyReport.DataGridViewEx
    Friend WithEvents N2dep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents N2bikou As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ndep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents N10co As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents N20co As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents N30co As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents N10va As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents N20va As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents N30va As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naddco As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naddva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nbikou As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace

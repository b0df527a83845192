Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDigState
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.sample_tp = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnCalcTotal = New System.Windows.Forms.Button()
        Me.btnCalcToday = New System.Windows.Forms.Button()
        Me.txtDigLengthTotal = New System.Windows.Forms.TextBox()
        Me.txtDigLengthToday = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOtherHourTotal = New System.Windows.Forms.TextBox()
        Me.txtOtherHourToday = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDigHourTotal = New System.Windows.Forms.TextBox()
        Me.txtDigHourToday = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DgvDiggingTable = New DailyReport.DataGridViewEx()
        Me.depSt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.depEd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.timeSt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.timeEd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.timeTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.len = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lenTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coreLen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coreMax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.diameter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bitType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pressure = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rpm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.waterPressure = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.waterAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.leak = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.springWater = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopUpMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuInsertRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuDeleteRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1.SuspendLayout()
        Me.sample_tp.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DgvDiggingTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.PopUpMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.sample_tp)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.TabControl1.ItemSize = New System.Drawing.Size(76, 25)
        Me.TabControl1.Location = New System.Drawing.Point(12, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1152, 472)
        Me.TabControl1.TabIndex = 3
        '
        'sample_tp
        '
        Me.sample_tp.Controls.Add(Me.GroupBox1)
        Me.sample_tp.Controls.Add(Me.DgvDiggingTable)
        Me.sample_tp.Location = New System.Drawing.Point(4, 29)
        Me.sample_tp.Name = "sample_tp"
        Me.sample_tp.Padding = New System.Windows.Forms.Padding(3)
        Me.sample_tp.Size = New System.Drawing.Size(1144, 439)
        Me.sample_tp.TabIndex = 0
        Me.sample_tp.Text = "掘進状況"
        Me.sample_tp.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnCalcTotal)
        Me.GroupBox1.Controls.Add(Me.btnCalcToday)
        Me.GroupBox1.Controls.Add(Me.txtDigLengthTotal)
        Me.GroupBox1.Controls.Add(Me.txtDigLengthToday)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtOtherHourTotal)
        Me.GroupBox1.Controls.Add(Me.txtOtherHourToday)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDigHourTotal)
        Me.GroupBox1.Controls.Add(Me.txtDigHourToday)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 287)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(616, 137)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'btnCalcTotal
        '
        Me.btnCalcTotal.Location = New System.Drawing.Point(474, 93)
        Me.btnCalcTotal.Name = "btnCalcTotal"
        Me.btnCalcTotal.Size = New System.Drawing.Size(100, 25)
        Me.btnCalcTotal.TabIndex = 12
        Me.btnCalcTotal.Text = "累計計算"
        Me.btnCalcTotal.UseVisualStyleBackColor = True
        '
        'btnCalcToday
        '
        Me.btnCalcToday.Location = New System.Drawing.Point(474, 51)
        Me.btnCalcToday.Name = "btnCalcToday"
        Me.btnCalcToday.Size = New System.Drawing.Size(100, 25)
        Me.btnCalcToday.TabIndex = 11
        Me.btnCalcToday.Text = "本日計算"
        Me.btnCalcToday.UseVisualStyleBackColor = True
        '
        'txtDigLengthTotal
        '
        Me.txtDigLengthTotal.Location = New System.Drawing.Point(343, 93)
        Me.txtDigLengthTotal.Name = "txtDigLengthTotal"
        Me.txtDigLengthTotal.Size = New System.Drawing.Size(100, 23)
        Me.txtDigLengthTotal.TabIndex = 10
        '
        'txtDigLengthToday
        '
        Me.txtDigLengthToday.Location = New System.Drawing.Point(343, 51)
        Me.txtDigLengthToday.Name = "txtDigLengthToday"
        Me.txtDigLengthToday.Size = New System.Drawing.Size(100, 23)
        Me.txtDigLengthToday.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(353, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "掘進長(m)"
        '
        'txtOtherHourTotal
        '
        Me.txtOtherHourTotal.Location = New System.Drawing.Point(210, 93)
        Me.txtOtherHourTotal.Name = "txtOtherHourTotal"
        Me.txtOtherHourTotal.Size = New System.Drawing.Size(100, 23)
        Me.txtOtherHourTotal.TabIndex = 7
        '
        'txtOtherHourToday
        '
        Me.txtOtherHourToday.Location = New System.Drawing.Point(210, 51)
        Me.txtOtherHourToday.Name = "txtOtherHourToday"
        Me.txtOtherHourToday.Size = New System.Drawing.Size(100, 23)
        Me.txtOtherHourToday.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(209, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "雑作業時間(h)"
        '
        'txtDigHourTotal
        '
        Me.txtDigHourTotal.Location = New System.Drawing.Point(74, 93)
        Me.txtDigHourTotal.Name = "txtDigHourTotal"
        Me.txtDigHourTotal.Size = New System.Drawing.Size(100, 23)
        Me.txtDigHourTotal.TabIndex = 4
        '
        'txtDigHourToday
        '
        Me.txtDigHourToday.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDigHourToday.Location = New System.Drawing.Point(74, 51)
        Me.txtDigHourToday.Name = "txtDigHourToday"
        Me.txtDigHourToday.Size = New System.Drawing.Size(100, 23)
        Me.txtDigHourToday.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(80, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "掘進時間(h)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "累計"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "本日"
        '
        'DgvDiggingTable
        '
        Me.DgvDiggingTable.AllowUserToResizeRows = False
        Me.DgvDiggingTable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DgvDiggingTable.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvDiggingTable.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DgvDiggingTable.ColumnHeadersHeight = 50
        Me.DgvDiggingTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.depSt, Me.depEd, Me.timeSt, Me.timeEd, Me.timeTotal, Me.len, Me.lenTotal, Me.coreLen, Me.coreMax, Me.rate, Me.diameter, Me.bitType, Me.pressure, Me.rpm, Me.waterPressure, Me.waterAmount, Me.leak, Me.springWater})
        Me.DgvDiggingTable.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DgvDiggingTable.Location = New System.Drawing.Point(6, 6)
        Me.DgvDiggingTable.Name = "DgvDiggingTable"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DgvDiggingTable.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DgvDiggingTable.RowHeadersWidth = 50
        Me.DgvDiggingTable.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DgvDiggingTable.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DgvDiggingTable.RowTemplate.Height = 21
        Me.DgvDiggingTable.Size = New System.Drawing.Size(1132, 263)
        Me.DgvDiggingTable.TabIndex = 2
        '
        'depSt
        '
        Me.depSt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.depSt.DefaultCellStyle = DataGridViewCellStyle4
        Me.depSt.HeaderText = "上端深度(m)"
        Me.depSt.MaxInputLength = 6
        Me.depSt.Name = "depSt"
        Me.depSt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.depSt.Width = 80
        '
        'depEd
        '
        Me.depEd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.depEd.DefaultCellStyle = DataGridViewCellStyle5
        Me.depEd.HeaderText = "下端深度(m)"
        Me.depEd.MaxInputLength = 6
        Me.depEd.Name = "depEd"
        Me.depEd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.depEd.Width = 80
        '
        'timeSt
        '
        Me.timeSt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.timeSt.DefaultCellStyle = DataGridViewCellStyle6
        Me.timeSt.HeaderText = "掘進時間(自)"
        Me.timeSt.MaxInputLength = 10
        Me.timeSt.Name = "timeSt"
        Me.timeSt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.timeSt.Width = 140
        '
        'timeEd
        '
        Me.timeEd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.timeEd.HeaderText = "掘進時間(至)"
        Me.timeEd.Name = "timeEd"
        Me.timeEd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.timeEd.Width = 140
        '
        'timeTotal
        '
        Me.timeTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.timeTotal.HeaderText = "掘進時間 時間(分)"
        Me.timeTotal.Name = "timeTotal"
        Me.timeTotal.ReadOnly = True
        Me.timeTotal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.timeTotal.Width = 80
        '
        'len
        '
        Me.len.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.len.HeaderText = "進行長(m)"
        Me.len.Name = "len"
        Me.len.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.len.Width = 80
        '
        'lenTotal
        '
        Me.lenTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.lenTotal.HeaderText = "進行長累計(m)"
        Me.lenTotal.Name = "lenTotal"
        Me.lenTotal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.lenTotal.Width = 80
        '
        'coreLen
        '
        Me.coreLen.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.coreLen.HeaderText = "コア長採取(m)"
        Me.coreLen.Name = "coreLen"
        Me.coreLen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.coreLen.Width = 80
        '
        'coreMax
        '
        Me.coreMax.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.coreMax.HeaderText = "コア長最大(m)"
        Me.coreMax.Name = "coreMax"
        Me.coreMax.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.coreMax.Width = 80
        '
        'rate
        '
        Me.rate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.rate.HeaderText = "採取率(%)"
        Me.rate.Name = "rate"
        Me.rate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.rate.Width = 80
        '
        'diameter
        '
        Me.diameter.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.diameter.HeaderText = "孔径(mm)"
        Me.diameter.Name = "diameter"
        Me.diameter.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.diameter.Width = 80
        '
        'bitType
        '
        Me.bitType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.bitType.HeaderText = "CT/ビット種別"
        Me.bitType.Name = "bitType"
        Me.bitType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.bitType.Width = 80
        '
        'pressure
        '
        Me.pressure.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.pressure.HeaderText = "給圧(kN)"
        Me.pressure.Name = "pressure"
        Me.pressure.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pressure.Width = 80
        '
        'rpm
        '
        Me.rpm.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.rpm.HeaderText = "回転数(rpm)"
        Me.rpm.Name = "rpm"
        Me.rpm.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.rpm.Width = 80
        '
        'waterPressure
        '
        Me.waterPressure.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.waterPressure.HeaderText = "送水圧"
        Me.waterPressure.Name = "waterPressure"
        Me.waterPressure.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.waterPressure.Width = 80
        '
        'waterAmount
        '
        Me.waterAmount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.waterAmount.HeaderText = "送水量"
        Me.waterAmount.Name = "waterAmount"
        Me.waterAmount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.waterAmount.Width = 80
        '
        'leak
        '
        Me.leak.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.leak.HeaderText = "漏水量"
        Me.leak.Name = "leak"
        Me.leak.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.leak.Width = 80
        '
        'springWater
        '
        Me.springWater.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.springWater.HeaderText = "湧水量"
        Me.springWater.Name = "springWater"
        Me.springWater.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.springWater.Width = 80
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1176, 24)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuReset, Me.MenuClear, Me.ToolStripSeparator1, Me.MenuClose})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル(&F)"
        '
        'MenuReset
        '
        Me.MenuReset.Name = "MenuReset"
        Me.MenuReset.Size = New System.Drawing.Size(168, 22)
        Me.MenuReset.Text = "初期状態に戻す(&R)"
        '
        'MenuClear
        '
        Me.MenuClear.Name = "MenuClear"
        Me.MenuClear.Size = New System.Drawing.Size(168, 22)
        Me.MenuClear.Text = "全項目クリア(&C)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(165, 6)
        '
        'MenuClose
        '
        Me.MenuClose.Name = "MenuClose"
        Me.MenuClose.Size = New System.Drawing.Size(168, 22)
        Me.MenuClose.Text = "閉じる(&X)"
        '
        'PopUpMenu
        '
        Me.PopUpMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuInsertRow, Me.MenuDeleteRow})
        Me.PopUpMenu.Name = "ContextMenuStrip1"
        Me.PopUpMenu.Size = New System.Drawing.Size(111, 48)
        '
        'MenuInsertRow
        '
        Me.MenuInsertRow.Name = "MenuInsertRow"
        Me.MenuInsertRow.Size = New System.Drawing.Size(110, 22)
        Me.MenuInsertRow.Text = "行挿入"
        '
        'MenuDeleteRow
        '
        Me.MenuDeleteRow.Name = "MenuDeleteRow"
        Me.MenuDeleteRow.Size = New System.Drawing.Size(110, 22)
        Me.MenuDeleteRow.Text = "行削除"
        '
        'FrmDigState
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1176, 508)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmDigState"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "掘進状況"
        Me.TabControl1.ResumeLayout(False)
        Me.sample_tp.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DgvDiggingTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PopUpMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DgvDiggingTable As DailyReport.DataGridViewEx
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents sample_tp As System.Windows.Forms.TabPage
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuReset As ToolStripMenuItem
    Friend WithEvents MenuClear As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents MenuClose As ToolStripMenuItem
    Friend WithEvents PopUpMenu As ContextMenuStrip
    Friend WithEvents MenuInsertRow As ToolStripMenuItem
    Friend WithEvents MenuDeleteRow As ToolStripMenuItem
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtDigLengthTotal As TextBox
    Friend WithEvents txtDigLengthToday As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtOtherHourTotal As TextBox
    Friend WithEvents txtOtherHourToday As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtDigHourTotal As TextBox
    Friend WithEvents txtDigHourToday As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btnCalcToday As Button
    Friend WithEvents btnCalcTotal As Button
    Friend WithEvents depSt As DataGridViewTextBoxColumn
    Friend WithEvents depEd As DataGridViewTextBoxColumn
    Friend WithEvents timeSt As DataGridViewTextBoxColumn
    Friend WithEvents timeEd As DataGridViewTextBoxColumn
    Friend WithEvents timeTotal As DataGridViewTextBoxColumn
    Friend WithEvents len As DataGridViewTextBoxColumn
    Friend WithEvents lenTotal As DataGridViewTextBoxColumn
    Friend WithEvents coreLen As DataGridViewTextBoxColumn
    Friend WithEvents coreMax As DataGridViewTextBoxColumn
    Friend WithEvents rate As DataGridViewTextBoxColumn
    Friend WithEvents diameter As DataGridViewTextBoxColumn
    Friend WithEvents bitType As DataGridViewTextBoxColumn
    Friend WithEvents pressure As DataGridViewTextBoxColumn
    Friend WithEvents rpm As DataGridViewTextBoxColumn
    Friend WithEvents waterPressure As DataGridViewTextBoxColumn
    Friend WithEvents waterAmount As DataGridViewTextBoxColumn
    Friend WithEvents leak As DataGridViewTextBoxColumn
    Friend WithEvents springWater As DataGridViewTextBoxColumn
End Class
End Namespace

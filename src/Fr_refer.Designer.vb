Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_refer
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

    'Windows フォーム デザイナーとの連携に必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DgvRefer = New System.Windows.Forms.DataGridView()
        Me.Columnname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnInput = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.LblDataName = New System.Windows.Forms.Label()
        CType(Me.DgvRefer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DgvRefer
        '
        Me.DgvRefer.AllowUserToResizeColumns = False
        Me.DgvRefer.AllowUserToResizeRows = False
        Me.DgvRefer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DgvRefer.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DgvRefer.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DgvRefer.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvRefer.ColumnHeadersVisible = False
        Me.DgvRefer.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Columnname})
        Me.DgvRefer.Location = New System.Drawing.Point(12, 24)
        Me.DgvRefer.MultiSelect = False
        Me.DgvRefer.Name = "DgvRefer"
        Me.DgvRefer.RowHeadersVisible = False
        Me.DgvRefer.RowTemplate.Height = 21
        Me.DgvRefer.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvRefer.Size = New System.Drawing.Size(468, 227)
        Me.DgvRefer.TabIndex = 0
        '
        'Columnname
        '
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.MenuHighlight
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Columnname.DefaultCellStyle = DataGridViewCellStyle14
        Me.Columnname.HeaderText = "Column1"
        Me.Columnname.Name = "Columnname"
        Me.Columnname.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BtnDelete
        '
        Me.BtnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BtnDelete.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.BtnDelete.Location = New System.Drawing.Point(12, 261)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(80, 28)
        Me.BtnDelete.TabIndex = 2
        Me.BtnDelete.Text = "削除"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'BtnInput
        '
        Me.BtnInput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnInput.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.BtnInput.Location = New System.Drawing.Point(309, 261)
        Me.BtnInput.Name = "BtnInput"
        Me.BtnInput.Size = New System.Drawing.Size(80, 28)
        Me.BtnInput.TabIndex = 3
        Me.BtnInput.Text = "入力"
        Me.BtnInput.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnClose.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.BtnClose.Location = New System.Drawing.Point(400, 261)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(80, 28)
        Me.BtnClose.TabIndex = 4
        Me.BtnClose.Text = "閉じる"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'LblDataName
        '
        Me.LblDataName.AutoSize = True
        Me.LblDataName.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.LblDataName.Location = New System.Drawing.Point(12, 7)
        Me.LblDataName.Name = "LblDataName"
        Me.LblDataName.Size = New System.Drawing.Size(38, 14)
        Me.LblDataName.TabIndex = 5
        Me.LblDataName.Text = "name"
        Me.LblDataName.Visible = False
        '
        'Fr_refer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 294)
        Me.Controls.Add(Me.LblDataName)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnInput)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.DgvRefer)
        Me.Name = "Fr_refer"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "参照"
        Me.TopMost = True
        CType(Me.DgvRefer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DgvRefer As System.Windows.Forms.DataGridView
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnInput As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents LblDataName As System.Windows.Forms.Label
    Friend WithEvents Columnname As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace

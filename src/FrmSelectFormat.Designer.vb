Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelectFormat
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbxFormat = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnMakeExcel = New System.Windows.Forms.Button()
        Me.BtnReturn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbxFormat
        '
        Me.lbxFormat.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.lbxFormat.FormattingEnabled = True
        Me.lbxFormat.ItemHeight = 19
        Me.lbxFormat.Location = New System.Drawing.Point(52, 48)
        Me.lbxFormat.Name = "lbxFormat"
        Me.lbxFormat.Size = New System.Drawing.Size(487, 232)
        Me.lbxFormat.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label1.Location = New System.Drawing.Point(48, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(384, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "作成する日報の書式を以下から選択してください。"
        '
        'BtnMakeExcel
        '
        Me.BtnMakeExcel.BackColor = System.Drawing.SystemColors.Control
        Me.BtnMakeExcel.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.BtnMakeExcel.Location = New System.Drawing.Point(100, 295)
        Me.BtnMakeExcel.Name = "BtnMakeExcel"
        Me.BtnMakeExcel.Size = New System.Drawing.Size(160, 48)
        Me.BtnMakeExcel.TabIndex = 7
        Me.BtnMakeExcel.Text = "エクセル日報作成"
        Me.BtnMakeExcel.UseVisualStyleBackColor = False
        '
        'BtnReturn
        '
        Me.BtnReturn.BackColor = System.Drawing.SystemColors.Control
        Me.BtnReturn.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnReturn.Location = New System.Drawing.Point(330, 295)
        Me.BtnReturn.Name = "BtnReturn"
        Me.BtnReturn.Size = New System.Drawing.Size(160, 48)
        Me.BtnReturn.TabIndex = 8
        Me.BtnReturn.Text = "戻る"
        Me.BtnReturn.UseVisualStyleBackColor = False
        '
        'FrmSelectFormat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(590, 354)
        Me.Controls.Add(Me.BtnReturn)
        Me.Controls.Add(Me.BtnMakeExcel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbxFormat)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "FrmSelectFormat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "書式を選択"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbxFormat As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnMakeExcel As System.Windows.Forms.Button
    Friend WithEvents BtnReturn As System.Windows.Forms.Button
End Class
End Namespace

Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BtnCreate = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnOpenExcel = New System.Windows.Forms.Button()
        Me.BtnMail = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'BtnCreate
        '
        Me.BtnCreate.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnCreate.Location = New System.Drawing.Point(60, 30)
        Me.BtnCreate.Name = "BtnCreate"
        Me.BtnCreate.Size = New System.Drawing.Size(240, 55)
        Me.BtnCreate.TabIndex = 0
        Me.BtnCreate.Text = "日報作成"
        Me.BtnCreate.UseVisualStyleBackColor = True
        '
        'BtnEdit
        '
        Me.BtnEdit.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnEdit.Location = New System.Drawing.Point(60, 100)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Size = New System.Drawing.Size(240, 55)
        Me.BtnEdit.TabIndex = 1
        Me.BtnEdit.Text = "日報編集"
        Me.BtnEdit.UseVisualStyleBackColor = True
        '
        'BtnOpenExcel
        '
        Me.BtnOpenExcel.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnOpenExcel.Location = New System.Drawing.Point(60, 170)
        Me.BtnOpenExcel.Name = "BtnOpenExcel"
        Me.BtnOpenExcel.Size = New System.Drawing.Size(240, 55)
        Me.BtnOpenExcel.TabIndex = 2
        Me.BtnOpenExcel.Text = "エクセル日報表示"
        Me.BtnOpenExcel.UseVisualStyleBackColor = True
        '
        'BtnMail
        '
        Me.BtnMail.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnMail.Location = New System.Drawing.Point(60, 240)
        Me.BtnMail.Name = "BtnMail"
        Me.BtnMail.Size = New System.Drawing.Size(240, 55)
        Me.BtnMail.TabIndex = 3
        Me.BtnMail.Text = "メール送信"
        Me.BtnMail.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnClose.Location = New System.Drawing.Point(60, 330)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(240, 55)
        Me.BtnClose.TabIndex = 4
        Me.BtnClose.Text = "終了"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 420)
        Me.Controls.Add(Me.BtnCreate)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.BtnOpenExcel)
        Me.Controls.Add(Me.BtnMail)
        Me.Controls.Add(Me.BtnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ボーリング日報"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnCreate As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnOpenExcel As System.Windows.Forms.Button
    Friend WithEvents BtnMail As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
End Class
End Namespace

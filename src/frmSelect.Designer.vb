Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelect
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnReport = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lbxDirBoring = New System.Windows.Forms.ListBox()
        Me.lbxDate = New System.Windows.Forms.ListBox()
        Me.btnEditBoring = New System.Windows.Forms.Button()
        Me.btnAddBoring = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtTestName = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label1.Location = New System.Drawing.Point(17, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "調査名"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label2.Location = New System.Drawing.Point(17, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 19)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ボーリング一覧"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label3.Location = New System.Drawing.Point(17, 246)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 19)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "掘削日"
        '
        'btnReport
        '
        Me.btnReport.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.btnReport.Location = New System.Drawing.Point(503, 276)
        Me.btnReport.Name = "btnReport"
        Me.btnReport.Size = New System.Drawing.Size(126, 45)
        Me.btnReport.TabIndex = 3
        Me.btnReport.Text = "日報編集"
        Me.btnReport.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.btnClose.Location = New System.Drawing.Point(503, 352)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(126, 45)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "戻る"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lbxDirBoring
        '
        Me.lbxDirBoring.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.lbxDirBoring.FormattingEnabled = True
        Me.lbxDirBoring.ItemHeight = 19
        Me.lbxDirBoring.Location = New System.Drawing.Point(21, 89)
        Me.lbxDirBoring.Name = "lbxDirBoring"
        Me.lbxDirBoring.Size = New System.Drawing.Size(465, 137)
        Me.lbxDirBoring.TabIndex = 1
        '
        'lbxDate
        '
        Me.lbxDate.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.lbxDate.FormattingEnabled = True
        Me.lbxDate.ItemHeight = 19
        Me.lbxDate.Location = New System.Drawing.Point(21, 268)
        Me.lbxDate.Name = "lbxDate"
        Me.lbxDate.Size = New System.Drawing.Size(465, 137)
        Me.lbxDate.TabIndex = 2
        '
        'btnEditBoring
        '
        Me.btnEditBoring.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.btnEditBoring.Location = New System.Drawing.Point(503, 173)
        Me.btnEditBoring.Name = "btnEditBoring"
        Me.btnEditBoring.Size = New System.Drawing.Size(126, 45)
        Me.btnEditBoring.TabIndex = 7
        Me.btnEditBoring.Text = "ボーリング名変更"
        Me.btnEditBoring.UseVisualStyleBackColor = True
        '
        'btnAddBoring
        '
        Me.btnAddBoring.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.btnAddBoring.Location = New System.Drawing.Point(503, 97)
        Me.btnAddBoring.Name = "btnAddBoring"
        Me.btnAddBoring.Size = New System.Drawing.Size(126, 45)
        Me.btnAddBoring.TabIndex = 6
        Me.btnAddBoring.Text = "ボーリング名追加"
        Me.btnAddBoring.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Button1.Location = New System.Drawing.Point(503, 14)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(126, 35)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "調査名選択"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtTestName
        '
        Me.txtTestName.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.txtTestName.Location = New System.Drawing.Point(89, 17)
        Me.txtTestName.Name = "txtTestName"
        Me.txtTestName.ReadOnly = True
        Me.txtTestName.Size = New System.Drawing.Size(397, 29)
        Me.txtTestName.TabIndex = 16
        Me.txtTestName.TabStop = False
        '
        'frmSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(647, 418)
        Me.Controls.Add(Me.txtTestName)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnEditBoring)
        Me.Controls.Add(Me.btnAddBoring)
        Me.Controls.Add(Me.lbxDate)
        Me.Controls.Add(Me.lbxDirBoring)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnReport)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnReport As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lbxDirBoring As System.Windows.Forms.ListBox
    Friend WithEvents lbxDate As System.Windows.Forms.ListBox
    Friend WithEvents btnEditBoring As System.Windows.Forms.Button
    Friend WithEvents btnAddBoring As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtTestName As System.Windows.Forms.TextBox

End Class
End Namespace

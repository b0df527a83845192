Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fr_testname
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
        Me.TestName_CLB = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Ok_B = New System.Windows.Forms.Button()
        Me.Cancel_B = New System.Windows.Forms.Button()
        Me.Del_B = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AddText_TB = New System.Windows.Forms.TextBox()
        Me.Add_B = New System.Windows.Forms.Button()
        Me.AllSelect_Btn = New System.Windows.Forms.Button()
        Me.AllNotSelect_Btn = New System.Windows.Forms.Button()
        Me.Reset_Btn = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TestName_CLB
        '
        Me.TestName_CLB.CheckOnClick = True
        Me.TestName_CLB.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.TestName_CLB.FormattingEnabled = True
        Me.TestName_CLB.Location = New System.Drawing.Point(12, 87)
        Me.TestName_CLB.Name = "TestName_CLB"
        Me.TestName_CLB.Size = New System.Drawing.Size(240, 312)
        Me.TestName_CLB.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Label1.Location = New System.Drawing.Point(10, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "試験名リスト"
        '
        'Ok_B
        '
        Me.Ok_B.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Ok_B.Location = New System.Drawing.Point(264, 332)
        Me.Ok_B.Name = "Ok_B"
        Me.Ok_B.Size = New System.Drawing.Size(87, 30)
        Me.Ok_B.TabIndex = 5
        Me.Ok_B.Text = "決定"
        Me.Ok_B.UseVisualStyleBackColor = True
        '
        'Cancel_B
        '
        Me.Cancel_B.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Cancel_B.Location = New System.Drawing.Point(264, 369)
        Me.Cancel_B.Name = "Cancel_B"
        Me.Cancel_B.Size = New System.Drawing.Size(87, 30)
        Me.Cancel_B.TabIndex = 6
        Me.Cancel_B.Text = "キャンセル"
        Me.Cancel_B.UseVisualStyleBackColor = True
        '
        'Del_B
        '
        Me.Del_B.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Del_B.Location = New System.Drawing.Point(264, 161)
        Me.Del_B.Name = "Del_B"
        Me.Del_B.Size = New System.Drawing.Size(87, 30)
        Me.Del_B.TabIndex = 7
        Me.Del_B.Text = "削除"
        Me.Del_B.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AddText_TB)
        Me.GroupBox1.Controls.Add(Me.Add_B)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(283, 51)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "試験名登録"
        '
        'AddText_TB
        '
        Me.AddText_TB.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.AddText_TB.Location = New System.Drawing.Point(15, 19)
        Me.AddText_TB.Name = "AddText_TB"
        Me.AddText_TB.Size = New System.Drawing.Size(190, 22)
        Me.AddText_TB.TabIndex = 11
        '
        'Add_B
        '
        Me.Add_B.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Add_B.Location = New System.Drawing.Point(211, 17)
        Me.Add_B.Name = "Add_B"
        Me.Add_B.Size = New System.Drawing.Size(60, 26)
        Me.Add_B.TabIndex = 10
        Me.Add_B.Text = "登録"
        Me.Add_B.UseVisualStyleBackColor = True
        '
        'AllSelect_Btn
        '
        Me.AllSelect_Btn.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.AllSelect_Btn.Location = New System.Drawing.Point(264, 87)
        Me.AllSelect_Btn.Name = "AllSelect_Btn"
        Me.AllSelect_Btn.Size = New System.Drawing.Size(87, 30)
        Me.AllSelect_Btn.TabIndex = 11
        Me.AllSelect_Btn.Text = "全選択"
        Me.AllSelect_Btn.UseVisualStyleBackColor = True
        '
        'AllNotSelect_Btn
        '
        Me.AllNotSelect_Btn.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.AllNotSelect_Btn.Location = New System.Drawing.Point(264, 124)
        Me.AllNotSelect_Btn.Name = "AllNotSelect_Btn"
        Me.AllNotSelect_Btn.Size = New System.Drawing.Size(87, 30)
        Me.AllNotSelect_Btn.TabIndex = 12
        Me.AllNotSelect_Btn.Text = "全非選択"
        Me.AllNotSelect_Btn.UseVisualStyleBackColor = True
        '
        'Reset_Btn
        '
        Me.Reset_Btn.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.Reset_Btn.Location = New System.Drawing.Point(264, 198)
        Me.Reset_Btn.Name = "Reset_Btn"
        Me.Reset_Btn.Size = New System.Drawing.Size(87, 30)
        Me.Reset_Btn.TabIndex = 13
        Me.Reset_Btn.Text = "リストのリセット"
        Me.Reset_Btn.UseVisualStyleBackColor = True
        '
        'fr_testname
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(361, 410)
        Me.ControlBox = False
        Me.Controls.Add(Me.Reset_Btn)
        Me.Controls.Add(Me.AllNotSelect_Btn)
        Me.Controls.Add(Me.AllSelect_Btn)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Del_B)
        Me.Controls.Add(Me.Cancel_B)
        Me.Controls.Add(Me.Ok_B)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TestName_CLB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "fr_testname"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "試験名の選択"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TestName_CLB As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Ok_B As System.Windows.Forms.Button
    Friend WithEvents Cancel_B As System.Windows.Forms.Button
    Friend WithEvents Del_B As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents AddText_TB As System.Windows.Forms.TextBox
    Friend WithEvents Add_B As System.Windows.Forms.Button
    Friend WithEvents AllSelect_Btn As System.Windows.Forms.Button
    Friend WithEvents AllNotSelect_Btn As System.Windows.Forms.Button
    Friend WithEvents Reset_Btn As System.Windows.Forms.Button
End Class
End Namespace

Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOpenExcel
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
        Me.cbxBoringName = New System.Windows.Forms.ComboBox()
        Me.cbxTestName = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lbxFileName = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'cbxBoringName
        '
        Me.cbxBoringName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxBoringName.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.cbxBoringName.FormattingEnabled = True
        Me.cbxBoringName.Location = New System.Drawing.Point(121, 54)
        Me.cbxBoringName.Name = "cbxBoringName"
        Me.cbxBoringName.Size = New System.Drawing.Size(411, 27)
        Me.cbxBoringName.TabIndex = 2
        '
        'cbxTestName
        '
        Me.cbxTestName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTestName.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.cbxTestName.FormattingEnabled = True
        Me.cbxTestName.Location = New System.Drawing.Point(121, 17)
        Me.cbxTestName.Name = "cbxTestName"
        Me.cbxTestName.Size = New System.Drawing.Size(411, 27)
        Me.cbxTestName.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label6.Location = New System.Drawing.Point(16, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 19)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "ボーリング名"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label5.Location = New System.Drawing.Point(16, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 19)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "調査名"
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Button4.Location = New System.Drawing.Point(328, 326)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(110, 42)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "戻る"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Label4.Location = New System.Drawing.Point(17, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(292, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "表示するファイルを以下から選択してください。"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Button2.Location = New System.Drawing.Point(114, 326)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(110, 42)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "表示"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lbxFileName
        '
        Me.lbxFileName.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.lbxFileName.FormattingEnabled = True
        Me.lbxFileName.ItemHeight = 19
        Me.lbxFileName.Location = New System.Drawing.Point(20, 120)
        Me.lbxFileName.Name = "lbxFileName"
        Me.lbxFileName.Size = New System.Drawing.Size(512, 194)
        Me.lbxFileName.TabIndex = 3
        '
        'frmOpenReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 376)
        Me.Controls.Add(Me.lbxFileName)
        Me.Controls.Add(Me.cbxBoringName)
        Me.Controls.Add(Me.cbxTestName)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button2)
        Me.Name = "frmOpenReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "表示"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxBoringName As System.Windows.Forms.ComboBox
    Friend WithEvents cbxTestName As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lbxFileName As System.Windows.Forms.ListBox
End Class
End Namespace

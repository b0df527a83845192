Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMail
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtOffice = New System.Windows.Forms.RadioButton()
        Me.rbtClient = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnSetAddress = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbxTestName = New System.Windows.Forms.ComboBox()
        Me.cbxBoringName = New System.Windows.Forms.ComboBox()
        Me.clbxFileName = New System.Windows.Forms.CheckedListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkManual = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Button1.Location = New System.Drawing.Point(97, 470)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 44)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "メーラー起動"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtOffice)
        Me.GroupBox1.Controls.Add(Me.rbtClient)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 86)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(338, 70)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "送信先を選択"
        '
        'rbtOffice
        '
        Me.rbtOffice.AutoSize = True
        Me.rbtOffice.Location = New System.Drawing.Point(213, 33)
        Me.rbtOffice.Name = "rbtOffice"
        Me.rbtOffice.Size = New System.Drawing.Size(98, 23)
        Me.rbtOffice.TabIndex = 1
        Me.rbtOffice.TabStop = True
        Me.rbtOffice.Text = "自社のみ"
        Me.rbtOffice.UseVisualStyleBackColor = True
        '
        'rbtClient
        '
        Me.rbtClient.AutoSize = True
        Me.rbtClient.Location = New System.Drawing.Point(26, 33)
        Me.rbtClient.Name = "rbtClient"
        Me.rbtClient.Size = New System.Drawing.Size(149, 23)
        Me.rbtClient.TabIndex = 0
        Me.rbtClient.TabStop = True
        Me.rbtClient.Text = "顧客および自社"
        Me.rbtClient.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Button3.Location = New System.Drawing.Point(316, 470)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(140, 44)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "戻る"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btnSetAddress
        '
        Me.btnSetAddress.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.btnSetAddress.Location = New System.Drawing.Point(383, 114)
        Me.btnSetAddress.Name = "btnSetAddress"
        Me.btnSetAddress.Size = New System.Drawing.Size(145, 42)
        Me.btnSetAddress.TabIndex = 4
        Me.btnSetAddress.Text = "メールアドレス設定"
        Me.btnSetAddress.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label1.Location = New System.Drawing.Point(17, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 19)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "調査名"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label3.Location = New System.Drawing.Point(17, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 19)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "ボーリング名"
        '
        'cbxTestName
        '
        Me.cbxTestName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTestName.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.cbxTestName.FormattingEnabled = True
        Me.cbxTestName.Location = New System.Drawing.Point(121, 12)
        Me.cbxTestName.Name = "cbxTestName"
        Me.cbxTestName.Size = New System.Drawing.Size(411, 27)
        Me.cbxTestName.TabIndex = 8
        '
        'cbxBoringName
        '
        Me.cbxBoringName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxBoringName.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.cbxBoringName.FormattingEnabled = True
        Me.cbxBoringName.Location = New System.Drawing.Point(121, 47)
        Me.cbxBoringName.Name = "cbxBoringName"
        Me.cbxBoringName.Size = New System.Drawing.Size(411, 27)
        Me.cbxBoringName.TabIndex = 2
        '
        'clbxFileName
        '
        Me.clbxFileName.CheckOnClick = True
        Me.clbxFileName.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.clbxFileName.FormattingEnabled = True
        Me.clbxFileName.Location = New System.Drawing.Point(24, 50)
        Me.clbxFileName.Name = "clbxFileName"
        Me.clbxFileName.Size = New System.Drawing.Size(463, 130)
        Me.clbxFileName.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Label4.Location = New System.Drawing.Point(21, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(278, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "送信するファイルにチェックを入れてください。"
        '
        'chkManual
        '
        Me.chkManual.AutoSize = True
        Me.chkManual.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.chkManual.Location = New System.Drawing.Point(36, 195)
        Me.chkManual.Name = "chkManual"
        Me.chkManual.Size = New System.Drawing.Size(219, 20)
        Me.chkManual.TabIndex = 15
        Me.chkManual.Text = "手動で添付ファイルを追加する"
        Me.chkManual.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.Label2.Location = New System.Drawing.Point(47, 221)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(433, 14)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "※ メーラーによっては本システムから添付ファイルを設定できないことがあります。"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.Label5.Location = New System.Drawing.Point(64, 236)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(288, 14)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "その場合は本項目にチェックを入れ、メーラー起動後"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.clbxFileName)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.chkManual)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.GroupBox2.Location = New System.Drawing.Point(21, 167)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(511, 294)
        Me.GroupBox2.TabIndex = 18
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "添付ファイル"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.LinkLabel1.Location = New System.Drawing.Point(347, 236)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(102, 14)
        Me.LinkLabel1.TabIndex = 18
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "日報保存フォルダ"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.Label6.Location = New System.Drawing.Point(444, 236)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 14)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "から手動"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.Label7.Location = New System.Drawing.Point(64, 252)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(164, 14)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "でファイルを添付してください。"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.Label8.Location = New System.Drawing.Point(47, 272)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(364, 14)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "※ Windows 10をご利用の際も本項目にチェックを入れてください。"
        '
        'frmMail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 525)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cbxBoringName)
        Me.Controls.Add(Me.cbxTestName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSetAddress)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "frmMail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "メール送信"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtOffice As System.Windows.Forms.RadioButton
    Friend WithEvents rbtClient As System.Windows.Forms.RadioButton
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnSetAddress As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxTestName As System.Windows.Forms.ComboBox
    Friend WithEvents cbxBoringName As System.Windows.Forms.ComboBox
    Friend WithEvents clbxFileName As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkManual As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
End Namespace

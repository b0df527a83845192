Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEdit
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
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnCreateExcel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtTestName = New System.Windows.Forms.TextBox()
        Me.BtnNdata = New System.Windows.Forms.Button()
        Me.BtnSample = New System.Windows.Forms.Button()
        Me.BtnTest = New System.Windows.Forms.Button()
        Me.BtnDoshitu = New System.Windows.Forms.Button()
        Me.BtnEditHeader = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnDigState = New System.Windows.Forms.Button()
        Me.BtnWorkProcessOpinion = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtBoringName = New System.Windows.Forms.TextBox()
        Me.TxtDate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnSave
        '
        Me.BtnSave.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSave.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnSave.Location = New System.Drawing.Point(306, 506)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(160, 55)
        Me.BtnSave.TabIndex = 7
        Me.BtnSave.Text = "保存"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnCreateExcel
        '
        Me.BtnCreateExcel.BackColor = System.Drawing.SystemColors.Control
        Me.BtnCreateExcel.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.BtnCreateExcel.Location = New System.Drawing.Point(81, 506)
        Me.BtnCreateExcel.Name = "BtnCreateExcel"
        Me.BtnCreateExcel.Size = New System.Drawing.Size(160, 55)
        Me.BtnCreateExcel.TabIndex = 6
        Me.BtnCreateExcel.Text = "エクセル日報作成"
        Me.BtnCreateExcel.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.Label1.Location = New System.Drawing.Point(71, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 22)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "調査名"
        '
        'TxtTestName
        '
        Me.TxtTestName.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.TxtTestName.Location = New System.Drawing.Point(153, 16)
        Me.TxtTestName.Name = "TxtTestName"
        Me.TxtTestName.ReadOnly = True
        Me.TxtTestName.Size = New System.Drawing.Size(583, 29)
        Me.TxtTestName.TabIndex = 9
        Me.TxtTestName.TabStop = False
        '
        'BtnNdata
        '
        Me.BtnNdata.BackColor = System.Drawing.SystemColors.Control
        Me.BtnNdata.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnNdata.Location = New System.Drawing.Point(393, 141)
        Me.BtnNdata.Name = "BtnNdata"
        Me.BtnNdata.Size = New System.Drawing.Size(246, 60)
        Me.BtnNdata.TabIndex = 5
        Me.BtnNdata.Text = "標準貫入試験"
        Me.BtnNdata.UseVisualStyleBackColor = False
        '
        'BtnSample
        '
        Me.BtnSample.BackColor = System.Drawing.SystemColors.Control
        Me.BtnSample.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnSample.Location = New System.Drawing.Point(393, 50)
        Me.BtnSample.Name = "BtnSample"
        Me.BtnSample.Size = New System.Drawing.Size(246, 60)
        Me.BtnSample.TabIndex = 4
        Me.BtnSample.Text = "試料採取"
        Me.BtnSample.UseVisualStyleBackColor = False
        '
        'BtnTest
        '
        Me.BtnTest.BackColor = System.Drawing.SystemColors.Control
        Me.BtnTest.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnTest.Location = New System.Drawing.Point(60, 232)
        Me.BtnTest.Name = "BtnTest"
        Me.BtnTest.Size = New System.Drawing.Size(246, 60)
        Me.BtnTest.TabIndex = 3
        Me.BtnTest.Text = "原位置試験"
        Me.BtnTest.UseVisualStyleBackColor = False
        '
        'BtnDoshitu
        '
        Me.BtnDoshitu.BackColor = System.Drawing.SystemColors.Control
        Me.BtnDoshitu.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnDoshitu.Location = New System.Drawing.Point(60, 141)
        Me.BtnDoshitu.Name = "BtnDoshitu"
        Me.BtnDoshitu.Size = New System.Drawing.Size(246, 60)
        Me.BtnDoshitu.TabIndex = 2
        Me.BtnDoshitu.Text = "土質区分・観察記事"
        Me.BtnDoshitu.UseVisualStyleBackColor = False
        '
        'BtnEditHeader
        '
        Me.BtnEditHeader.BackColor = System.Drawing.SystemColors.Control
        Me.BtnEditHeader.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnEditHeader.Location = New System.Drawing.Point(60, 50)
        Me.BtnEditHeader.Name = "BtnEditHeader"
        Me.BtnEditHeader.Size = New System.Drawing.Size(246, 60)
        Me.BtnEditHeader.TabIndex = 1
        Me.BtnEditHeader.Text = "標題情報"
        Me.BtnEditHeader.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.BtnDigState)
        Me.GroupBox1.Controls.Add(Me.BtnWorkProcessOpinion)
        Me.GroupBox1.Controls.Add(Me.BtnEditHeader)
        Me.GroupBox1.Controls.Add(Me.BtnDoshitu)
        Me.GroupBox1.Controls.Add(Me.BtnTest)
        Me.GroupBox1.Controls.Add(Me.BtnSample)
        Me.GroupBox1.Controls.Add(Me.BtnNdata)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(37, 102)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(699, 398)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "編集項目"
        '
        'BtnDigState
        '
        Me.BtnDigState.BackColor = System.Drawing.SystemColors.Control
        Me.BtnDigState.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnDigState.Location = New System.Drawing.Point(60, 321)
        Me.BtnDigState.Name = "BtnDigState"
        Me.BtnDigState.Size = New System.Drawing.Size(246, 60)
        Me.BtnDigState.TabIndex = 8
        Me.BtnDigState.Text = "掘進状況"
        Me.BtnDigState.UseVisualStyleBackColor = False
        '
        'BtnWorkProcessOpinion
        '
        Me.BtnWorkProcessOpinion.BackColor = System.Drawing.SystemColors.Control
        Me.BtnWorkProcessOpinion.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnWorkProcessOpinion.Location = New System.Drawing.Point(393, 232)
        Me.BtnWorkProcessOpinion.Name = "BtnWorkProcessOpinion"
        Me.BtnWorkProcessOpinion.Size = New System.Drawing.Size(246, 60)
        Me.BtnWorkProcessOpinion.TabIndex = 7
        Me.BtnWorkProcessOpinion.Text = "作業状況・所見等"
        Me.BtnWorkProcessOpinion.UseVisualStyleBackColor = False
        '
        'BtnClose
        '
        Me.BtnClose.BackColor = System.Drawing.SystemColors.Control
        Me.BtnClose.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnClose.Location = New System.Drawing.Point(531, 506)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(160, 55)
        Me.BtnClose.TabIndex = 8
        Me.BtnClose.Text = "閉じる"
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.Label2.Location = New System.Drawing.Point(33, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 22)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "ボーリング名"
        '
        'TxtBoringName
        '
        Me.TxtBoringName.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.TxtBoringName.Location = New System.Drawing.Point(153, 59)
        Me.TxtBoringName.Name = "TxtBoringName"
        Me.TxtBoringName.ReadOnly = True
        Me.TxtBoringName.Size = New System.Drawing.Size(298, 29)
        Me.TxtBoringName.TabIndex = 10
        Me.TxtBoringName.TabStop = False
        '
        'TxtDate
        '
        Me.TxtDate.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.TxtDate.Location = New System.Drawing.Point(529, 59)
        Me.TxtDate.Name = "TxtDate"
        Me.TxtDate.ReadOnly = True
        Me.TxtDate.Size = New System.Drawing.Size(207, 29)
        Me.TxtDate.TabIndex = 11
        Me.TxtDate.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.Label3.Location = New System.Drawing.Point(469, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 22)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "日付"
        '
        'FrmEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(772, 580)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtDate)
        Me.Controls.Add(Me.TxtBoringName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.TxtTestName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BtnCreateExcel)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "FrmEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "編集メニュー"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnCreateExcel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtTestName As System.Windows.Forms.TextBox
    Friend WithEvents BtnNdata As System.Windows.Forms.Button
    Friend WithEvents BtnSample As System.Windows.Forms.Button
    Friend WithEvents BtnTest As System.Windows.Forms.Button
    Friend WithEvents BtnDoshitu As System.Windows.Forms.Button
    Friend WithEvents BtnEditHeader As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtBoringName As System.Windows.Forms.TextBox
    Friend WithEvents TxtDate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnWorkProcessOpinion As System.Windows.Forms.Button
    Friend WithEvents BtnDigState As Button
End Class
End Namespace

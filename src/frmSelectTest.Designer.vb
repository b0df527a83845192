Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectTest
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbxTestName = New System.Windows.Forms.ListBox()
        Me.btnAddTest = New System.Windows.Forms.Button()
        Me.btnTestFinished = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label1.Location = New System.Drawing.Point(17, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "調査名"
        '
        'lbxTestName
        '
        Me.lbxTestName.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.lbxTestName.FormattingEnabled = True
        Me.lbxTestName.ItemHeight = 19
        Me.lbxTestName.Location = New System.Drawing.Point(21, 45)
        Me.lbxTestName.Name = "lbxTestName"
        Me.lbxTestName.Size = New System.Drawing.Size(440, 232)
        Me.lbxTestName.TabIndex = 0
        '
        'btnAddTest
        '
        Me.btnAddTest.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.btnAddTest.Location = New System.Drawing.Point(480, 45)
        Me.btnAddTest.Name = "btnAddTest"
        Me.btnAddTest.Size = New System.Drawing.Size(140, 45)
        Me.btnAddTest.TabIndex = 1
        Me.btnAddTest.Text = "調査名追加"
        Me.btnAddTest.UseVisualStyleBackColor = True
        '
        'btnTestFinished
        '
        Me.btnTestFinished.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.btnTestFinished.Location = New System.Drawing.Point(480, 105)
        Me.btnTestFinished.Name = "btnTestFinished"
        Me.btnTestFinished.Size = New System.Drawing.Size(140, 45)
        Me.btnTestFinished.TabIndex = 2
        Me.btnTestFinished.Text = "完了した調査"
        Me.btnTestFinished.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.btnOK.Location = New System.Drawing.Point(130, 295)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(150, 45)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "決定"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.btnCancel.Location = New System.Drawing.Point(320, 295)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(150, 45)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "戻る"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSelectTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(647, 360)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnTestFinished)
        Me.Controls.Add(Me.btnAddTest)
        Me.Controls.Add(Me.lbxTestName)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmSelectTest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "調査名選択"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbxTestName As System.Windows.Forms.ListBox
    Friend WithEvents btnAddTest As System.Windows.Forms.Button
    Friend WithEvents btnTestFinished As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace

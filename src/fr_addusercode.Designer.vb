Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fr_addusercode
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Name_TB = New System.Windows.Forms.TextBox()
        Me.Symbol_TB = New System.Windows.Forms.TextBox()
        Me.Code_TB = New System.Windows.Forms.TextBox()
        Me.OK_Btn = New System.Windows.Forms.Button()
        Me.Cancel_Btn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "名称"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "記号"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "コード（9桁）"
        '
        'Name_TB
        '
        Me.Name_TB.Location = New System.Drawing.Point(110, 20)
        Me.Name_TB.Name = "Name_TB"
        Me.Name_TB.Size = New System.Drawing.Size(200, 19)
        Me.Name_TB.TabIndex = 0
        '
        'Symbol_TB
        '
        Me.Symbol_TB.Location = New System.Drawing.Point(110, 55)
        Me.Symbol_TB.Name = "Symbol_TB"
        Me.Symbol_TB.Size = New System.Drawing.Size(200, 19)
        Me.Symbol_TB.TabIndex = 1
        '
        'Code_TB
        '
        Me.Code_TB.Location = New System.Drawing.Point(110, 90)
        Me.Code_TB.MaxLength = 9
        Me.Code_TB.Name = "Code_TB"
        Me.Code_TB.Size = New System.Drawing.Size(200, 19)
        Me.Code_TB.TabIndex = 2
        '
        'OK_Btn
        '
        Me.OK_Btn.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Btn.Location = New System.Drawing.Point(110, 130)
        Me.OK_Btn.Name = "OK_Btn"
        Me.OK_Btn.Size = New System.Drawing.Size(90, 30)
        Me.OK_Btn.TabIndex = 3
        Me.OK_Btn.Text = "OK"
        Me.OK_Btn.UseVisualStyleBackColor = True
        '
        'Cancel_Btn
        '
        Me.Cancel_Btn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Btn.Location = New System.Drawing.Point(220, 130)
        Me.Cancel_Btn.Name = "Cancel_Btn"
        Me.Cancel_Btn.Size = New System.Drawing.Size(90, 30)
        Me.Cancel_Btn.TabIndex = 4
        Me.Cancel_Btn.Text = "キャンセル"
        Me.Cancel_Btn.UseVisualStyleBackColor = True
        '
        'fr_addusercode
        '
        Me.AcceptButton = Me.OK_Btn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Btn
        Me.ClientSize = New System.Drawing.Size(340, 180)
        Me.Controls.Add(Me.Cancel_Btn)
        Me.Controls.Add(Me.OK_Btn)
        Me.Controls.Add(Me.Code_TB)
        Me.Controls.Add(Me.Symbol_TB)
        Me.Controls.Add(Me.Name_TB)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fr_addusercode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "コードの追加"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Name_TB As System.Windows.Forms.TextBox
    Friend WithEvents Symbol_TB As System.Windows.Forms.TextBox
    Friend WithEvents Code_TB As System.Windows.Forms.TextBox
    Friend WithEvents OK_Btn As System.Windows.Forms.Button
    Friend WithEvents Cancel_Btn As System.Windows.Forms.Button
End Class
End Namespace

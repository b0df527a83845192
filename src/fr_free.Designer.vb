Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_free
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
        Me.free_rtb = New System.Windows.Forms.RichTextBox()
        Me.ok_btn = New System.Windows.Forms.Button()
        Me.cancel_btn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'free_rtb
        '
        Me.free_rtb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.free_rtb.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.free_rtb.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.free_rtb.Location = New System.Drawing.Point(12, 12)
        Me.free_rtb.MaxLength = 0
        Me.free_rtb.Name = "free_rtb"
        Me.free_rtb.Size = New System.Drawing.Size(688, 399)
        Me.free_rtb.TabIndex = 0
        Me.free_rtb.Text = ""
        '
        'ok_btn
        '
        Me.ok_btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ok_btn.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.ok_btn.Location = New System.Drawing.Point(490, 421)
        Me.ok_btn.Name = "ok_btn"
        Me.ok_btn.Size = New System.Drawing.Size(102, 30)
        Me.ok_btn.TabIndex = 1
        Me.ok_btn.Text = "決定"
        Me.ok_btn.UseVisualStyleBackColor = True
        '
        'cancel_btn
        '
        Me.cancel_btn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cancel_btn.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.cancel_btn.Location = New System.Drawing.Point(598, 421)
        Me.cancel_btn.Name = "cancel_btn"
        Me.cancel_btn.Size = New System.Drawing.Size(102, 30)
        Me.cancel_btn.TabIndex = 2
        Me.cancel_btn.Text = "キャンセル"
        Me.cancel_btn.UseVisualStyleBackColor = True
        '
        'fr_free
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 459)
        Me.Controls.Add(Me.cancel_btn)
        Me.Controls.Add(Me.ok_btn)
        Me.Controls.Add(Me.free_rtb)
        Me.Name = "fr_free"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "フリー情報編集"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents free_rtb As System.Windows.Forms.RichTextBox
    Friend WithEvents ok_btn As System.Windows.Forms.Button
    Friend WithEvents cancel_btn As System.Windows.Forms.Button
End Class
End Namespace

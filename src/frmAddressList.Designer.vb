Imports System
Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddressList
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
        Me.lbxOfficeAddress = New System.Windows.Forms.ListBox()
        Me.lbxClientAddress = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnAddClient = New System.Windows.Forms.Button()
        Me.btnDelClient = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnDelOffice = New System.Windows.Forms.Button()
        Me.btnAddOffice = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbxOfficeAddress
        '
        Me.lbxOfficeAddress.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.lbxOfficeAddress.FormattingEnabled = True
        Me.lbxOfficeAddress.ItemHeight = 19
        Me.lbxOfficeAddress.Location = New System.Drawing.Point(24, 40)
        Me.lbxOfficeAddress.Name = "lbxOfficeAddress"
        Me.lbxOfficeAddress.Size = New System.Drawing.Size(420, 118)
        Me.lbxOfficeAddress.TabIndex = 5
        Me.lbxOfficeAddress.TabStop = False
        '
        'lbxClientAddress
        '
        Me.lbxClientAddress.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.lbxClientAddress.FormattingEnabled = True
        Me.lbxClientAddress.ItemHeight = 19
        Me.lbxClientAddress.Location = New System.Drawing.Point(24, 198)
        Me.lbxClientAddress.Name = "lbxClientAddress"
        Me.lbxClientAddress.Size = New System.Drawing.Size(420, 118)
        Me.lbxClientAddress.TabIndex = 6
        Me.lbxClientAddress.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Label1.Location = New System.Drawing.Point(20, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(186, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "自社宛てメールアドレス一覧"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.Label2.Location = New System.Drawing.Point(20, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(186, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "顧客宛てメールアドレス一覧"
        '
        'btnAddClient
        '
        Me.btnAddClient.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.btnAddClient.Location = New System.Drawing.Point(461, 204)
        Me.btnAddClient.Name = "btnAddClient"
        Me.btnAddClient.Size = New System.Drawing.Size(100, 40)
        Me.btnAddClient.TabIndex = 4
        Me.btnAddClient.Text = "追加"
        Me.btnAddClient.UseVisualStyleBackColor = True
        '
        'btnDelClient
        '
        Me.btnDelClient.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.btnDelClient.Location = New System.Drawing.Point(461, 270)
        Me.btnDelClient.Name = "btnDelClient"
        Me.btnDelClient.Size = New System.Drawing.Size(100, 40)
        Me.btnDelClient.TabIndex = 5
        Me.btnDelClient.Text = "削除"
        Me.btnDelClient.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.btnClose.Location = New System.Drawing.Point(222, 324)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(140, 45)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDelOffice
        '
        Me.btnDelOffice.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.btnDelOffice.Location = New System.Drawing.Point(461, 112)
        Me.btnDelOffice.Name = "btnDelOffice"
        Me.btnDelOffice.Size = New System.Drawing.Size(100, 40)
        Me.btnDelOffice.TabIndex = 3
        Me.btnDelOffice.Text = "削除"
        Me.btnDelOffice.UseVisualStyleBackColor = True
        '
        'btnAddOffice
        '
        Me.btnAddOffice.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.btnAddOffice.Location = New System.Drawing.Point(461, 46)
        Me.btnAddOffice.Name = "btnAddOffice"
        Me.btnAddOffice.Size = New System.Drawing.Size(100, 40)
        Me.btnAddOffice.TabIndex = 2
        Me.btnAddOffice.Text = "追加"
        Me.btnAddOffice.UseVisualStyleBackColor = True
        '
        'frmAddressList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 375)
        Me.Controls.Add(Me.btnDelOffice)
        Me.Controls.Add(Me.btnAddOffice)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnDelClient)
        Me.Controls.Add(Me.btnAddClient)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbxClientAddress)
        Me.Controls.Add(Me.lbxOfficeAddress)
        Me.Name = "frmAddressList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "メールアドレス設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbxOfficeAddress As System.Windows.Forms.ListBox
    Friend WithEvents lbxClientAddress As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAddClient As System.Windows.Forms.Button
    Friend WithEvents btnDelClient As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDelOffice As System.Windows.Forms.Button
    Friend WithEvents btnAddOffice As System.Windows.Forms.Button
End Class
End Namespace

Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmWorkProcessOpinion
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
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.TxtMonorail = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.RdoFlat = New System.Windows.Forms.RadioButton()
        Me.RdoSlope = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtMonorailTotal = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtCasingDiameter1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtCasingStart1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtCasingEnd1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtCasingDiameter2 = New System.Windows.Forms.TextBox()
        Me.TxtCasingStart2 = New System.Windows.Forms.TextBox()
        Me.TxtCasingEnd2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtCasingDiameter3 = New System.Windows.Forms.TextBox()
        Me.TxtCasingStart3 = New System.Windows.Forms.TextBox()
        Me.TxtCasingEnd3 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtCementationStart = New System.Windows.Forms.TextBox()
        Me.TxtCementationEnd = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtTest1Start = New System.Windows.Forms.TextBox()
        Me.TxtTest1End = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtTest2Start = New System.Windows.Forms.TextBox()
        Me.TxtTest2End = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtTest3Start = New System.Windows.Forms.TextBox()
        Me.TxtTest3End = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtTest4Start = New System.Windows.Forms.TextBox()
        Me.TxtTest4End = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.RtxtOpinion = New System.Windows.Forms.RichTextBox()
        Me.CmbTest1 = New System.Windows.Forms.ComboBox()
        Me.CmbTest2 = New System.Windows.Forms.ComboBox()
        Me.CmbTest3 = New System.Windows.Forms.ComboBox()
        Me.CmbTest4 = New System.Windows.Forms.ComboBox()
        Me.BtnCalcTotal = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TxtWorkerTotal = New System.Windows.Forms.TextBox()
        Me.TxtCaptainTotal = New System.Windows.Forms.TextBox()
        Me.TxtAssistantTotal = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.TxtWorkerToday = New System.Windows.Forms.TextBox()
        Me.TxtCaptainToday = New System.Windows.Forms.TextBox()
        Me.TxtAssistantToday = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnClose
        '
        Me.BtnClose.BackColor = System.Drawing.SystemColors.Control
        Me.BtnClose.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.BtnClose.Location = New System.Drawing.Point(927, 221)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(150, 50)
        Me.BtnClose.TabIndex = 92
        Me.BtnClose.Text = "閉じる"
        Me.BtnClose.UseVisualStyleBackColor = False
        '
        'TxtMonorail
        '
        Me.TxtMonorail.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtMonorail.Location = New System.Drawing.Point(267, 76)
        Me.TxtMonorail.Name = "TxtMonorail"
        Me.TxtMonorail.Size = New System.Drawing.Size(67, 26)
        Me.TxtMonorail.TabIndex = 1
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label61.Location = New System.Drawing.Point(21, 18)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(72, 16)
        Me.Label61.TabIndex = 89
        Me.Label61.Text = "作業状況"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(53, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 93
        Me.Label1.Text = "①仮設"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(115, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 16)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "1)足場仮設作業"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RdoFlat)
        Me.GroupBox6.Controls.Add(Me.RdoSlope)
        Me.GroupBox6.Location = New System.Drawing.Point(238, 27)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(134, 43)
        Me.GroupBox6.TabIndex = 95
        Me.GroupBox6.TabStop = False
        '
        'RdoFlat
        '
        Me.RdoFlat.AutoSize = True
        Me.RdoFlat.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdoFlat.Location = New System.Drawing.Point(6, 15)
        Me.RdoFlat.Name = "RdoFlat"
        Me.RdoFlat.Size = New System.Drawing.Size(58, 20)
        Me.RdoFlat.TabIndex = 27
        Me.RdoFlat.TabStop = True
        Me.RdoFlat.Text = "平坦"
        Me.RdoFlat.UseVisualStyleBackColor = True
        '
        'RdoSlope
        '
        Me.RdoSlope.AutoSize = True
        Me.RdoSlope.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RdoSlope.Location = New System.Drawing.Point(70, 15)
        Me.RdoSlope.Name = "RdoSlope"
        Me.RdoSlope.Size = New System.Drawing.Size(58, 20)
        Me.RdoSlope.TabIndex = 28
        Me.RdoSlope.TabStop = True
        Me.RdoSlope.Text = "傾斜"
        Me.RdoSlope.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(115, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(146, 16)
        Me.Label3.TabIndex = 96
        Me.Label3.Text = "2)モノレール仮設作業"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(340, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 16)
        Me.Label4.TabIndex = 97
        Me.Label4.Text = "m"
        '
        'TxtMonorailTotal
        '
        Me.TxtMonorailTotal.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtMonorailTotal.Location = New System.Drawing.Point(430, 76)
        Me.TxtMonorailTotal.Name = "TxtMonorailTotal"
        Me.TxtMonorailTotal.Size = New System.Drawing.Size(67, 26)
        Me.TxtMonorailTotal.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(384, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 99
        Me.Label5.Text = "累計"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(503, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(20, 16)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "m"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(53, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 16)
        Me.Label7.TabIndex = 101
        Me.Label7.Text = "②ケーシング挿入"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(183, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 16)
        Me.Label8.TabIndex = 101
        Me.Label8.Text = "Φ"
        '
        'TxtCasingDiameter1
        '
        Me.TxtCasingDiameter1.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtCasingDiameter1.Location = New System.Drawing.Point(213, 121)
        Me.TxtCasingDiameter1.Name = "TxtCasingDiameter1"
        Me.TxtCasingDiameter1.Size = New System.Drawing.Size(67, 26)
        Me.TxtCasingDiameter1.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(286, 126)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 16)
        Me.Label9.TabIndex = 101
        Me.Label9.Text = "mm"
        '
        'TxtCasingStart1
        '
        Me.TxtCasingStart1.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtCasingStart1.Location = New System.Drawing.Point(357, 121)
        Me.TxtCasingStart1.Name = "TxtCasingStart1"
        Me.TxtCasingStart1.Size = New System.Drawing.Size(67, 26)
        Me.TxtCasingStart1.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(430, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 16)
        Me.Label10.TabIndex = 101
        Me.Label10.Text = "m  ～"
        '
        'TxtCasingEnd1
        '
        Me.TxtCasingEnd1.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtCasingEnd1.Location = New System.Drawing.Point(482, 121)
        Me.TxtCasingEnd1.Name = "TxtCasingEnd1"
        Me.TxtCasingEnd1.Size = New System.Drawing.Size(67, 26)
        Me.TxtCasingEnd1.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(555, 126)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 16)
        Me.Label11.TabIndex = 101
        Me.Label11.Text = "m "
        '
        'TxtCasingDiameter2
        '
        Me.TxtCasingDiameter2.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtCasingDiameter2.Location = New System.Drawing.Point(213, 157)
        Me.TxtCasingDiameter2.Name = "TxtCasingDiameter2"
        Me.TxtCasingDiameter2.Size = New System.Drawing.Size(67, 26)
        Me.TxtCasingDiameter2.TabIndex = 6
        '
        'TxtCasingStart2
        '
        Me.TxtCasingStart2.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtCasingStart2.Location = New System.Drawing.Point(357, 157)
        Me.TxtCasingStart2.Name = "TxtCasingStart2"
        Me.TxtCasingStart2.Size = New System.Drawing.Size(67, 26)
        Me.TxtCasingStart2.TabIndex = 7
        '
        'TxtCasingEnd2
        '
        Me.TxtCasingEnd2.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtCasingEnd2.Location = New System.Drawing.Point(482, 157)
        Me.TxtCasingEnd2.Name = "TxtCasingEnd2"
        Me.TxtCasingEnd2.Size = New System.Drawing.Size(67, 26)
        Me.TxtCasingEnd2.TabIndex = 8
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(183, 162)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 16)
        Me.Label12.TabIndex = 101
        Me.Label12.Text = "Φ"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(286, 162)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 16)
        Me.Label13.TabIndex = 101
        Me.Label13.Text = "mm"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(430, 162)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 16)
        Me.Label14.TabIndex = 101
        Me.Label14.Text = "m  ～"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(555, 162)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(25, 16)
        Me.Label15.TabIndex = 101
        Me.Label15.Text = "m "
        '
        'TxtCasingDiameter3
        '
        Me.TxtCasingDiameter3.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtCasingDiameter3.Location = New System.Drawing.Point(213, 195)
        Me.TxtCasingDiameter3.Name = "TxtCasingDiameter3"
        Me.TxtCasingDiameter3.Size = New System.Drawing.Size(67, 26)
        Me.TxtCasingDiameter3.TabIndex = 9
        '
        'TxtCasingStart3
        '
        Me.TxtCasingStart3.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtCasingStart3.Location = New System.Drawing.Point(357, 195)
        Me.TxtCasingStart3.Name = "TxtCasingStart3"
        Me.TxtCasingStart3.Size = New System.Drawing.Size(67, 26)
        Me.TxtCasingStart3.TabIndex = 10
        '
        'TxtCasingEnd3
        '
        Me.TxtCasingEnd3.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtCasingEnd3.Location = New System.Drawing.Point(482, 195)
        Me.TxtCasingEnd3.Name = "TxtCasingEnd3"
        Me.TxtCasingEnd3.Size = New System.Drawing.Size(67, 26)
        Me.TxtCasingEnd3.TabIndex = 11
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(183, 200)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 16)
        Me.Label16.TabIndex = 101
        Me.Label16.Text = "Φ"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(286, 200)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 16)
        Me.Label17.TabIndex = 101
        Me.Label17.Text = "mm"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(430, 200)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(46, 16)
        Me.Label18.TabIndex = 101
        Me.Label18.Text = "m  ～"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(555, 200)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(25, 16)
        Me.Label19.TabIndex = 101
        Me.Label19.Text = "m "
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(53, 240)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(118, 16)
        Me.Label20.TabIndex = 101
        Me.Label20.Text = "③セメンテーション"
        '
        'TxtCementationStart
        '
        Me.TxtCementationStart.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtCementationStart.Location = New System.Drawing.Point(357, 235)
        Me.TxtCementationStart.Name = "TxtCementationStart"
        Me.TxtCementationStart.Size = New System.Drawing.Size(67, 26)
        Me.TxtCementationStart.TabIndex = 12
        '
        'TxtCementationEnd
        '
        Me.TxtCementationEnd.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtCementationEnd.Location = New System.Drawing.Point(482, 235)
        Me.TxtCementationEnd.Name = "TxtCementationEnd"
        Me.TxtCementationEnd.Size = New System.Drawing.Size(67, 26)
        Me.TxtCementationEnd.TabIndex = 13
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(430, 240)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 16)
        Me.Label21.TabIndex = 101
        Me.Label21.Text = "m  ～"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(555, 240)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(25, 16)
        Me.Label22.TabIndex = 101
        Me.Label22.Text = "m "
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(53, 285)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(128, 16)
        Me.Label23.TabIndex = 101
        Me.Label23.Text = "④孔内試験・検層"
        '
        'TxtTest1Start
        '
        Me.TxtTest1Start.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtTest1Start.Location = New System.Drawing.Point(357, 280)
        Me.TxtTest1Start.Name = "TxtTest1Start"
        Me.TxtTest1Start.Size = New System.Drawing.Size(67, 26)
        Me.TxtTest1Start.TabIndex = 14
        '
        'TxtTest1End
        '
        Me.TxtTest1End.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtTest1End.Location = New System.Drawing.Point(482, 280)
        Me.TxtTest1End.Name = "TxtTest1End"
        Me.TxtTest1End.Size = New System.Drawing.Size(67, 26)
        Me.TxtTest1End.TabIndex = 15
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(430, 285)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(46, 16)
        Me.Label25.TabIndex = 101
        Me.Label25.Text = "m  ～"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(555, 285)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(25, 16)
        Me.Label26.TabIndex = 101
        Me.Label26.Text = "m "
        '
        'TxtTest2Start
        '
        Me.TxtTest2Start.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtTest2Start.Location = New System.Drawing.Point(357, 316)
        Me.TxtTest2Start.Name = "TxtTest2Start"
        Me.TxtTest2Start.Size = New System.Drawing.Size(67, 26)
        Me.TxtTest2Start.TabIndex = 16
        '
        'TxtTest2End
        '
        Me.TxtTest2End.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtTest2End.Location = New System.Drawing.Point(482, 316)
        Me.TxtTest2End.Name = "TxtTest2End"
        Me.TxtTest2End.Size = New System.Drawing.Size(67, 26)
        Me.TxtTest2End.TabIndex = 17
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(430, 321)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(46, 16)
        Me.Label28.TabIndex = 101
        Me.Label28.Text = "m  ～"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(555, 321)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(25, 16)
        Me.Label29.TabIndex = 101
        Me.Label29.Text = "m "
        '
        'TxtTest3Start
        '
        Me.TxtTest3Start.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtTest3Start.Location = New System.Drawing.Point(357, 352)
        Me.TxtTest3Start.Name = "TxtTest3Start"
        Me.TxtTest3Start.Size = New System.Drawing.Size(67, 26)
        Me.TxtTest3Start.TabIndex = 18
        '
        'TxtTest3End
        '
        Me.TxtTest3End.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtTest3End.Location = New System.Drawing.Point(482, 352)
        Me.TxtTest3End.Name = "TxtTest3End"
        Me.TxtTest3End.Size = New System.Drawing.Size(67, 26)
        Me.TxtTest3End.TabIndex = 19
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(430, 357)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(46, 16)
        Me.Label31.TabIndex = 101
        Me.Label31.Text = "m  ～"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(555, 357)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(25, 16)
        Me.Label32.TabIndex = 101
        Me.Label32.Text = "m "
        '
        'TxtTest4Start
        '
        Me.TxtTest4Start.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtTest4Start.Location = New System.Drawing.Point(357, 388)
        Me.TxtTest4Start.Name = "TxtTest4Start"
        Me.TxtTest4Start.Size = New System.Drawing.Size(67, 26)
        Me.TxtTest4Start.TabIndex = 20
        '
        'TxtTest4End
        '
        Me.TxtTest4End.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtTest4End.Location = New System.Drawing.Point(482, 388)
        Me.TxtTest4End.Name = "TxtTest4End"
        Me.TxtTest4End.Size = New System.Drawing.Size(67, 26)
        Me.TxtTest4End.TabIndex = 21
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.Location = New System.Drawing.Point(430, 393)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(46, 16)
        Me.Label34.TabIndex = 101
        Me.Label34.Text = "m  ～"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.Location = New System.Drawing.Point(555, 393)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(25, 16)
        Me.Label35.TabIndex = 101
        Me.Label35.Text = "m "
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.Location = New System.Drawing.Point(21, 441)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(308, 16)
        Me.Label36.TabIndex = 101
        Me.Label36.Text = "所見等(循環水の種類、標準貫入試験値など)"
        '
        'BtnClear
        '
        Me.BtnClear.Location = New System.Drawing.Point(387, 40)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(75, 23)
        Me.BtnClear.TabIndex = 102
        Me.BtnClear.Text = "クリア"
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'RtxtOpinion
        '
        Me.RtxtOpinion.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.RtxtOpinion.Location = New System.Drawing.Point(24, 460)
        Me.RtxtOpinion.Name = "RtxtOpinion"
        Me.RtxtOpinion.Size = New System.Drawing.Size(525, 158)
        Me.RtxtOpinion.TabIndex = 22
        Me.RtxtOpinion.Text = ""
        '
        'CmbTest1
        '
        Me.CmbTest1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTest1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbTest1.FormattingEnabled = True
        Me.CmbTest1.Location = New System.Drawing.Point(191, 282)
        Me.CmbTest1.Name = "CmbTest1"
        Me.CmbTest1.Size = New System.Drawing.Size(150, 24)
        Me.CmbTest1.TabIndex = 103
        '
        'CmbTest2
        '
        Me.CmbTest2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTest2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbTest2.FormattingEnabled = True
        Me.CmbTest2.Location = New System.Drawing.Point(191, 318)
        Me.CmbTest2.Name = "CmbTest2"
        Me.CmbTest2.Size = New System.Drawing.Size(150, 24)
        Me.CmbTest2.TabIndex = 104
        '
        'CmbTest3
        '
        Me.CmbTest3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTest3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbTest3.FormattingEnabled = True
        Me.CmbTest3.Location = New System.Drawing.Point(191, 354)
        Me.CmbTest3.Name = "CmbTest3"
        Me.CmbTest3.Size = New System.Drawing.Size(150, 24)
        Me.CmbTest3.TabIndex = 105
        '
        'CmbTest4
        '
        Me.CmbTest4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTest4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbTest4.FormattingEnabled = True
        Me.CmbTest4.Location = New System.Drawing.Point(191, 390)
        Me.CmbTest4.Name = "CmbTest4"
        Me.CmbTest4.Size = New System.Drawing.Size(150, 24)
        Me.CmbTest4.TabIndex = 106
        '
        'BtnCalcTotal
        '
        Me.BtnCalcTotal.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.BtnCalcTotal.Location = New System.Drawing.Point(754, 226)
        Me.BtnCalcTotal.Name = "BtnCalcTotal"
        Me.BtnCalcTotal.Size = New System.Drawing.Size(126, 44)
        Me.BtnCalcTotal.TabIndex = 109
        Me.BtnCalcTotal.Text = "累計人数計算"
        Me.BtnCalcTotal.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.TxtWorkerTotal)
        Me.GroupBox2.Controls.Add(Me.TxtCaptainTotal)
        Me.GroupBox2.Controls.Add(Me.TxtAssistantTotal)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.GroupBox2.Location = New System.Drawing.Point(847, 32)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(230, 146)
        Me.GroupBox2.TabIndex = 108
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "累計"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label24.Location = New System.Drawing.Point(179, 30)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(28, 19)
        Me.Label24.TabIndex = 82
        Me.Label24.Text = "人"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label27.Location = New System.Drawing.Point(179, 106)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(28, 19)
        Me.Label27.TabIndex = 83
        Me.Label27.Text = "人"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label30.Location = New System.Drawing.Point(179, 68)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(28, 19)
        Me.Label30.TabIndex = 81
        Me.Label30.Text = "人"
        '
        'TxtWorkerTotal
        '
        Me.TxtWorkerTotal.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtWorkerTotal.Location = New System.Drawing.Point(103, 103)
        Me.TxtWorkerTotal.Name = "TxtWorkerTotal"
        Me.TxtWorkerTotal.Size = New System.Drawing.Size(67, 26)
        Me.TxtWorkerTotal.TabIndex = 3
        '
        'TxtCaptainTotal
        '
        Me.TxtCaptainTotal.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtCaptainTotal.Location = New System.Drawing.Point(103, 27)
        Me.TxtCaptainTotal.Name = "TxtCaptainTotal"
        Me.TxtCaptainTotal.Size = New System.Drawing.Size(67, 26)
        Me.TxtCaptainTotal.TabIndex = 1
        '
        'TxtAssistantTotal
        '
        Me.TxtAssistantTotal.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtAssistantTotal.Location = New System.Drawing.Point(103, 65)
        Me.TxtAssistantTotal.Name = "TxtAssistantTotal"
        Me.TxtAssistantTotal.Size = New System.Drawing.Size(67, 26)
        Me.TxtAssistantTotal.TabIndex = 2
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label33.Location = New System.Drawing.Point(23, 30)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(47, 19)
        Me.Label33.TabIndex = 77
        Me.Label33.Text = "機長"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label37.Location = New System.Drawing.Point(23, 106)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(66, 19)
        Me.Label37.TabIndex = 79
        Me.Label37.Text = "作業員"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label38.Location = New System.Drawing.Point(23, 68)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(47, 19)
        Me.Label38.TabIndex = 75
        Me.Label38.Text = "助手"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label58)
        Me.GroupBox1.Controls.Add(Me.Label57)
        Me.GroupBox1.Controls.Add(Me.Label59)
        Me.GroupBox1.Controls.Add(Me.TxtWorkerToday)
        Me.GroupBox1.Controls.Add(Me.TxtCaptainToday)
        Me.GroupBox1.Controls.Add(Me.TxtAssistantToday)
        Me.GroupBox1.Controls.Add(Me.Label55)
        Me.GroupBox1.Controls.Add(Me.Label56)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(595, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(230, 146)
        Me.GroupBox1.TabIndex = 107
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "本日"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label58.Location = New System.Drawing.Point(179, 30)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(28, 19)
        Me.Label58.TabIndex = 82
        Me.Label58.Text = "人"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label57.Location = New System.Drawing.Point(179, 106)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(28, 19)
        Me.Label57.TabIndex = 83
        Me.Label57.Text = "人"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label59.Location = New System.Drawing.Point(179, 68)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(28, 19)
        Me.Label59.TabIndex = 81
        Me.Label59.Text = "人"
        '
        'TxtWorkerToday
        '
        Me.TxtWorkerToday.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtWorkerToday.Location = New System.Drawing.Point(103, 103)
        Me.TxtWorkerToday.Name = "TxtWorkerToday"
        Me.TxtWorkerToday.Size = New System.Drawing.Size(67, 26)
        Me.TxtWorkerToday.TabIndex = 3
        '
        'TxtCaptainToday
        '
        Me.TxtCaptainToday.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtCaptainToday.Location = New System.Drawing.Point(103, 27)
        Me.TxtCaptainToday.Name = "TxtCaptainToday"
        Me.TxtCaptainToday.Size = New System.Drawing.Size(67, 26)
        Me.TxtCaptainToday.TabIndex = 1
        '
        'TxtAssistantToday
        '
        Me.TxtAssistantToday.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TxtAssistantToday.Location = New System.Drawing.Point(103, 65)
        Me.TxtAssistantToday.Name = "TxtAssistantToday"
        Me.TxtAssistantToday.Size = New System.Drawing.Size(67, 26)
        Me.TxtAssistantToday.TabIndex = 2
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label55.Location = New System.Drawing.Point(23, 30)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(47, 19)
        Me.Label55.TabIndex = 77
        Me.Label55.Text = "機長"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label56.Location = New System.Drawing.Point(23, 106)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(66, 19)
        Me.Label56.TabIndex = 79
        Me.Label56.Text = "作業員"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label54.Location = New System.Drawing.Point(23, 68)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(47, 19)
        Me.Label54.TabIndex = 75
        Me.Label54.Text = "助手"
        '
        'FrmWorkProcessOpinion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1099, 631)
        Me.Controls.Add(Me.BtnCalcTotal)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CmbTest4)
        Me.Controls.Add(Me.CmbTest3)
        Me.Controls.Add(Me.CmbTest2)
        Me.Controls.Add(Me.CmbTest1)
        Me.Controls.Add(Me.BtnClear)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtTest4End)
        Me.Controls.Add(Me.TxtMonorailTotal)
        Me.Controls.Add(Me.TxtTest3End)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtTest2End)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtTest1End)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.TxtTest4Start)
        Me.Controls.Add(Me.TxtCementationEnd)
        Me.Controls.Add(Me.TxtTest3Start)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtTest2Start)
        Me.Controls.Add(Me.TxtCasingEnd3)
        Me.Controls.Add(Me.TxtTest1Start)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtCementationStart)
        Me.Controls.Add(Me.TxtCasingEnd2)
        Me.Controls.Add(Me.TxtCasingStart3)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.TxtCasingStart2)
        Me.Controls.Add(Me.TxtCasingDiameter3)
        Me.Controls.Add(Me.TxtCasingEnd1)
        Me.Controls.Add(Me.TxtCasingDiameter2)
        Me.Controls.Add(Me.TxtCasingStart1)
        Me.Controls.Add(Me.TxtCasingDiameter1)
        Me.Controls.Add(Me.TxtMonorail)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.RtxtOpinion)
        Me.KeyPreview = True
        Me.Name = "FrmWorkProcessOpinion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "作業状況・所見等"
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents TxtMonorail As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RdoFlat As System.Windows.Forms.RadioButton
    Friend WithEvents RdoSlope As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtMonorailTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtCasingDiameter1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtCasingStart1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtCasingEnd1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtCasingDiameter2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCasingStart2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCasingEnd2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtCasingDiameter3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCasingStart3 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCasingEnd3 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtCementationStart As System.Windows.Forms.TextBox
    Friend WithEvents TxtCementationEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TxtTest1Start As System.Windows.Forms.TextBox
    Friend WithEvents TxtTest1End As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TxtTest2Start As System.Windows.Forms.TextBox
    Friend WithEvents TxtTest2End As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtTest3Start As System.Windows.Forms.TextBox
    Friend WithEvents TxtTest3End As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TxtTest4Start As System.Windows.Forms.TextBox
    Friend WithEvents TxtTest4End As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents BtnClear As System.Windows.Forms.Button
    Friend WithEvents RtxtOpinion As System.Windows.Forms.RichTextBox
    Friend WithEvents CmbTest1 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbTest2 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbTest3 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbTest4 As System.Windows.Forms.ComboBox
    Friend WithEvents BtnCalcTotal As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TxtWorkerTotal As System.Windows.Forms.TextBox
    Friend WithEvents TxtCaptainTotal As System.Windows.Forms.TextBox
    Friend WithEvents TxtAssistantTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents TxtWorkerToday As System.Windows.Forms.TextBox
    Friend WithEvents TxtCaptainToday As System.Windows.Forms.TextBox
    Friend WithEvents TxtAssistantToday As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
End Class
End Namespace

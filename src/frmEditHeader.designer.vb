Namespace DailyReport
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditHeader
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtDepthAlterDay = New System.Windows.Forms.TextBox()
        Me.txtDepthAlter = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtMinuteWlAft = New System.Windows.Forms.TextBox()
        Me.txtHourWlAft = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rdoNonAft = New System.Windows.Forms.RadioButton()
        Me.rdoMudAft = New System.Windows.Forms.RadioButton()
        Me.rdoPureAft = New System.Windows.Forms.RadioButton()
        Me.txtWaterLevelAft = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtMinuteWlBef = New System.Windows.Forms.TextBox()
        Me.txtHourWlBef = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdoNonBef = New System.Windows.Forms.RadioButton()
        Me.rdoMudBef = New System.Windows.Forms.RadioButton()
        Me.rdoPureBef = New System.Windows.Forms.RadioButton()
        Me.txtWaterLevelBef = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtCasLenTotal = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtCasLenToday = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtCasDiam = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtBoredTotal = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtBoredToday = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtDepthPlan = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtCasWlNat = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtWaterLevelNat = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtDepthWlNat = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtHoleDiam = New System.Windows.Forms.TextBox()
        Me.txtAltitude = New System.Windows.Forms.TextBox()
        Me.txtBoringNum = New System.Windows.Forms.TextBox()
        Me.txtTestLocation = New System.Windows.Forms.TextBox()
        Me.txtTestName = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtCompressor = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtInclinationAngle = New System.Windows.Forms.TextBox()
        Me.rdoDirectionVertical = New System.Windows.Forms.RadioButton()
        Me.rdoDirectionIncline = New System.Windows.Forms.RadioButton()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.rdoAllCore = New System.Windows.Forms.RadioButton()
        Me.rdoNonCore = New System.Windows.Forms.RadioButton()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtReportNo = New System.Windows.Forms.TextBox()
        Me.txtPomp = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtAssistant = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtEngine = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtMachine = New System.Windows.Forms.TextBox()
        Me.txtMinEndWork = New System.Windows.Forms.TextBox()
        Me.txtHourEndWork = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtMinStartWork = New System.Windows.Forms.TextBox()
        Me.txtHourStartWork = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtCaptain = New System.Windows.Forms.TextBox()
        Me.txtWeather = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.TabControl1.Location = New System.Drawing.Point(18, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(857, 499)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtDepthAlterDay)
        Me.TabPage1.Controls.Add(Me.txtDepthAlter)
        Me.TabPage1.Controls.Add(Me.Label62)
        Me.TabPage1.Controls.Add(Me.Label61)
        Me.TabPage1.Controls.Add(Me.Label53)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.Label40)
        Me.TabPage1.Controls.Add(Me.Label39)
        Me.TabPage1.Controls.Add(Me.txtCasLenTotal)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.txtCasLenToday)
        Me.TabPage1.Controls.Add(Me.Label37)
        Me.TabPage1.Controls.Add(Me.txtCasDiam)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.txtBoredTotal)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.txtBoredToday)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.txtDepthPlan)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.txtHoleDiam)
        Me.TabPage1.Controls.Add(Me.txtAltitude)
        Me.TabPage1.Controls.Add(Me.txtBoringNum)
        Me.TabPage1.Controls.Add(Me.txtTestLocation)
        Me.TabPage1.Controls.Add(Me.txtTestName)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(849, 466)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "標題情報1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtDepthAlterDay
        '
        Me.txtDepthAlterDay.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtDepthAlterDay.Location = New System.Drawing.Point(366, 144)
        Me.txtDepthAlterDay.Name = "txtDepthAlterDay"
        Me.txtDepthAlterDay.Size = New System.Drawing.Size(59, 26)
        Me.txtDepthAlterDay.TabIndex = 66
        '
        'txtDepthAlter
        '
        Me.txtDepthAlter.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtDepthAlter.Location = New System.Drawing.Point(431, 144)
        Me.txtDepthAlter.Name = "txtDepthAlter"
        Me.txtDepthAlter.Size = New System.Drawing.Size(82, 26)
        Me.txtDepthAlter.TabIndex = 65
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label62.Location = New System.Drawing.Point(518, 144)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(23, 19)
        Me.Label62.TabIndex = 64
        Me.Label62.Text = "m"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label61.Location = New System.Drawing.Point(291, 147)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(47, 19)
        Me.Label61.TabIndex = 63
        Me.Label61.Text = "変更"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.Label53.Location = New System.Drawing.Point(420, 440)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(393, 14)
        Me.Label53.TabIndex = 62
        Me.Label53.Text = "※水位が地表面より高い場合、マイナス（-）を付けて入力してください。"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label56)
        Me.GroupBox4.Controls.Add(Me.Label52)
        Me.GroupBox4.Controls.Add(Me.txtMinuteWlAft)
        Me.GroupBox4.Controls.Add(Me.txtHourWlAft)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.txtWaterLevelAft)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.GroupBox4.Location = New System.Drawing.Point(558, 283)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(255, 153)
        Me.GroupBox4.TabIndex = 52
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "孔内水位（作業後）"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.Label56.Location = New System.Drawing.Point(52, 32)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(21, 14)
        Me.Label56.TabIndex = 64
        Me.Label56.Text = "※"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label52.Location = New System.Drawing.Point(85, 30)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(48, 19)
        Me.Label52.TabIndex = 53
        Me.Label52.Text = "GL -"
        '
        'txtMinuteWlAft
        '
        Me.txtMinuteWlAft.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtMinuteWlAft.Location = New System.Drawing.Point(180, 69)
        Me.txtMinuteWlAft.Name = "txtMinuteWlAft"
        Me.txtMinuteWlAft.Size = New System.Drawing.Size(38, 26)
        Me.txtMinuteWlAft.TabIndex = 20
        '
        'txtHourWlAft
        '
        Me.txtHourWlAft.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtHourWlAft.Location = New System.Drawing.Point(112, 69)
        Me.txtHourWlAft.Name = "txtHourWlAft"
        Me.txtHourWlAft.Size = New System.Drawing.Size(38, 26)
        Me.txtHourWlAft.TabIndex = 19
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label21.Location = New System.Drawing.Point(10, 30)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(47, 19)
        Me.Label21.TabIndex = 23
        Me.Label21.Text = "水位"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label26.Location = New System.Drawing.Point(151, 72)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(28, 19)
        Me.Label26.TabIndex = 35
        Me.Label26.Text = "時"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label27.Location = New System.Drawing.Point(219, 72)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(28, 19)
        Me.Label27.TabIndex = 36
        Me.Label27.Text = "分"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rdoNonAft)
        Me.GroupBox5.Controls.Add(Me.rdoMudAft)
        Me.GroupBox5.Controls.Add(Me.rdoPureAft)
        Me.GroupBox5.Location = New System.Drawing.Point(11, 100)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(233, 43)
        Me.GroupBox5.TabIndex = 29
        Me.GroupBox5.TabStop = False
        '
        'rdoNonAft
        '
        Me.rdoNonAft.AutoSize = True
        Me.rdoNonAft.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.rdoNonAft.Location = New System.Drawing.Point(157, 15)
        Me.rdoNonAft.Name = "rdoNonAft"
        Me.rdoNonAft.Size = New System.Drawing.Size(65, 23)
        Me.rdoNonAft.TabIndex = 30
        Me.rdoNonAft.TabStop = True
        Me.rdoNonAft.Text = "無水"
        Me.rdoNonAft.UseVisualStyleBackColor = True
        '
        'rdoMudAft
        '
        Me.rdoMudAft.AutoSize = True
        Me.rdoMudAft.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.rdoMudAft.Location = New System.Drawing.Point(17, 15)
        Me.rdoMudAft.Name = "rdoMudAft"
        Me.rdoMudAft.Size = New System.Drawing.Size(65, 23)
        Me.rdoMudAft.TabIndex = 27
        Me.rdoMudAft.TabStop = True
        Me.rdoMudAft.Text = "泥水"
        Me.rdoMudAft.UseVisualStyleBackColor = True
        '
        'rdoPureAft
        '
        Me.rdoPureAft.AutoSize = True
        Me.rdoPureAft.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.rdoPureAft.Location = New System.Drawing.Point(87, 15)
        Me.rdoPureAft.Name = "rdoPureAft"
        Me.rdoPureAft.Size = New System.Drawing.Size(65, 23)
        Me.rdoPureAft.TabIndex = 28
        Me.rdoPureAft.TabStop = True
        Me.rdoPureAft.Text = "清水"
        Me.rdoPureAft.UseVisualStyleBackColor = True
        '
        'txtWaterLevelAft
        '
        Me.txtWaterLevelAft.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtWaterLevelAft.Location = New System.Drawing.Point(136, 27)
        Me.txtWaterLevelAft.Name = "txtWaterLevelAft"
        Me.txtWaterLevelAft.Size = New System.Drawing.Size(82, 26)
        Me.txtWaterLevelAft.TabIndex = 18
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label41.Location = New System.Drawing.Point(224, 30)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(23, 19)
        Me.Label41.TabIndex = 25
        Me.Label41.Text = "m"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label42.Location = New System.Drawing.Point(10, 72)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(85, 19)
        Me.Label42.TabIndex = 26
        Me.Label42.Text = "測定時刻"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label55)
        Me.GroupBox2.Controls.Add(Me.Label51)
        Me.GroupBox2.Controls.Add(Me.txtMinuteWlBef)
        Me.GroupBox2.Controls.Add(Me.txtHourWlBef)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.GroupBox1)
        Me.GroupBox2.Controls.Add(Me.txtWaterLevelBef)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.GroupBox2.Location = New System.Drawing.Point(295, 283)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(255, 153)
        Me.GroupBox2.TabIndex = 51
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "孔内水位（作業前）"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.Label55.Location = New System.Drawing.Point(52, 32)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(21, 14)
        Me.Label55.TabIndex = 64
        Me.Label55.Text = "※"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label51.Location = New System.Drawing.Point(85, 30)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(48, 19)
        Me.Label51.TabIndex = 52
        Me.Label51.Text = "GL -"
        '
        'txtMinuteWlBef
        '
        Me.txtMinuteWlBef.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtMinuteWlBef.Location = New System.Drawing.Point(180, 69)
        Me.txtMinuteWlBef.Name = "txtMinuteWlBef"
        Me.txtMinuteWlBef.Size = New System.Drawing.Size(38, 26)
        Me.txtMinuteWlBef.TabIndex = 17
        '
        'txtHourWlBef
        '
        Me.txtHourWlBef.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtHourWlBef.Location = New System.Drawing.Point(112, 69)
        Me.txtHourWlBef.Name = "txtHourWlBef"
        Me.txtHourWlBef.Size = New System.Drawing.Size(38, 26)
        Me.txtHourWlBef.TabIndex = 16
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label18.Location = New System.Drawing.Point(10, 30)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(47, 19)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "水位"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label24.Location = New System.Drawing.Point(151, 72)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(28, 19)
        Me.Label24.TabIndex = 35
        Me.Label24.Text = "時"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label25.Location = New System.Drawing.Point(219, 72)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(28, 19)
        Me.Label25.TabIndex = 36
        Me.Label25.Text = "分"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoNonBef)
        Me.GroupBox1.Controls.Add(Me.rdoMudBef)
        Me.GroupBox1.Controls.Add(Me.rdoPureBef)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 100)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(233, 43)
        Me.GroupBox1.TabIndex = 29
        Me.GroupBox1.TabStop = False
        '
        'rdoNonBef
        '
        Me.rdoNonBef.AutoSize = True
        Me.rdoNonBef.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.rdoNonBef.Location = New System.Drawing.Point(157, 15)
        Me.rdoNonBef.Name = "rdoNonBef"
        Me.rdoNonBef.Size = New System.Drawing.Size(65, 23)
        Me.rdoNonBef.TabIndex = 29
        Me.rdoNonBef.TabStop = True
        Me.rdoNonBef.Text = "無水"
        Me.rdoNonBef.UseVisualStyleBackColor = True
        '
        'rdoMudBef
        '
        Me.rdoMudBef.AutoSize = True
        Me.rdoMudBef.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.rdoMudBef.Location = New System.Drawing.Point(17, 15)
        Me.rdoMudBef.Name = "rdoMudBef"
        Me.rdoMudBef.Size = New System.Drawing.Size(65, 23)
        Me.rdoMudBef.TabIndex = 27
        Me.rdoMudBef.TabStop = True
        Me.rdoMudBef.Text = "泥水"
        Me.rdoMudBef.UseVisualStyleBackColor = True
        '
        'rdoPureBef
        '
        Me.rdoPureBef.AutoSize = True
        Me.rdoPureBef.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.rdoPureBef.Location = New System.Drawing.Point(87, 15)
        Me.rdoPureBef.Name = "rdoPureBef"
        Me.rdoPureBef.Size = New System.Drawing.Size(65, 23)
        Me.rdoPureBef.TabIndex = 28
        Me.rdoPureBef.TabStop = True
        Me.rdoPureBef.Text = "清水"
        Me.rdoPureBef.UseVisualStyleBackColor = True
        '
        'txtWaterLevelBef
        '
        Me.txtWaterLevelBef.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtWaterLevelBef.Location = New System.Drawing.Point(136, 27)
        Me.txtWaterLevelBef.Name = "txtWaterLevelBef"
        Me.txtWaterLevelBef.Size = New System.Drawing.Size(82, 26)
        Me.txtWaterLevelBef.TabIndex = 15
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label19.Location = New System.Drawing.Point(224, 30)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(23, 19)
        Me.Label19.TabIndex = 25
        Me.Label19.Text = "m"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label20.Location = New System.Drawing.Point(10, 72)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 19)
        Me.Label20.TabIndex = 26
        Me.Label20.Text = "測定時刻"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label40.Location = New System.Drawing.Point(188, 192)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(37, 19)
        Me.Label40.TabIndex = 61
        Me.Label40.Text = "mm"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label39.Location = New System.Drawing.Point(188, 147)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(23, 19)
        Me.Label39.TabIndex = 60
        Me.Label39.Text = "m"
        '
        'txtCasLenTotal
        '
        Me.txtCasLenTotal.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtCasLenTotal.Location = New System.Drawing.Point(705, 189)
        Me.txtCasLenTotal.Name = "txtCasLenTotal"
        Me.txtCasLenTotal.Size = New System.Drawing.Size(82, 26)
        Me.txtCasLenTotal.TabIndex = 11
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label36.Location = New System.Drawing.Point(793, 192)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(23, 19)
        Me.Label36.TabIndex = 59
        Me.Label36.Text = "m"
        '
        'txtCasLenToday
        '
        Me.txtCasLenToday.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtCasLenToday.Location = New System.Drawing.Point(705, 144)
        Me.txtCasLenToday.Name = "txtCasLenToday"
        Me.txtCasLenToday.Size = New System.Drawing.Size(82, 26)
        Me.txtCasLenToday.TabIndex = 10
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label37.Location = New System.Drawing.Point(793, 147)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(23, 19)
        Me.Label37.TabIndex = 57
        Me.Label37.Text = "m"
        '
        'txtCasDiam
        '
        Me.txtCasDiam.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtCasDiam.Location = New System.Drawing.Point(705, 101)
        Me.txtCasDiam.Name = "txtCasDiam"
        Me.txtCasDiam.Size = New System.Drawing.Size(82, 26)
        Me.txtCasDiam.TabIndex = 9
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label38.Location = New System.Drawing.Point(793, 104)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(37, 19)
        Me.Label38.TabIndex = 55
        Me.Label38.Text = "mm"
        '
        'txtBoredTotal
        '
        Me.txtBoredTotal.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtBoredTotal.Location = New System.Drawing.Point(403, 233)
        Me.txtBoredTotal.Name = "txtBoredTotal"
        Me.txtBoredTotal.Size = New System.Drawing.Size(82, 26)
        Me.txtBoredTotal.TabIndex = 8
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label35.Location = New System.Drawing.Point(491, 236)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(23, 19)
        Me.Label35.TabIndex = 53
        Me.Label35.Text = "m"
        '
        'txtBoredToday
        '
        Me.txtBoredToday.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtBoredToday.Location = New System.Drawing.Point(403, 189)
        Me.txtBoredToday.Name = "txtBoredToday"
        Me.txtBoredToday.Size = New System.Drawing.Size(82, 26)
        Me.txtBoredToday.TabIndex = 7
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label34.Location = New System.Drawing.Point(491, 192)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(23, 19)
        Me.Label34.TabIndex = 51
        Me.Label34.Text = "m"
        '
        'txtDepthPlan
        '
        Me.txtDepthPlan.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtDepthPlan.Location = New System.Drawing.Point(403, 101)
        Me.txtDepthPlan.Name = "txtDepthPlan"
        Me.txtDepthPlan.Size = New System.Drawing.Size(82, 26)
        Me.txtDepthPlan.TabIndex = 6
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label33.Location = New System.Drawing.Point(491, 104)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(23, 19)
        Me.Label33.TabIndex = 49
        Me.Label33.Text = "m"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label54)
        Me.GroupBox3.Controls.Add(Me.Label50)
        Me.GroupBox3.Controls.Add(Me.txtCasWlNat)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtWaterLevelNat)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.txtDepthWlNat)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.GroupBox3.Location = New System.Drawing.Point(32, 283)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(255, 153)
        Me.GroupBox3.TabIndex = 42
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "自然水位"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.Label54.Location = New System.Drawing.Point(52, 32)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(21, 14)
        Me.Label54.TabIndex = 63
        Me.Label54.Text = "※"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label50.Location = New System.Drawing.Point(85, 30)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(48, 19)
        Me.Label50.TabIndex = 51
        Me.Label50.Text = "GL -"
        '
        'txtCasWlNat
        '
        Me.txtCasWlNat.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtCasWlNat.Location = New System.Drawing.Point(136, 111)
        Me.txtCasWlNat.Name = "txtCasWlNat"
        Me.txtCasWlNat.Size = New System.Drawing.Size(82, 26)
        Me.txtCasWlNat.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label7.Location = New System.Drawing.Point(10, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 19)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "水位"
        '
        'txtWaterLevelNat
        '
        Me.txtWaterLevelNat.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtWaterLevelNat.Location = New System.Drawing.Point(136, 27)
        Me.txtWaterLevelNat.Name = "txtWaterLevelNat"
        Me.txtWaterLevelNat.Size = New System.Drawing.Size(82, 26)
        Me.txtWaterLevelNat.TabIndex = 12
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label31.Location = New System.Drawing.Point(224, 114)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(23, 19)
        Me.Label31.TabIndex = 50
        Me.Label31.Text = "m"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label28.Location = New System.Drawing.Point(224, 30)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(23, 19)
        Me.Label28.TabIndex = 44
        Me.Label28.Text = "m"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label29.Location = New System.Drawing.Point(10, 72)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(123, 19)
        Me.Label29.TabIndex = 45
        Me.Label29.Text = "測定時掘進長"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label30.Location = New System.Drawing.Point(224, 72)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(23, 19)
        Me.Label30.TabIndex = 47
        Me.Label30.Text = "m"
        '
        'txtDepthWlNat
        '
        Me.txtDepthWlNat.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtDepthWlNat.Location = New System.Drawing.Point(136, 69)
        Me.txtDepthWlNat.Name = "txtDepthWlNat"
        Me.txtDepthWlNat.Size = New System.Drawing.Size(82, 26)
        Me.txtDepthWlNat.TabIndex = 13
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label32.Location = New System.Drawing.Point(10, 114)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(123, 19)
        Me.Label32.TabIndex = 48
        Me.Label32.Text = "ケーシング深度"
        '
        'txtHoleDiam
        '
        Me.txtHoleDiam.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtHoleDiam.Location = New System.Drawing.Point(100, 189)
        Me.txtHoleDiam.Name = "txtHoleDiam"
        Me.txtHoleDiam.Size = New System.Drawing.Size(82, 26)
        Me.txtHoleDiam.TabIndex = 5
        '
        'txtAltitude
        '
        Me.txtAltitude.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtAltitude.Location = New System.Drawing.Point(100, 144)
        Me.txtAltitude.Name = "txtAltitude"
        Me.txtAltitude.Size = New System.Drawing.Size(82, 26)
        Me.txtAltitude.TabIndex = 4
        '
        'txtBoringNum
        '
        Me.txtBoringNum.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtBoringNum.Location = New System.Drawing.Point(100, 101)
        Me.txtBoringNum.Name = "txtBoringNum"
        Me.txtBoringNum.Size = New System.Drawing.Size(128, 26)
        Me.txtBoringNum.TabIndex = 3
        '
        'txtTestLocation
        '
        Me.txtTestLocation.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtTestLocation.Location = New System.Drawing.Point(100, 57)
        Me.txtTestLocation.Name = "txtTestLocation"
        Me.txtTestLocation.Size = New System.Drawing.Size(713, 26)
        Me.txtTestLocation.TabIndex = 2
        '
        'txtTestName
        '
        Me.txtTestName.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtTestName.Location = New System.Drawing.Point(100, 13)
        Me.txtTestName.Name = "txtTestName"
        Me.txtTestName.Size = New System.Drawing.Size(713, 26)
        Me.txtTestName.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label13.Location = New System.Drawing.Point(291, 192)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(104, 19)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "本日掘進長"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label12.Location = New System.Drawing.Point(291, 236)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 19)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "累計掘進長"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label11.Location = New System.Drawing.Point(554, 192)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(142, 19)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "累計ケーシング長"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label10.Location = New System.Drawing.Point(554, 147)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(142, 19)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "本日ケーシング長"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label9.Location = New System.Drawing.Point(554, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 19)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "ケーシング径"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label8.Location = New System.Drawing.Point(291, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 19)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "予定深度"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label6.Location = New System.Drawing.Point(28, 192)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 19)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "孔径"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label5.Location = New System.Drawing.Point(28, 147)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 19)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "地盤高"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label3.Location = New System.Drawing.Point(28, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 19)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "調査地"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label2.Location = New System.Drawing.Point(28, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "孔番"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label1.Location = New System.Drawing.Point(28, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "調査名"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtCompressor)
        Me.TabPage2.Controls.Add(Me.Label59)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.Label57)
        Me.TabPage2.Controls.Add(Me.Label60)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.txtReportNo)
        Me.TabPage2.Controls.Add(Me.txtPomp)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.Label48)
        Me.TabPage2.Controls.Add(Me.txtAssistant)
        Me.TabPage2.Controls.Add(Me.Label47)
        Me.TabPage2.Controls.Add(Me.txtEngine)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.txtMachine)
        Me.TabPage2.Controls.Add(Me.txtMinEndWork)
        Me.TabPage2.Controls.Add(Me.txtHourEndWork)
        Me.TabPage2.Controls.Add(Me.Label43)
        Me.TabPage2.Controls.Add(Me.Label44)
        Me.TabPage2.Controls.Add(Me.txtMinStartWork)
        Me.TabPage2.Controls.Add(Me.txtHourStartWork)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.txtCaptain)
        Me.TabPage2.Controls.Add(Me.txtWeather)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(849, 466)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "標題情報2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtCompressor
        '
        Me.txtCompressor.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtCompressor.Location = New System.Drawing.Point(157, 378)
        Me.txtCompressor.Name = "txtCompressor"
        Me.txtCompressor.Size = New System.Drawing.Size(182, 26)
        Me.txtCompressor.TabIndex = 88
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label59.Location = New System.Drawing.Point(28, 373)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(107, 38)
        Me.Label59.TabIndex = 87
        Me.Label59.Text = "発泡装置・" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "コンプレッサー"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label58)
        Me.GroupBox7.Controls.Add(Me.txtInclinationAngle)
        Me.GroupBox7.Controls.Add(Me.rdoDirectionVertical)
        Me.GroupBox7.Controls.Add(Me.rdoDirectionIncline)
        Me.GroupBox7.Location = New System.Drawing.Point(586, 52)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(242, 43)
        Me.GroupBox7.TabIndex = 86
        Me.GroupBox7.TabStop = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label58.Location = New System.Drawing.Point(214, 15)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(28, 19)
        Me.Label58.TabIndex = 87
        Me.Label58.Text = "°"
        '
        'txtInclinationAngle
        '
        Me.txtInclinationAngle.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtInclinationAngle.Location = New System.Drawing.Point(148, 12)
        Me.txtInclinationAngle.Name = "txtInclinationAngle"
        Me.txtInclinationAngle.Size = New System.Drawing.Size(64, 26)
        Me.txtInclinationAngle.TabIndex = 87
        '
        'rdoDirectionVertical
        '
        Me.rdoDirectionVertical.AutoSize = True
        Me.rdoDirectionVertical.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.rdoDirectionVertical.Location = New System.Drawing.Point(6, 15)
        Me.rdoDirectionVertical.Name = "rdoDirectionVertical"
        Me.rdoDirectionVertical.Size = New System.Drawing.Size(65, 23)
        Me.rdoDirectionVertical.TabIndex = 27
        Me.rdoDirectionVertical.TabStop = True
        Me.rdoDirectionVertical.Text = "垂直"
        Me.rdoDirectionVertical.UseVisualStyleBackColor = True
        '
        'rdoDirectionIncline
        '
        Me.rdoDirectionIncline.AutoSize = True
        Me.rdoDirectionIncline.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.rdoDirectionIncline.Location = New System.Drawing.Point(77, 15)
        Me.rdoDirectionIncline.Name = "rdoDirectionIncline"
        Me.rdoDirectionIncline.Size = New System.Drawing.Size(65, 23)
        Me.rdoDirectionIncline.TabIndex = 28
        Me.rdoDirectionIncline.TabStop = True
        Me.rdoDirectionIncline.Text = "傾斜"
        Me.rdoDirectionIncline.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label57.Location = New System.Drawing.Point(495, 67)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(85, 19)
        Me.Label57.TabIndex = 85
        Me.Label57.Text = "掘進方向"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label60.Location = New System.Drawing.Point(301, 199)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(28, 19)
        Me.Label60.TabIndex = 84
        Me.Label60.Text = "～"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.rdoAllCore)
        Me.GroupBox6.Controls.Add(Me.rdoNonCore)
        Me.GroupBox6.Location = New System.Drawing.Point(586, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(242, 43)
        Me.GroupBox6.TabIndex = 12
        Me.GroupBox6.TabStop = False
        '
        'rdoAllCore
        '
        Me.rdoAllCore.AutoSize = True
        Me.rdoAllCore.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.rdoAllCore.Location = New System.Drawing.Point(21, 15)
        Me.rdoAllCore.Name = "rdoAllCore"
        Me.rdoAllCore.Size = New System.Drawing.Size(101, 23)
        Me.rdoAllCore.TabIndex = 27
        Me.rdoAllCore.TabStop = True
        Me.rdoAllCore.Text = "オールコア"
        Me.rdoAllCore.UseVisualStyleBackColor = True
        '
        'rdoNonCore
        '
        Me.rdoNonCore.AutoSize = True
        Me.rdoNonCore.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.rdoNonCore.Location = New System.Drawing.Point(140, 15)
        Me.rdoNonCore.Name = "rdoNonCore"
        Me.rdoNonCore.Size = New System.Drawing.Size(81, 23)
        Me.rdoNonCore.TabIndex = 28
        Me.rdoNonCore.TabStop = True
        Me.rdoNonCore.Text = "ノンコア"
        Me.rdoNonCore.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label49.Location = New System.Drawing.Point(28, 18)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(73, 19)
        Me.Label49.TabIndex = 73
        Me.Label49.Text = "日報No."
        '
        'txtReportNo
        '
        Me.txtReportNo.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtReportNo.Location = New System.Drawing.Point(157, 15)
        Me.txtReportNo.Name = "txtReportNo"
        Me.txtReportNo.Size = New System.Drawing.Size(182, 26)
        Me.txtReportNo.TabIndex = 1
        '
        'txtPomp
        '
        Me.txtPomp.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtPomp.Location = New System.Drawing.Point(157, 330)
        Me.txtPomp.Name = "txtPomp"
        Me.txtPomp.Size = New System.Drawing.Size(182, 26)
        Me.txtPomp.TabIndex = 11
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label46.Location = New System.Drawing.Point(28, 333)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(53, 19)
        Me.Label46.TabIndex = 70
        Me.Label46.Text = "ポンプ"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label48.Location = New System.Drawing.Point(495, 18)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(85, 19)
        Me.Label48.TabIndex = 68
        Me.Label48.Text = "試料採取"
        '
        'txtAssistant
        '
        Me.txtAssistant.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtAssistant.Location = New System.Drawing.Point(157, 150)
        Me.txtAssistant.Name = "txtAssistant"
        Me.txtAssistant.Size = New System.Drawing.Size(182, 26)
        Me.txtAssistant.TabIndex = 4
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label47.Location = New System.Drawing.Point(28, 153)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(47, 19)
        Me.Label47.TabIndex = 64
        Me.Label47.Text = "助手"
        '
        'txtEngine
        '
        Me.txtEngine.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtEngine.Location = New System.Drawing.Point(157, 285)
        Me.txtEngine.Name = "txtEngine"
        Me.txtEngine.Size = New System.Drawing.Size(182, 26)
        Me.txtEngine.TabIndex = 10
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label45.Location = New System.Drawing.Point(28, 288)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(67, 19)
        Me.Label45.TabIndex = 60
        Me.Label45.Text = "エンジン"
        '
        'txtMachine
        '
        Me.txtMachine.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtMachine.Location = New System.Drawing.Point(157, 240)
        Me.txtMachine.Name = "txtMachine"
        Me.txtMachine.Size = New System.Drawing.Size(182, 26)
        Me.txtMachine.TabIndex = 9
        '
        'txtMinEndWork
        '
        Me.txtMinEndWork.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtMinEndWork.Location = New System.Drawing.Point(405, 195)
        Me.txtMinEndWork.Name = "txtMinEndWork"
        Me.txtMinEndWork.Size = New System.Drawing.Size(38, 26)
        Me.txtMinEndWork.TabIndex = 8
        '
        'txtHourEndWork
        '
        Me.txtHourEndWork.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtHourEndWork.Location = New System.Drawing.Point(335, 195)
        Me.txtHourEndWork.Name = "txtHourEndWork"
        Me.txtHourEndWork.Size = New System.Drawing.Size(38, 26)
        Me.txtHourEndWork.TabIndex = 7
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label43.Location = New System.Drawing.Point(375, 199)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(28, 19)
        Me.Label43.TabIndex = 55
        Me.Label43.Text = "時"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label44.Location = New System.Drawing.Point(445, 199)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(28, 19)
        Me.Label44.TabIndex = 56
        Me.Label44.Text = "分"
        '
        'txtMinStartWork
        '
        Me.txtMinStartWork.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtMinStartWork.Location = New System.Drawing.Point(227, 195)
        Me.txtMinStartWork.Name = "txtMinStartWork"
        Me.txtMinStartWork.Size = New System.Drawing.Size(38, 26)
        Me.txtMinStartWork.TabIndex = 6
        '
        'txtHourStartWork
        '
        Me.txtHourStartWork.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtHourStartWork.Location = New System.Drawing.Point(157, 195)
        Me.txtHourStartWork.Name = "txtHourStartWork"
        Me.txtHourStartWork.Size = New System.Drawing.Size(38, 26)
        Me.txtHourStartWork.TabIndex = 5
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label22.Location = New System.Drawing.Point(197, 199)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(28, 19)
        Me.Label22.TabIndex = 51
        Me.Label22.Text = "時"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label23.Location = New System.Drawing.Point(267, 199)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(28, 19)
        Me.Label23.TabIndex = 52
        Me.Label23.Text = "分"
        '
        'txtCaptain
        '
        Me.txtCaptain.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtCaptain.Location = New System.Drawing.Point(157, 105)
        Me.txtCaptain.Name = "txtCaptain"
        Me.txtCaptain.Size = New System.Drawing.Size(182, 26)
        Me.txtCaptain.TabIndex = 3
        '
        'txtWeather
        '
        Me.txtWeather.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.txtWeather.Location = New System.Drawing.Point(157, 60)
        Me.txtWeather.Name = "txtWeather"
        Me.txtWeather.Size = New System.Drawing.Size(182, 26)
        Me.txtWeather.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label17.Location = New System.Drawing.Point(28, 243)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 19)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "試錐機"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label16.Location = New System.Drawing.Point(28, 198)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(85, 19)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "作業時間"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label15.Location = New System.Drawing.Point(28, 108)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 19)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "機長"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.Label4.Location = New System.Drawing.Point(28, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 19)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "天候"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("MS UI Gothic", 14.0!)
        Me.lblDate.Location = New System.Drawing.Point(721, 9)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(146, 19)
        Me.lblDate.TabIndex = 1
        Me.lblDate.Text = "2013年12月29日"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.btnClose.Location = New System.Drawing.Point(573, 512)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(160, 45)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClear.BackColor = System.Drawing.SystemColors.Control
        Me.btnClear.Font = New System.Drawing.Font("MS UI Gothic", 16.0!)
        Me.btnClear.Location = New System.Drawing.Point(159, 512)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(160, 45)
        Me.btnClear.TabIndex = 9
        Me.btnClear.Text = "全項目クリア"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'frmEditHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(892, 573)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Name = "frmEditHeader"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "標題情報"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTestName As System.Windows.Forms.TextBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtHoleDiam As System.Windows.Forms.TextBox
    Friend WithEvents txtAltitude As System.Windows.Forms.TextBox
    Friend WithEvents txtBoringNum As System.Windows.Forms.TextBox
    Friend WithEvents txtTestLocation As System.Windows.Forms.TextBox
    Friend WithEvents rdoPureBef As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMudBef As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtWaterLevelBef As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCasWlNat As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtDepthWlNat As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtWaterLevelNat As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtCasLenTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtCasLenToday As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtCasDiam As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents txtBoredTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtBoredToday As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtDepthPlan As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMinuteWlAft As System.Windows.Forms.TextBox
    Friend WithEvents txtHourWlAft As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoMudAft As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPureAft As System.Windows.Forms.RadioButton
    Friend WithEvents txtWaterLevelAft As System.Windows.Forms.TextBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMinuteWlBef As System.Windows.Forms.TextBox
    Friend WithEvents txtHourWlBef As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtPomp As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtAssistant As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents txtEngine As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtMachine As System.Windows.Forms.TextBox
    Friend WithEvents txtMinEndWork As System.Windows.Forms.TextBox
    Friend WithEvents txtHourEndWork As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtMinStartWork As System.Windows.Forms.TextBox
    Friend WithEvents txtHourStartWork As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtCaptain As System.Windows.Forms.TextBox
    Friend WithEvents txtWeather As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtReportNo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoAllCore As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNonCore As System.Windows.Forms.RadioButton
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents rdoNonBef As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNonAft As System.Windows.Forms.RadioButton
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtInclinationAngle As System.Windows.Forms.TextBox
    Friend WithEvents rdoDirectionVertical As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDirectionIncline As System.Windows.Forms.RadioButton
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents txtCompressor As System.Windows.Forms.TextBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtDepthAlter As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents txtDepthAlterDay As System.Windows.Forms.TextBox
End Class
End Namespace
